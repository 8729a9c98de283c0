<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnChangeMode = New System.Windows.Forms.Button()
        Me.PopupPanel1 = New PopupPanel.Windows.Forms.PopupPanel()
        Me.PopupPanelPage4 = New PopupPanel.Windows.Forms.PopupPanelPage()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PopupPanelPage3 = New PopupPanel.Windows.Forms.PopupPanelPage()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.PopupPanelPage2 = New PopupPanel.Windows.Forms.PopupPanelPage()
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar()
        Me.PopupPanelPage1 = New PopupPanel.Windows.Forms.PopupPanelPage()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.btnChangeCaptionPage_2 = New System.Windows.Forms.Button()
        Me.PopupPanel1.SuspendLayout()
        Me.PopupPanelPage4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.PopupPanelPage3.SuspendLayout()
        Me.PopupPanelPage2.SuspendLayout()
        Me.PopupPanelPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnChangeMode
        '
        Me.btnChangeMode.Location = New System.Drawing.Point(256, 12)
        Me.btnChangeMode.Name = "btnChangeMode"
        Me.btnChangeMode.Size = New System.Drawing.Size(170, 23)
        Me.btnChangeMode.TabIndex = 2
        Me.btnChangeMode.Text = "Change Mode"
        Me.btnChangeMode.UseVisualStyleBackColor = True
        '
        'PopupPanel1
        '
        Me.PopupPanel1.AutoScroll = True
        Me.PopupPanel1.CaptionBackColor = System.Drawing.Color.Empty
        Me.PopupPanel1.CaptionBackground = Nothing
        Me.PopupPanel1.Controls.Add(Me.PopupPanelPage4)
        Me.PopupPanel1.Controls.Add(Me.PopupPanelPage3)
        Me.PopupPanel1.Controls.Add(Me.PopupPanelPage2)
        Me.PopupPanel1.Controls.Add(Me.PopupPanelPage1)
        Me.PopupPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PopupPanel1.Location = New System.Drawing.Point(0, 0)
        Me.PopupPanel1.Name = "PopupPanel1"
        Me.PopupPanel1.RadioButtonMode = False
        Me.PopupPanel1.Size = New System.Drawing.Size(250, 614)
        Me.PopupPanel1.TabIndex = 1
        '
        'PopupPanelPage4
        '
        Me.PopupPanelPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PopupPanelPage4.Controls.Add(Me.TabControl1)
        Me.PopupPanelPage4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PopupPanelPage4.Location = New System.Drawing.Point(0, 540)
        Me.PopupPanelPage4.Name = "PopupPanelPage4"
        Me.PopupPanelPage4.Size = New System.Drawing.Size(233, 180)
        Me.PopupPanelPage4.TabIndex = 3
        Me.PopupPanelPage4.Text = "PopupPanelPage-red"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(3, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(200, 100)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(192, 74)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(192, 74)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'PopupPanelPage3
        '
        Me.PopupPanelPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PopupPanelPage3.Controls.Add(Me.ProgressBar1)
        Me.PopupPanelPage3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PopupPanelPage3.Location = New System.Drawing.Point(0, 360)
        Me.PopupPanelPage3.Name = "PopupPanelPage3"
        Me.PopupPanelPage3.Size = New System.Drawing.Size(233, 180)
        Me.PopupPanelPage3.TabIndex = 2
        Me.PopupPanelPage3.Text = "PopupPanelPage-green"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(3, 6)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(183, 23)
        Me.ProgressBar1.TabIndex = 0
        Me.ProgressBar1.Value = 14
        '
        'PopupPanelPage2
        '
        Me.PopupPanelPage2.BackColor = System.Drawing.Color.Cyan
        Me.PopupPanelPage2.Controls.Add(Me.MonthCalendar1)
        Me.PopupPanelPage2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PopupPanelPage2.Location = New System.Drawing.Point(0, 180)
        Me.PopupPanelPage2.Name = "PopupPanelPage2"
        Me.PopupPanelPage2.Size = New System.Drawing.Size(233, 180)
        Me.PopupPanelPage2.TabIndex = 1
        Me.PopupPanelPage2.Text = "PopupPanelPage-blue"
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Location = New System.Drawing.Point(3, 9)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 0
        '
        'PopupPanelPage1
        '
        Me.PopupPanelPage1.BackColor = System.Drawing.Color.Yellow
        Me.PopupPanelPage1.Controls.Add(Me.CheckBox1)
        Me.PopupPanelPage1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PopupPanelPage1.Location = New System.Drawing.Point(0, 0)
        Me.PopupPanelPage1.Name = "PopupPanelPage1"
        Me.PopupPanelPage1.Size = New System.Drawing.Size(233, 180)
        Me.PopupPanelPage1.TabIndex = 0
        Me.PopupPanelPage1.Text = "PopupPanelPage-yellow"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(3, 3)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'btnChangeCaptionPage_2
        '
        Me.btnChangeCaptionPage_2.Location = New System.Drawing.Point(256, 41)
        Me.btnChangeCaptionPage_2.Name = "btnChangeCaptionPage_2"
        Me.btnChangeCaptionPage_2.Size = New System.Drawing.Size(170, 23)
        Me.btnChangeCaptionPage_2.TabIndex = 3
        Me.btnChangeCaptionPage_2.Text = "Change Caption Page 2"
        Me.btnChangeCaptionPage_2.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 614)
        Me.Controls.Add(Me.btnChangeCaptionPage_2)
        Me.Controls.Add(Me.btnChangeMode)
        Me.Controls.Add(Me.PopupPanel1)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmMain"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PopupPanel1.ResumeLayout(False)
        Me.PopupPanelPage4.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.PopupPanelPage3.ResumeLayout(False)
        Me.PopupPanelPage2.ResumeLayout(False)
        Me.PopupPanelPage1.ResumeLayout(False)
        Me.PopupPanelPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents PopupPanel1 As PopupPanel.Windows.Forms.PopupPanel
    Private WithEvents PopupPanelPage2 As PopupPanel.Windows.Forms.PopupPanelPage
    Private WithEvents PopupPanelPage1 As PopupPanel.Windows.Forms.PopupPanelPage
    Private WithEvents PopupPanelPage3 As PopupPanel.Windows.Forms.PopupPanelPage
    Private WithEvents PopupPanelPage4 As PopupPanel.Windows.Forms.PopupPanelPage
    Private WithEvents btnChangeMode As System.Windows.Forms.Button
    Private WithEvents TabControl1 As System.Windows.Forms.TabControl
    Private WithEvents TabPage1 As System.Windows.Forms.TabPage
    Private WithEvents TabPage2 As System.Windows.Forms.TabPage
    Private WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Private WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
    Private WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Private WithEvents btnChangeCaptionPage_2 As System.Windows.Forms.Button

End Class
