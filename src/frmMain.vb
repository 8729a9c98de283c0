Imports PopupPanel.Windows.Forms

Public Class frmMain

    ''' <summary>
    ''' Загрузка
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Инициализация свойств отображения
        PopupPanel1.Initialize()
    End Sub


    ''' <summary>
    ''' Изменение режима
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnChangeMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeMode.Click
        ' Toggling re-docks every page. Entering one-page mode hides all pages until a caption is
        ' clicked.
        PopupPanel1.RadioButtonMode = Not PopupPanel1.RadioButtonMode
    End Sub

    ''' <summary>
    ''' Изменение заголовка страницы 2
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnChangeCaptionPage_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeCaptionPage_2.Click
        ' The caption button follows this text through the page's TextChanged handler, so no panel
        ' call is needed.
        PopupPanelPage2.Text = "OOP in VB.Net!"
    End Sub

    <STAThread()> _
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New frmMain())
    End Sub
End Class
