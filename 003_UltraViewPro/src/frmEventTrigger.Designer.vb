<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEventTrigger
  Inherits System.Windows.Forms.Form

  'Form 覆寫 Dispose 以清除元件清單。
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

  '為 Windows Form 設計工具的必要項
  Private components As System.ComponentModel.IContainer

  '注意: 以下為 Windows Form 設計工具所需的程序,可以使用 Windows Form 設計工具進行修改。
  '請不要使用程式碼編輯器進行修改。
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEventTrigger))
    Me.titleDeviceSet = New System.Windows.Forms.Label
    Me.Panel4 = New System.Windows.Forms.Panel
    Me.GroupBox13 = New System.Windows.Forms.GroupBox
    Me.AxWindowsMediaPlayer1 = New AxWMPLib.AxWindowsMediaPlayer
    Me.Add_AB = New System.Windows.Forms.LinkLabel
    Me.cmdTest = New System.Windows.Forms.Button
    Me.cboEMAP = New System.Windows.Forms.ComboBox
    Me.cboPreset = New System.Windows.Forms.ComboBox
    Me.chkPreset = New System.Windows.Forms.CheckBox
    Me.chkTriggerOut = New System.Windows.Forms.CheckBox
    Me.chkEMAP = New System.Windows.Forms.CheckBox
    Me.cmdFind = New System.Windows.Forms.Button
    Me.SoundPath = New System.Windows.Forms.TextBox
    Me.txtMessage = New System.Windows.Forms.TextBox
    Me.txtSubject = New System.Windows.Forms.TextBox
    Me.chkSound = New System.Windows.Forms.CheckBox
    Me.chkSMTP = New System.Windows.Forms.CheckBox
    Me.chkFTP = New System.Windows.Forms.CheckBox
    Me.Label111 = New System.Windows.Forms.Label
    Me.Label114 = New System.Windows.Forms.Label
    Me.GroupBox39 = New System.Windows.Forms.GroupBox
    Me.AddressList = New System.Windows.Forms.ListView
    Me.cmdCancel = New System.Windows.Forms.Button
    Me.cmdSave = New System.Windows.Forms.Button
    Me.GroupBox12 = New System.Windows.Forms.GroupBox
    Me.DeviceCamera = New System.Windows.Forms.ListView
    Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.Panel4.SuspendLayout()
    Me.GroupBox13.SuspendLayout()
    CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox39.SuspendLayout()
    Me.GroupBox12.SuspendLayout()
    Me.SuspendLayout()
    '
    'titleDeviceSet
    '
    Me.titleDeviceSet.BackColor = System.Drawing.Color.Transparent
    Me.titleDeviceSet.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.titleDeviceSet.ForeColor = System.Drawing.Color.Black
    Me.titleDeviceSet.Location = New System.Drawing.Point(12, 9)
    Me.titleDeviceSet.Name = "titleDeviceSet"
    Me.titleDeviceSet.Size = New System.Drawing.Size(287, 23)
    Me.titleDeviceSet.TabIndex = 6
    Me.titleDeviceSet.Text = "Event > Event Trigger"
    '
    'Panel4
    '
    Me.Panel4.BackColor = System.Drawing.Color.White
    Me.Panel4.Controls.Add(Me.GroupBox13)
    Me.Panel4.Controls.Add(Me.GroupBox12)
    Me.Panel4.Location = New System.Drawing.Point(7, 35)
    Me.Panel4.Name = "Panel4"
    Me.Panel4.Size = New System.Drawing.Size(856, 591)
    Me.Panel4.TabIndex = 9
    '
    'GroupBox13
    '
    Me.GroupBox13.Controls.Add(Me.AxWindowsMediaPlayer1)
    Me.GroupBox13.Controls.Add(Me.Add_AB)
    Me.GroupBox13.Controls.Add(Me.cmdTest)
    Me.GroupBox13.Controls.Add(Me.cboEMAP)
    Me.GroupBox13.Controls.Add(Me.cboPreset)
    Me.GroupBox13.Controls.Add(Me.chkPreset)
    Me.GroupBox13.Controls.Add(Me.chkTriggerOut)
    Me.GroupBox13.Controls.Add(Me.chkEMAP)
    Me.GroupBox13.Controls.Add(Me.cmdFind)
    Me.GroupBox13.Controls.Add(Me.SoundPath)
    Me.GroupBox13.Controls.Add(Me.txtMessage)
    Me.GroupBox13.Controls.Add(Me.txtSubject)
    Me.GroupBox13.Controls.Add(Me.chkSound)
    Me.GroupBox13.Controls.Add(Me.chkSMTP)
    Me.GroupBox13.Controls.Add(Me.chkFTP)
    Me.GroupBox13.Controls.Add(Me.Label111)
    Me.GroupBox13.Controls.Add(Me.Label114)
    Me.GroupBox13.Controls.Add(Me.GroupBox39)
    Me.GroupBox13.Controls.Add(Me.cmdCancel)
    Me.GroupBox13.Controls.Add(Me.cmdSave)
    Me.GroupBox13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupBox13.Location = New System.Drawing.Point(311, 12)
    Me.GroupBox13.Name = "GroupBox13"
    Me.GroupBox13.Size = New System.Drawing.Size(531, 560)
    Me.GroupBox13.TabIndex = 10
    Me.GroupBox13.TabStop = False
    Me.GroupBox13.Text = "Trigger Setting"
    '
    'AxWindowsMediaPlayer1
    '
    Me.AxWindowsMediaPlayer1.Enabled = True
    Me.AxWindowsMediaPlayer1.Location = New System.Drawing.Point(421, 508)
    Me.AxWindowsMediaPlayer1.Name = "AxWindowsMediaPlayer1"
    Me.AxWindowsMediaPlayer1.OcxState = CType(resources.GetObject("AxWindowsMediaPlayer1.OcxState"), System.Windows.Forms.AxHost.State)
    Me.AxWindowsMediaPlayer1.Size = New System.Drawing.Size(75, 23)
    Me.AxWindowsMediaPlayer1.TabIndex = 88
    Me.AxWindowsMediaPlayer1.Visible = False
    '
    'Add_AB
    '
    Me.Add_AB.Location = New System.Drawing.Point(313, 34)
    Me.Add_AB.Name = "Add_AB"
    Me.Add_AB.Size = New System.Drawing.Size(204, 23)
    Me.Add_AB.TabIndex = 87
    Me.Add_AB.TabStop = True
    Me.Add_AB.Text = "Add Address Book"
    '
    'cmdTest
    '
    Me.cmdTest.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.cmdTest.Location = New System.Drawing.Point(456, 402)
    Me.cmdTest.Name = "cmdTest"
    Me.cmdTest.Size = New System.Drawing.Size(65, 28)
    Me.cmdTest.TabIndex = 66
    Me.cmdTest.Text = "Test"
    Me.cmdTest.UseVisualStyleBackColor = False
    '
    'cboEMAP
    '
    Me.cboEMAP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboEMAP.FormattingEnabled = True
    Me.cboEMAP.Location = New System.Drawing.Point(194, 441)
    Me.cboEMAP.Name = "cboEMAP"
    Me.cboEMAP.Size = New System.Drawing.Size(165, 24)
    Me.cboEMAP.TabIndex = 65
    '
    'cboPreset
    '
    Me.cboPreset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboPreset.FormattingEnabled = True
    Me.cboPreset.Location = New System.Drawing.Point(194, 366)
    Me.cboPreset.Name = "cboPreset"
    Me.cboPreset.Size = New System.Drawing.Size(60, 24)
    Me.cboPreset.TabIndex = 64
    Me.cboPreset.Visible = False
    '
    'chkPreset
    '
    Me.chkPreset.Location = New System.Drawing.Point(36, 366)
    Me.chkPreset.Name = "chkPreset"
    Me.chkPreset.Size = New System.Drawing.Size(106, 31)
    Me.chkPreset.TabIndex = 63
    Me.chkPreset.Text = "Goto Preset"
    Me.chkPreset.UseVisualStyleBackColor = True
    Me.chkPreset.Visible = False
    '
    'chkTriggerOut
    '
    Me.chkTriggerOut.Location = New System.Drawing.Point(36, 330)
    Me.chkTriggerOut.Name = "chkTriggerOut"
    Me.chkTriggerOut.Size = New System.Drawing.Size(106, 30)
    Me.chkTriggerOut.TabIndex = 62
    Me.chkTriggerOut.Text = "Trigger Out"
    Me.chkTriggerOut.UseVisualStyleBackColor = True
    Me.chkTriggerOut.Visible = False
    '
    'chkEMAP
    '
    Me.chkEMAP.Location = New System.Drawing.Point(36, 443)
    Me.chkEMAP.Name = "chkEMAP"
    Me.chkEMAP.Size = New System.Drawing.Size(167, 22)
    Me.chkEMAP.TabIndex = 61
    Me.chkEMAP.Text = "EMAP Popup"
    Me.chkEMAP.UseVisualStyleBackColor = True
    '
    'cmdFind
    '
    Me.cmdFind.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.cmdFind.Location = New System.Drawing.Point(365, 402)
    Me.cmdFind.Name = "cmdFind"
    Me.cmdFind.Size = New System.Drawing.Size(87, 28)
    Me.cmdFind.TabIndex = 60
    Me.cmdFind.Text = "Browse"
    Me.cmdFind.UseVisualStyleBackColor = False
    '
    'SoundPath
    '
    Me.SoundPath.BackColor = System.Drawing.Color.Silver
    Me.SoundPath.Enabled = False
    Me.SoundPath.Location = New System.Drawing.Point(194, 405)
    Me.SoundPath.Name = "SoundPath"
    Me.SoundPath.Size = New System.Drawing.Size(165, 22)
    Me.SoundPath.TabIndex = 59
    '
    'txtMessage
    '
    Me.txtMessage.Location = New System.Drawing.Point(223, 254)
    Me.txtMessage.MaxLength = 126
    Me.txtMessage.Multiline = True
    Me.txtMessage.Name = "txtMessage"
    Me.txtMessage.Size = New System.Drawing.Size(278, 85)
    Me.txtMessage.TabIndex = 58
    '
    'txtSubject
    '
    Me.txtSubject.Location = New System.Drawing.Point(223, 219)
    Me.txtSubject.MaxLength = 80
    Me.txtSubject.Name = "txtSubject"
    Me.txtSubject.Size = New System.Drawing.Size(278, 22)
    Me.txtSubject.TabIndex = 57
    '
    'chkSound
    '
    Me.chkSound.Location = New System.Drawing.Point(36, 403)
    Me.chkSound.Name = "chkSound"
    Me.chkSound.Size = New System.Drawing.Size(167, 27)
    Me.chkSound.TabIndex = 56
    Me.chkSound.Text = "Play Sound:"
    Me.chkSound.UseVisualStyleBackColor = True
    '
    'chkSMTP
    '
    Me.chkSMTP.AutoSize = True
    Me.chkSMTP.Location = New System.Drawing.Point(36, 60)
    Me.chkSMTP.Name = "chkSMTP"
    Me.chkSMTP.Size = New System.Drawing.Size(63, 20)
    Me.chkSMTP.TabIndex = 55
    Me.chkSMTP.Text = "SMTP"
    Me.chkSMTP.UseVisualStyleBackColor = True
    '
    'chkFTP
    '
    Me.chkFTP.AutoSize = True
    Me.chkFTP.Location = New System.Drawing.Point(36, 34)
    Me.chkFTP.Name = "chkFTP"
    Me.chkFTP.Size = New System.Drawing.Size(51, 20)
    Me.chkFTP.TabIndex = 54
    Me.chkFTP.Text = "FTP"
    Me.chkFTP.UseVisualStyleBackColor = True
    Me.chkFTP.Visible = False
    '
    'Label111
    '
    Me.Label111.AutoSize = True
    Me.Label111.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label111.Location = New System.Drawing.Point(123, 254)
    Me.Label111.Name = "Label111"
    Me.Label111.Size = New System.Drawing.Size(65, 16)
    Me.Label111.TabIndex = 52
    Me.Label111.Text = "Message:"
    '
    'Label114
    '
    Me.Label114.AutoSize = True
    Me.Label114.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label114.Location = New System.Drawing.Point(123, 219)
    Me.Label114.Name = "Label114"
    Me.Label114.Size = New System.Drawing.Size(56, 16)
    Me.Label114.TabIndex = 51
    Me.Label114.Text = "Subject:"
    '
    'GroupBox39
    '
    Me.GroupBox39.Controls.Add(Me.AddressList)
    Me.GroupBox39.Location = New System.Drawing.Point(126, 60)
    Me.GroupBox39.Name = "GroupBox39"
    Me.GroupBox39.Size = New System.Drawing.Size(391, 146)
    Me.GroupBox39.TabIndex = 37
    Me.GroupBox39.TabStop = False
    Me.GroupBox39.Text = "Address Book"
    '
    'AddressList
    '
    Me.AddressList.CheckBoxes = True
    Me.AddressList.FullRowSelect = True
    Me.AddressList.HideSelection = False
    Me.AddressList.HoverSelection = True
    Me.AddressList.Location = New System.Drawing.Point(21, 21)
    Me.AddressList.Name = "AddressList"
    Me.AddressList.Size = New System.Drawing.Size(352, 110)
    Me.AddressList.TabIndex = 9
    Me.AddressList.UseCompatibleStateImageBehavior = False
    '
    'cmdCancel
    '
    Me.cmdCancel.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.cmdCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdCancel.Location = New System.Drawing.Point(299, 508)
    Me.cmdCancel.Name = "cmdCancel"
    Me.cmdCancel.Size = New System.Drawing.Size(97, 28)
    Me.cmdCancel.TabIndex = 35
    Me.cmdCancel.Text = "Cencel"
    Me.cmdCancel.UseVisualStyleBackColor = False
    '
    'cmdSave
    '
    Me.cmdSave.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.cmdSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdSave.Location = New System.Drawing.Point(180, 508)
    Me.cmdSave.Name = "cmdSave"
    Me.cmdSave.Size = New System.Drawing.Size(97, 28)
    Me.cmdSave.TabIndex = 34
    Me.cmdSave.Text = "Save"
    Me.cmdSave.UseVisualStyleBackColor = False
    '
    'GroupBox12
    '
    Me.GroupBox12.Controls.Add(Me.DeviceCamera)
    Me.GroupBox12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupBox12.Location = New System.Drawing.Point(10, 12)
    Me.GroupBox12.Name = "GroupBox12"
    Me.GroupBox12.Size = New System.Drawing.Size(293, 560)
    Me.GroupBox12.TabIndex = 9
    Me.GroupBox12.TabStop = False
    Me.GroupBox12.Text = "Camera List"
    '
    'DeviceCamera
    '
    Me.DeviceCamera.FullRowSelect = True
    Me.DeviceCamera.HideSelection = False
    Me.DeviceCamera.Location = New System.Drawing.Point(17, 34)
    Me.DeviceCamera.MultiSelect = False
    Me.DeviceCamera.Name = "DeviceCamera"
    Me.DeviceCamera.Size = New System.Drawing.Size(265, 509)
    Me.DeviceCamera.TabIndex = 34
    Me.DeviceCamera.UseCompatibleStateImageBehavior = False
    '
    'OpenFileDialog1
    '
    Me.OpenFileDialog1.FileName = "OpenFileDialog1"
    '
    'frmEventTrigger
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.ClientSize = New System.Drawing.Size(866, 633)
    Me.Controls.Add(Me.Panel4)
    Me.Controls.Add(Me.titleDeviceSet)
    Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmEventTrigger"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Event Trigger"
    Me.Panel4.ResumeLayout(False)
    Me.GroupBox13.ResumeLayout(False)
    Me.GroupBox13.PerformLayout()
    CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox39.ResumeLayout(False)
    Me.GroupBox12.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents titleDeviceSet As System.Windows.Forms.Label
  Friend WithEvents Panel4 As System.Windows.Forms.Panel
  Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
  Friend WithEvents GroupBox39 As System.Windows.Forms.GroupBox
  Friend WithEvents cmdCancel As System.Windows.Forms.Button
  Friend WithEvents cmdSave As System.Windows.Forms.Button
  Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
  Friend WithEvents DeviceCamera As System.Windows.Forms.ListView
  Friend WithEvents chkSound As System.Windows.Forms.CheckBox
  Friend WithEvents chkSMTP As System.Windows.Forms.CheckBox
  Friend WithEvents chkFTP As System.Windows.Forms.CheckBox
  Friend WithEvents Label111 As System.Windows.Forms.Label
  Friend WithEvents Label114 As System.Windows.Forms.Label
  Friend WithEvents txtMessage As System.Windows.Forms.TextBox
  Friend WithEvents txtSubject As System.Windows.Forms.TextBox
  Friend WithEvents cmdFind As System.Windows.Forms.Button
  Friend WithEvents SoundPath As System.Windows.Forms.TextBox
  Friend WithEvents chkTriggerOut As System.Windows.Forms.CheckBox
  Friend WithEvents chkEMAP As System.Windows.Forms.CheckBox
  Friend WithEvents cboPreset As System.Windows.Forms.ComboBox
  Friend WithEvents chkPreset As System.Windows.Forms.CheckBox
  Friend WithEvents cboEMAP As System.Windows.Forms.ComboBox
  Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
  Friend WithEvents cmdTest As System.Windows.Forms.Button
  Friend WithEvents AddressList As System.Windows.Forms.ListView
  Friend WithEvents Add_AB As System.Windows.Forms.LinkLabel
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
  Friend WithEvents AxWindowsMediaPlayer1 As AxWMPLib.AxWindowsMediaPlayer
End Class
