Namespace Windows.Forms
Public Class PopupPanel
    Inherits Panel

    ''' <summary>
    ''' Starts True. A mode set before Initialize only records the mode and AutoScroll, because
    ''' m_Pages is still empty.
    ''' </summary>
    Private m_OnePageMode As Boolean = True 'Режим радиобаттонов
    Private m_CaptionBackColor As Color
    Private m_CaptionBackground As Image
    Private m_Pages As New List(Of PopupPanelButton)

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

            Dim pageMy As PopupPanelButton
            'Изменение режима вида форм в панели
            For Each pageMy In m_Pages
                ' Switching to one-page mode hides every page, and none is open until a caption is
                ' clicked.
                If (m_OnePageMode) Then
                    pageMy.Dock = DockStyle.Top
                    pageMy.m_PopupPanelPage.Dock = DockStyle.Fill
                    pageMy.m_PopupPanelPage.Visible = False
                Else
                    pageMy.Dock = DockStyle.Top
                    pageMy.m_PopupPanelPage.Dock = DockStyle.Top

                    ' Page first, then caption, so the caption ends last in z-order, is docked
                    ' first and sits right above its page.
                    pageMy.m_PopupPanelPage.SendToBack()
                    pageMy.SendToBack()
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
        Dim pageMy As PopupPanelButton
        'Обновление стилей
        For Each pageMy In m_Pages
            pageMy.RefreshStyle()
        Next
    End Sub

    ''' <summary>
    ''' Инициализация объектов
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Initialize()
        ' Captions are already built, and a second pass would add duplicates.
        If (m_Pages.Count > 0) Then Return '-- Есть загруженные страницы - выходим

        With Me.Controls
            If (.Count <= 0) Then Return '-- нет форм не чего делать не надо, выходим

            ' Snapshot the controls first, because the loop adds captions to the same collection.
            Dim my(.Count - 1) As System.Windows.Forms.Control
            .CopyTo(my, 0)

            Dim page As PopupPanelButton
            Dim myHendler As New System.EventHandler(AddressOf btnCaptions_Click)

            For Each cont As System.Windows.Forms.Control In my
                If (TypeOf cont Is PopupPanelPage) Then
                    page = New PopupPanelButton(CType(cont, PopupPanelPage))
                    AddHandler page.Click, myHendler
                    page.Dock = DockStyle.Top
                    .Add(page)
                    ' One index behind its page, so Top docking lays the caption out directly
                    ' above the page.
                    .SetChildIndex(page, .IndexOf(cont) + 1)
                    ' Only after Add, since RefreshStyle does nothing until the caption has a
                    ' PopupPanel parent.
                    page.RefreshStyle()

                    If (m_OnePageMode) Then
                        cont.Dock = DockStyle.Fill
                        cont.Visible = False
                    End If

                    m_Pages.Add(page)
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
            Dim pageMy As PopupPanelButton
            Dim pagePopup As Boolean = False

            ' Captions up to and including the clicked one stack at the top and the rest at the
            ' bottom, so the open page fills the space between them. Clicking the open caption
            ' keeps it open.
            For Each pageMy In m_Pages
                'Проверка кнопки
                If (Not pagePopup AndAlso pageMy Is sender) Then
                    'Открытие страницы
                    pagePopup = True
                    pageMy.m_PopupPanelPage.Visible = True
                Else
                    'Закрытие страницы
                    pageMy.m_PopupPanelPage.Visible = False
                End If

                If (pagePopup) Then 'Если окрыта все закрытие уходит в низ
                    ' In front, so that Fill lays the open page out after the bottom captions.
                    pageMy.m_PopupPanelPage.BringToFront()
                    pageMy.SendToBack()

                    'Перестановка
                    pageMy.Dock = DockStyle.Top
                Else
                    pageMy.BringToFront()
                    pageMy.m_PopupPanelPage.BringToFront()

                    'Перестановка
                    pageMy.Dock = DockStyle.Bottom
                End If
            Next
        Else
            ' Multi-page mode toggles only the clicked page, and the other pages keep their state.
            Dim page As PopupPanelButton = TryCast(sender, PopupPanelButton)
            If (page Is Nothing) Then Return
            '-- допускается открытие любого количества страниц
            page.m_PopupPanelPage.Visible = Not page.m_PopupPanelPage.Visible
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
            Dim ParentPanelPopup As PopupPanel = TryCast(Me.Parent, PopupPanel)

            If (ParentPanelPopup IsNot Nothing) Then

                'Можно настраивать через стили
                Me.UseVisualStyleBackColor = False
                Me.FlatStyle = FlatStyle.Flat

                Me.BackColor = ParentPanelPopup.m_CaptionBackColor
                Me.BackgroundImage = ParentPanelPopup.m_CaptionBackground
            End If
        End Sub
    End Class

End Class
End Namespace
