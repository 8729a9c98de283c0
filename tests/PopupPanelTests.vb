<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The jobs of the main window, worked as a user would: frmMain is shown, so that its Load runs
''' Initialize, and its captions and buttons are pressed.
''' </summary>
Public Class PopupPanelTests
    Implements IDisposable

    Private ReadOnly m_Form As New frmMain()
    Private ReadOnly m_Panel As Windows.Forms.PopupPanel

    Public Sub New()
        ' The form must be shown before the panel is looked up, so every test starts from a panel
        ' that has already been through Load, with its captions built.
        m_Form.Show()
        m_Panel = CType(Find("PopupPanel1"), Windows.Forms.PopupPanel)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Form.Dispose()
    End Sub

    Private Function Find(ByVal name As String) As Control
        ' Searches nested controls too and takes the first match. A name with no match gives an
        ' empty array, so indexing it throws IndexOutOfRangeException instead of returning
        ' Nothing.
        Return m_Form.Controls.Find(name, True)(0)
    End Function

    Private Function Page(ByVal number As Integer) As Control
        Return Find("PopupPanelPage" & number)
    End Function

    ' The caption of a page is the button in the panel that shows the page's text.
    Private Function Caption(ByVal number As Integer) As Button
        Return CaptionOf(m_Panel, Page(number).Text)
    End Function

    Private Shared Function CaptionOf(ByVal panel As Control, ByVal text As String) As Button
        ' Only the panel's direct children are scanned, and a caption is matched by text alone. If
        ' two pages had the same text, both would resolve to the first such button; if no button
        ' matches, the result is Nothing.
        For Each cont As Control In panel.Controls
            If (TypeOf cont Is Button AndAlso cont.Text = text) Then Return CType(cont, Button)
        Next
        Return Nothing
    End Function

    Private Sub Press(ByVal name As String)
        CType(Find(name), Button).PerformClick()
    End Sub

    Private Function Opened() As Boolean()
        ' The array index follows the page number, so {True, False, True, True} means page 2 alone
        ' is hidden.
        Return {Page(1).Visible, Page(2).Visible, Page(3).Visible, Page(4).Visible}
    End Function

    ' The controls stand one under the other from the top of the panel, with no gap or overlap.
    Private Shared Sub AssertStacked(ByVal ParamArray conts() As Control)
        ' Each control's Top must equal the previous control's Bottom, starting from zero. For
        ' example, a first caption 24 pixels high means the next control must have Top 24.
        Dim top As Integer = 0
        For Each cont In conts
            Assert.Equal(top, cont.Top)
            top = cont.Bottom
        Next
    End Sub

    <Fact>
    Public Sub StartPutsACaptionAboveEachPageOnce()
        Assert.False(m_Panel.RadioButtonMode)
        Assert.True(m_Panel.AutoScroll)
        AssertStacked(Caption(1), Page(1), Caption(2), Page(2), Caption(3), Page(3), Caption(4), Page(4))
        ' Four captions plus four pages make eight controls. Calling Initialize a second time must
        ' not add captions again.
        Assert.Equal(8, m_Panel.Controls.Count)

        m_Panel.Initialize()
        Assert.Equal(8, m_Panel.Controls.Count)
    End Sub

    <Fact>
    Public Sub MultiPageCaptionTogglesOnlyItsPage()
        Caption(2).PerformClick()
        ' All pages start open in multi-page mode. The first click closes only page 2, and the
        ' second click reopens it.
        Assert.Equal({True, False, True, True}, Opened())
        Caption(2).PerformClick()
        Assert.Equal({True, True, True, True}, Opened())
    End Sub

    <Fact>
    Public Sub ChangeModeSwitchesBetweenOnePageAndMultiPage()
        Press("btnChangeMode")
        Assert.True(m_Panel.RadioButtonMode)
        Assert.False(m_Panel.AutoScroll)
        ' Switching to one-page mode closes every page, and the captions then stack with nothing
        ' between them.
        Assert.Equal({False, False, False, False}, Opened())
        AssertStacked(Caption(1), Caption(2), Caption(3), Caption(4))

        ' Page 2 is opened before switching back, then captions 1, 3 and 4 are clicked. The layout
        ' must again put each page directly under its caption.
        Caption(2).PerformClick()
        Press("btnChangeMode")
        Assert.False(m_Panel.RadioButtonMode)
        Assert.True(m_Panel.AutoScroll)
        For Each number In {1, 3, 4}
            Caption(number).PerformClick()
        Next
        AssertStacked(Caption(1), Page(1), Caption(2), Page(2), Caption(3), Page(3), Caption(4), Page(4))
    End Sub

    <Fact>
    Public Sub OnePageModeOpensThePageAloneBetweenTheCaptions()
        Press("btnChangeMode")
        Caption(1).PerformClick()
        Caption(2).PerformClick()
        Assert.Equal({False, True, False, False}, Opened())
        AssertStacked(Caption(1), Caption(2), Page(2), Caption(3), Caption(4))
        ' The last caption ending at the client height means the open page takes all the space
        ' left between the captions.
        Assert.Equal(m_Panel.ClientSize.Height, Caption(4).Bottom)

        ' Clicking the open page's caption again leaves it open.
        Caption(2).PerformClick()
        Assert.Equal({False, True, False, False}, Opened())
    End Sub

    <Fact>
    Public Sub ChangeCaptionPage2RenamesItsCaption()
        ' The button is captured before the press, so the existing caption must be renamed rather
        ' than replaced.
        Dim caption2 As Button = Caption(2)
        Press("btnChangeCaptionPage_2")
        Assert.Equal("OOP in VB.Net!", caption2.Text)
    End Sub

    <Fact>
    Public Sub CaptionStyleRestylesEveryCaptionOnlyWhenItChanges()
        Dim picture As New Bitmap(4, 4)
        m_Panel.CaptionBackColor = Color.Red
        m_Panel.CaptionBackground = picture
        For number = 1 To 4
            Assert.Equal(FlatStyle.Flat, Caption(number).FlatStyle)
            Assert.Equal(Color.Red, Caption(number).BackColor)
            Assert.Same(picture, Caption(number).BackgroundImage)
        Next

        ' Caption 1 is changed by hand, then the panel is given the same color and image again;
        ' both hand-made changes must survive.
        Caption(1).BackColor = Color.Blue
        Caption(1).BackgroundImage = Nothing
        m_Panel.CaptionBackColor = Color.Red
        m_Panel.CaptionBackground = picture
        Assert.Equal(Color.Blue, Caption(1).BackColor)
        Assert.Null(Caption(1).BackgroundImage)
    End Sub

    <Fact>
    Public Sub AddingAnythingButAPageIsRefused()
        Dim box As New TextBox()
        ' Add must throw and leave the collection unchanged.
        Assert.Throws(Of NotSupportedException)(Sub() m_Panel.Controls.Add(box))
        Assert.False(m_Panel.Controls.Contains(box))
    End Sub

    <Fact>
    Public Sub SettingTheSameModeAgainKeepsTheOpenPage()
        Press("btnChangeMode")
        Caption(3).PerformClick()
        m_Panel.RadioButtonMode = True
        Assert.Equal({False, False, True, False}, Opened())
    End Sub

    <Fact>
    Public Sub OwnFormStartsInOnePageModeWithTheStyleSetBeforeInitialize()
        Using form As New Form()
            Dim panel As New Windows.Forms.PopupPanel()
            Dim page As New Windows.Forms.PopupPanelPage()
            page.Text = "Page"
            ' The page and the caption color are set before the form is shown and Initialize runs,
            ' so the caption created later must carry the red back color.
            panel.Controls.Add(page)
            panel.CaptionBackColor = Color.Red
            form.Controls.Add(panel)
            form.Show()
            panel.Initialize()

            Assert.Equal(Color.Red, CaptionOf(panel, "Page").BackColor)
            Assert.False(page.Visible)
            Assert.Equal(DockStyle.Fill, page.Dock)
        End Using
    End Sub
End Class
