Namespace Windows.Forms
Public Class PopupPanel
    Inherits Panel

    ''' <summary>
    ''' Starts True. A mode set before Initialize only records the mode and AutoScroll, because
    ''' m_Captions is still empty.
    ''' </summary>
    Private m_OnePageMode As Boolean = True 'Режим радиобаттонов
    Private m_CaptionBackColor As Color
    Private m_CaptionBackground As Image
    Private m_Captions As New List(Of PopupPanelButton)

#Region " СВОЙСТВА "

    ''' <summary>
    ''' Режим отображения кнопок по аналогии с RadioButton
    ''' Только открыта одна страница
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Overridable Property RadioButtonMode() As Boolean 'Режим радио кнопок
        Get
            Return m_OnePageMode
        End Get
        Set(ByVal value As Boolean)

            ' An unchanged value returns early, so pages are not re-stacked and no open page gets
            ' hidden.
            If (m_OnePageMode = value) Then Return 'Если ничего не изменилось, то выходим

            m_OnePageMode = value
            ' Scroll only in multi-page mode, where open pages can outgrow the panel. In one-page
            ' mode the open page fills the leftover space.
            Me.AutoScroll = Not m_OnePageMode

            Dim caption As PopupPanelButton
            'Изменение режима вида форм в панели
            For Each caption In m_Captions
                ' Switching to one-page mode hides every page, and none is open until a caption is
                ' clicked.
                If (m_OnePageMode) Then
                    caption.Dock = DockStyle.Top
                    caption.m_PopupPanelPage.Dock = DockStyle.Fill
                    caption.m_PopupPanelPage.Visible = False
                Else
                    caption.Dock = DockStyle.Top
                    caption.m_PopupPanelPage.Dock = DockStyle.Top

                    ' Page first, then caption, so the caption ends last in z-order, is docked
                    ' first and sits right above its page.
                    caption.m_PopupPanelPage.SendToBack()
                    caption.SendToBack()
                End If
            Next
        End Set
    End Property

    ''' <summary>
    ''' Цвет фона заголовка
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Overridable Property CaptionBackColor() As Color
        Get
            Return m_CaptionBackColor
        End Get
        Set(ByVal value As Color)
            If (m_CaptionBackColor = value) Then Return

            m_CaptionBackColor = value
            RefreshButtonStyle()
        End Set
    End Property

    ''' <summary>
    ''' Рамка фона заголовка
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Overridable Property CaptionBackground() As Image
        Get
            Return m_CaptionBackground
        End Get
        Set(ByVal value As Image)
            ' This is a reference check, so a new Image instance always refreshes even if it shows
            ' the same picture.
            If (m_CaptionBackground Is value) Then Return

            m_CaptionBackground = value
            RefreshButtonStyle()
        End Set
    End Property

    ''' <summary>
    ''' Обновление стилей отображения заголовков
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshButtonStyle()
        Dim caption As PopupPanelButton
        'Обновление стилей
        For Each caption In m_Captions
            caption.RefreshStyle()
        Next
    End Sub

    ''' <summary>
    ''' Инициализация объектов
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Initialize()
        ' Captions are already built, and a second pass would add duplicates.
        If (m_Captions.Count > 0) Then Return '-- Есть загруженные страницы - выходим

        With Me.Controls
            If (.Count <= 0) Then Return '-- нет форм не чего делать не надо, выходим

            ' Snapshot the controls first, because the loop adds captions to the same collection.
            Dim children(.Count - 1) As System.Windows.Forms.Control
            .CopyTo(children, 0)

            Dim caption As PopupPanelButton

            For Each cont As System.Windows.Forms.Control In children
                If (TypeOf cont Is PopupPanelPage) Then
                    caption = New PopupPanelButton(CType(cont, PopupPanelPage))
                    AddHandler caption.Click, AddressOf btnCaptions_Click
                    caption.Dock = DockStyle.Top
                    .Add(caption)
                    ' One index behind its page, so Top docking lays the caption out directly
                    ' above the page.
                    .SetChildIndex(caption, .IndexOf(cont) + 1)
                    ' Only after Add, since RefreshStyle does nothing until the caption has a
                    ' PopupPanel parent.
                    caption.RefreshStyle()

                    If (m_OnePageMode) Then
                        cont.Dock = DockStyle.Fill
                        cont.Visible = False
                    End If

                    m_Captions.Add(caption)
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Открытие. Закрытие страниц
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnCaptions_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If (sender Is Nothing) Then Return
        '-- Один режим - Открыта только одна страница *****************
        If (m_OnePageMode) Then
            Dim caption As PopupPanelButton
            Dim pagePopup As Boolean = False

            ' Captions up to and including the clicked one stack at the top and the rest at the
            ' bottom, so the open page fills the space between them. Clicking the open caption
            ' keeps it open.
            For Each caption In m_Captions
                'Проверка кнопки
                If (Not pagePopup AndAlso caption Is sender) Then
                    'Открытие страницы
                    pagePopup = True
                    caption.m_PopupPanelPage.Visible = True
                Else
                    'Закрытие страницы
                    caption.m_PopupPanelPage.Visible = False
                End If

                If (pagePopup) Then 'Если окрыта все закрытие уходит в низ
                    ' In front, so that Fill lays the open page out after the bottom captions.
                    caption.m_PopupPanelPage.BringToFront()
                    caption.SendToBack()

                    'Перестановка
                    caption.Dock = DockStyle.Top
                Else
                    caption.BringToFront()
                    caption.m_PopupPanelPage.BringToFront()

                    'Перестановка
                    caption.Dock = DockStyle.Bottom
                End If
            Next
        Else
            ' Multi-page mode toggles only the clicked page, and the other pages keep their state.
            Dim caption As PopupPanelButton = TryCast(sender, PopupPanelButton)
            If (caption Is Nothing) Then Return
            '-- допускается открытие любого количества страниц
            caption.m_PopupPanelPage.Visible = Not caption.m_PopupPanelPage.Visible
        End If
    End Sub

#End Region

#Region " ОБРАБОТКА ДОБАВЛЕНИЯ "

    Protected Overrides Sub OnControlAdded(ByVal e As System.Windows.Forms.ControlEventArgs)
        If (e.Control Is Nothing) Then Return

        '-- Не допускаем добавления других компонент в панель
        '-- Кроме PopupPanelPage & PopupPanelButton
        If (TypeOf e.Control Is PopupPanelPage OrElse _
            TypeOf e.Control Is PopupPanelButton) Then
            MyBase.OnControlAdded(e)
        Else
            ' Any other control type is taken back out and rejected with NotSupportedException.
            If (Me.Controls.Contains(e.Control)) Then
                Me.Controls.Remove(e.Control)
            End If

            Throw New System.NotSupportedException
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Заголовок страницы, стилизуется в стиле кнопки
    ''' </summary>
    ''' <remarks></remarks>
    Private NotInheritable Class PopupPanelButton
        Inherits Button

        Friend ReadOnly m_PopupPanelPage As PopupPanelPage 'Ссылка на Страницу
        'Создание кнопки из страницы
        Friend Sub New(ByVal child As PopupPanelPage)
            m_PopupPanelPage = child
            Me.Text = m_PopupPanelPage.Text

            ' This keeps the caption text in step with the page text after construction.
            AddHandler m_PopupPanelPage.TextChanged, AddressOf PopupPanelPage_TextChanged
        End Sub

        'Обработка изменения текста в странице, что бы менялся текст в заголовке
        Private Sub PopupPanelPage_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            Me.Text = m_PopupPanelPage.Text
        End Sub

        'Обновление стилей отображения
        Friend Sub RefreshStyle()
            Dim parentPanel As PopupPanel = TryCast(Me.Parent, PopupPanel)

            If (parentPanel IsNot Nothing) Then

                'Можно настраивать через стили
                Me.UseVisualStyleBackColor = False
                Me.FlatStyle = FlatStyle.Flat

                Me.BackColor = parentPanel.m_CaptionBackColor
                Me.BackgroundImage = parentPanel.m_CaptionBackground
            End If
        End Sub
    End Class

End Class
End Namespace
