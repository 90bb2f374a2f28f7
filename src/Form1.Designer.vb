<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItemSave = New System.Windows.Forms.MenuItem
        Me.MenuItemCancel = New System.Windows.Forms.MenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.NumericUpDownInterval = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.CheckBoxNotifyReminder = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.CheckBoxNotifyMissedCalls = New System.Windows.Forms.CheckBox
        Me.LabelTop = New System.Windows.Forms.Label
        Me.CheckBoxNotifyVoiceMail = New System.Windows.Forms.CheckBox
        Me.CheckBoxNotifySMS = New System.Windows.Forms.CheckBox
        Me.CheckBoxNotifyEmail = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBoxSound = New System.Windows.Forms.TextBox
        Me.ButtonChooseSound = New System.Windows.Forms.Button
        Me.CheckBoxNotifyWhileAwake = New System.Windows.Forms.CheckBox
        Me.CheckBoxWakeUp = New System.Windows.Forms.CheckBox
        Me.CheckBoxUseDontNotifyDuring = New System.Windows.Forms.CheckBox
        Me.NumericUpDownEnd = New System.Windows.Forms.NumericUpDown
        Me.NumericUpDownStart = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItemSave)
        Me.mainMenu1.MenuItems.Add(Me.MenuItemCancel)
        '
        'MenuItemSave
        '
        Me.MenuItemSave.Text = "保存"
        '
        'MenuItemCancel
        '
        Me.MenuItemCancel.Text = "取消"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.ButtonChooseSound)
        Me.Panel1.Controls.Add(Me.TextBoxSound)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.LabelTop)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.CheckBoxNotifyVoiceMail)
        Me.Panel1.Controls.Add(Me.CheckBoxUseDontNotifyDuring)
        Me.Panel1.Controls.Add(Me.CheckBoxWakeUp)
        Me.Panel1.Controls.Add(Me.CheckBoxNotifyWhileAwake)
        Me.Panel1.Controls.Add(Me.CheckBoxNotifyEmail)
        Me.Panel1.Controls.Add(Me.CheckBoxNotifyMissedCalls)
        Me.Panel1.Controls.Add(Me.CheckBoxNotifySMS)
        Me.Panel1.Controls.Add(Me.CheckBoxNotifyReminder)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.NumericUpDownStart)
        Me.Panel1.Controls.Add(Me.NumericUpDownEnd)
        Me.Panel1.Controls.Add(Me.NumericUpDownInterval)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(220, 400)
        '
        'NumericUpDownInterval
        '
        Me.NumericUpDownInterval.Location = New System.Drawing.Point(3, 215)
        Me.NumericUpDownInterval.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.NumericUpDownInterval.Name = "NumericUpDownInterval"
        Me.NumericUpDownInterval.Size = New System.Drawing.Size(61, 22)
        Me.NumericUpDownInterval.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(70, 212)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 35)
        Me.Label1.Text = "通知间隔时间（分）"
        '
        'CheckBoxNotifyReminder
        '
        Me.CheckBoxNotifyReminder.Location = New System.Drawing.Point(18, 62)
        Me.CheckBoxNotifyReminder.Name = "CheckBoxNotifyReminder"
        Me.CheckBoxNotifyReminder.Size = New System.Drawing.Size(188, 20)
        Me.CheckBoxNotifyReminder.TabIndex = 0
        Me.CheckBoxNotifyReminder.Text = "起作用的提醒"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(214, 20)
        Me.Label2.Text = "需要通知的类型"
        '
        'CheckBoxNotifyMissedCalls
        '
        Me.CheckBoxNotifyMissedCalls.Location = New System.Drawing.Point(18, 85)
        Me.CheckBoxNotifyMissedCalls.Name = "CheckBoxNotifyMissedCalls"
        Me.CheckBoxNotifyMissedCalls.Size = New System.Drawing.Size(188, 20)
        Me.CheckBoxNotifyMissedCalls.TabIndex = 1
        Me.CheckBoxNotifyMissedCalls.Text = "未接电话"
        '
        'LabelTop
        '
        Me.LabelTop.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelTop.Location = New System.Drawing.Point(1, 3)
        Me.LabelTop.Name = "LabelTop"
        Me.LabelTop.Size = New System.Drawing.Size(216, 39)
        Me.LabelTop.Text = "ReRemind" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Copyright 2009, Example Works"
        Me.LabelTop.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CheckBoxNotifyVoiceMail
        '
        Me.CheckBoxNotifyVoiceMail.Location = New System.Drawing.Point(18, 108)
        Me.CheckBoxNotifyVoiceMail.Name = "CheckBoxNotifyVoiceMail"
        Me.CheckBoxNotifyVoiceMail.Size = New System.Drawing.Size(188, 20)
        Me.CheckBoxNotifyVoiceMail.TabIndex = 2
        Me.CheckBoxNotifyVoiceMail.Text = "新语音邮件"
        '
        'CheckBoxNotifySMS
        '
        Me.CheckBoxNotifySMS.Location = New System.Drawing.Point(18, 131)
        Me.CheckBoxNotifySMS.Name = "CheckBoxNotifySMS"
        Me.CheckBoxNotifySMS.Size = New System.Drawing.Size(188, 20)
        Me.CheckBoxNotifySMS.TabIndex = 3
        Me.CheckBoxNotifySMS.Text = "未读短信"
        '
        'CheckBoxNotifyEmail
        '
        Me.CheckBoxNotifyEmail.Location = New System.Drawing.Point(18, 154)
        Me.CheckBoxNotifyEmail.Name = "CheckBoxNotifyEmail"
        Me.CheckBoxNotifyEmail.Size = New System.Drawing.Size(188, 20)
        Me.CheckBoxNotifyEmail.TabIndex = 4
        Me.CheckBoxNotifyEmail.Text = "未读邮件"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 185)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 20)
        Me.Label4.Text = "声音:"
        '
        'TextBoxSound
        '
        Me.TextBoxSound.Location = New System.Drawing.Point(50, 182)
        Me.TextBoxSound.Name = "TextBoxSound"
        Me.TextBoxSound.Size = New System.Drawing.Size(135, 21)
        Me.TextBoxSound.TabIndex = 5
        '
        'ButtonChooseSound
        '
        Me.ButtonChooseSound.Location = New System.Drawing.Point(191, 182)
        Me.ButtonChooseSound.Name = "ButtonChooseSound"
        Me.ButtonChooseSound.Size = New System.Drawing.Size(25, 21)
        Me.ButtonChooseSound.TabIndex = 6
        Me.ButtonChooseSound.Text = "..."
        '
        'CheckBoxNotifyWhileAwake
        '
        Me.CheckBoxNotifyWhileAwake.Location = New System.Drawing.Point(0, 249)
        Me.CheckBoxNotifyWhileAwake.Name = "CheckBoxNotifyWhileAwake"
        Me.CheckBoxNotifyWhileAwake.Size = New System.Drawing.Size(220, 20)
        Me.CheckBoxNotifyWhileAwake.TabIndex = 8
        Me.CheckBoxNotifyWhileAwake.Text = "当设备激活时提醒"
        '
        'CheckBoxWakeUp
        '
        Me.CheckBoxWakeUp.Location = New System.Drawing.Point(0, 272)
        Me.CheckBoxWakeUp.Name = "CheckBoxWakeUp"
        Me.CheckBoxWakeUp.Size = New System.Drawing.Size(220, 20)
        Me.CheckBoxWakeUp.TabIndex = 9
        Me.CheckBoxWakeUp.Text = "播放声音前激活设备"
        '
        'CheckBoxUseDontNotifyDuring
        '
        Me.CheckBoxUseDontNotifyDuring.Location = New System.Drawing.Point(0, 296)
        Me.CheckBoxUseDontNotifyDuring.Name = "CheckBoxUseDontNotifyDuring"
        Me.CheckBoxUseDontNotifyDuring.Size = New System.Drawing.Size(220, 20)
        Me.CheckBoxUseDontNotifyDuring.TabIndex = 10
        Me.CheckBoxUseDontNotifyDuring.Text = "不要在这个时间段内提醒"
        '
        'NumericUpDownEnd
        '
        Me.NumericUpDownEnd.Location = New System.Drawing.Point(118, 317)
        Me.NumericUpDownEnd.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.NumericUpDownEnd.Name = "NumericUpDownEnd"
        Me.NumericUpDownEnd.Size = New System.Drawing.Size(61, 22)
        Me.NumericUpDownEnd.TabIndex = 12
        '
        'NumericUpDownStart
        '
        Me.NumericUpDownStart.Location = New System.Drawing.Point(27, 317)
        Me.NumericUpDownStart.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.NumericUpDownStart.Name = "NumericUpDownStart"
        Me.NumericUpDownStart.Size = New System.Drawing.Size(61, 22)
        Me.NumericUpDownStart.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(27, 343)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 20)
        Me.Label5.Text = "开始"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(120, 343)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 20)
        Me.Label6.Text = "结束"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(26, 367)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(194, 20)
        Me.Label7.Text = "时间是24小时制"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "ReRemind"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItemSave As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemCancel As System.Windows.Forms.MenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBoxNotifyReminder As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelTop As System.Windows.Forms.Label
    Friend WithEvents CheckBoxNotifyMissedCalls As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxNotifyVoiceMail As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxNotifyEmail As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxNotifySMS As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonChooseSound As System.Windows.Forms.Button
    Friend WithEvents TextBoxSound As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxNotifyWhileAwake As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxWakeUp As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxUseDontNotifyDuring As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDownStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownEnd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
