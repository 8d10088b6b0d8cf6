<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccount
    Inherits System.Windows.Forms.Form

    'Form overrides Dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Account = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CameraList = New System.Windows.Forms.ListView
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkAdmin = New System.Windows.Forms.CheckBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtUserno = New System.Windows.Forms.TextBox
        Me.txtUserid = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdCancelUser = New System.Windows.Forms.Button
        Me.cmdSaveUser = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.UserList = New System.Windows.Forms.ListView
        Me.cmdRemoveUser = New System.Windows.Forms.Button
        Me.cmdModifyUser = New System.Windows.Forms.Button
        Me.cmdNewUser = New System.Windows.Forms.Button
        Me.Label56 = New System.Windows.Forms.Label
        Me.Account.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Account
        '
        Me.Account.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Account.AutoScroll = True
        Me.Account.BackColor = System.Drawing.Color.Transparent
        Me.Account.Controls.Add(Me.Panel4)
        Me.Account.Controls.Add(Me.Label56)
        Me.Account.Location = New System.Drawing.Point(5, 4)
        Me.Account.Margin = New System.Windows.Forms.Padding(0)
        Me.Account.Name = "Account"
        Me.Account.Size = New System.Drawing.Size(803, 629)
        Me.Account.TabIndex = 19
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.GroupBox2)
        Me.Panel4.Controls.Add(Me.GroupBox1)
        Me.Panel4.Location = New System.Drawing.Point(3, 37)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(791, 591)
        Me.Panel4.TabIndex = 8
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CameraList)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.chkAdmin)
        Me.GroupBox2.Controls.Add(Me.txtEmail)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtPassword)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtUsername)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtUserno)
        Me.GroupBox2.Controls.Add(Me.txtUserid)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cmdCancelUser)
        Me.GroupBox2.Controls.Add(Me.cmdSaveUser)
        Me.GroupBox2.Enabled = False
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(10, 270)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(770, 305)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Account Information"
        '
        'CameraList
        '
        Me.CameraList.CheckBoxes = True
        Me.CameraList.FullRowSelect = True
        Me.CameraList.HideSelection = False
        Me.CameraList.Location = New System.Drawing.Point(420, 50)
        Me.CameraList.MultiSelect = False
        Me.CameraList.Name = "CameraList"
        Me.CameraList.Size = New System.Drawing.Size(330, 185)
        Me.CameraList.TabIndex = 55
        Me.CameraList.UseCompatibleStateImageBehavior = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(417, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 16)
        Me.Label5.TabIndex = 54
        Me.Label5.Text = "Camera:"
        '
        'chkAdmin
        '
        Me.chkAdmin.AutoSize = True
        Me.chkAdmin.Location = New System.Drawing.Point(142, 175)
        Me.chkAdmin.Name = "chkAdmin"
        Me.chkAdmin.Size = New System.Drawing.Size(160, 20)
        Me.chkAdmin.TabIndex = 53
        Me.chkAdmin.Text = "Administrator group"
        Me.chkAdmin.UseVisualStyleBackColor = True
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(142, 135)
        Me.txtEmail.MaxLength = 160
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(233, 22)
        Me.txtEmail.TabIndex = 52
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(19, 138)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 16)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "Email:"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(142, 100)
        Me.txtPassword.MaxLength = 20
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(185, 22)
        Me.txtPassword.TabIndex = 50
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(19, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 49
        Me.Label3.Text = "Password:"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(142, 65)
        Me.txtUsername.MaxLength = 20
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(185, 22)
        Me.txtUsername.TabIndex = 48
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(19, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "User Name:"
        '
        'txtUserno
        '
        Me.txtUserno.Location = New System.Drawing.Point(333, 30)
        Me.txtUserno.Name = "txtUserno"
        Me.txtUserno.Size = New System.Drawing.Size(42, 22)
        Me.txtUserno.TabIndex = 46
        Me.txtUserno.Visible = False
        '
        'txtUserid
        '
        Me.txtUserid.Location = New System.Drawing.Point(142, 30)
        Me.txtUserid.MaxLength = 25
        Me.txtUserid.Name = "txtUserid"
        Me.txtUserid.Size = New System.Drawing.Size(185, 22)
        Me.txtUserid.TabIndex = 45
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "User ID:"
        '
        'cmdCancelUser
        '
        Me.cmdCancelUser.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdCancelUser.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelUser.Location = New System.Drawing.Point(436, 258)
        Me.cmdCancelUser.Name = "cmdCancelUser"
        Me.cmdCancelUser.Size = New System.Drawing.Size(97, 28)
        Me.cmdCancelUser.TabIndex = 57
        Me.cmdCancelUser.Text = "Cancel"
        Me.cmdCancelUser.UseVisualStyleBackColor = False
        '
        'cmdSaveUser
        '
        Me.cmdSaveUser.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSaveUser.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveUser.Location = New System.Drawing.Point(268, 258)
        Me.cmdSaveUser.Name = "cmdSaveUser"
        Me.cmdSaveUser.Size = New System.Drawing.Size(97, 28)
        Me.cmdSaveUser.TabIndex = 56
        Me.cmdSaveUser.Text = "Save"
        Me.cmdSaveUser.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.UserList)
        Me.GroupBox1.Controls.Add(Me.cmdRemoveUser)
        Me.GroupBox1.Controls.Add(Me.cmdModifyUser)
        Me.GroupBox1.Controls.Add(Me.cmdNewUser)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(10, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(770, 245)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Account List"
        '
        'UserList
        '
        Me.UserList.FullRowSelect = True
        Me.UserList.HideSelection = False
        Me.UserList.Location = New System.Drawing.Point(32, 30)
        Me.UserList.MultiSelect = False
        Me.UserList.Name = "UserList"
        Me.UserList.Size = New System.Drawing.Size(593, 195)
        Me.UserList.TabIndex = 34
        Me.UserList.UseCompatibleStateImageBehavior = False
        '
        'cmdRemoveUser
        '
        Me.cmdRemoveUser.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdRemoveUser.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemoveUser.Location = New System.Drawing.Point(665, 128)
        Me.cmdRemoveUser.Name = "cmdRemoveUser"
        Me.cmdRemoveUser.Size = New System.Drawing.Size(85, 28)
        Me.cmdRemoveUser.TabIndex = 33
        Me.cmdRemoveUser.Text = "Remove"
        Me.cmdRemoveUser.UseVisualStyleBackColor = False
        '
        'cmdModifyUser
        '
        Me.cmdModifyUser.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdModifyUser.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModifyUser.Location = New System.Drawing.Point(665, 79)
        Me.cmdModifyUser.Name = "cmdModifyUser"
        Me.cmdModifyUser.Size = New System.Drawing.Size(85, 28)
        Me.cmdModifyUser.TabIndex = 32
        Me.cmdModifyUser.Text = "Modify"
        Me.cmdModifyUser.UseVisualStyleBackColor = False
        '
        'cmdNewUser
        '
        Me.cmdNewUser.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdNewUser.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNewUser.Location = New System.Drawing.Point(665, 30)
        Me.cmdNewUser.Name = "cmdNewUser"
        Me.cmdNewUser.Size = New System.Drawing.Size(85, 28)
        Me.cmdNewUser.TabIndex = 31
        Me.cmdNewUser.Text = "New"
        Me.cmdNewUser.UseVisualStyleBackColor = False
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(0, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(112, 16)
        Me.Label56.TabIndex = 7
        Me.Label56.Text = "System > Account"
        '
        'frmAccount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(810, 642)
        Me.Controls.Add(Me.Account)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAccount"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Account"
        Me.Account.ResumeLayout(False)
        Me.Account.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Account As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents UserList As System.Windows.Forms.ListView
    Friend WithEvents cmdNewUser As System.Windows.Forms.Button
    Friend WithEvents cmdModifyUser As System.Windows.Forms.Button
    Friend WithEvents cmdRemoveUser As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtUserid As System.Windows.Forms.TextBox
    Friend WithEvents txtUserno As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents chkAdmin As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CameraList As System.Windows.Forms.ListView
    Friend WithEvents cmdSaveUser As System.Windows.Forms.Button
    Friend WithEvents cmdCancelUser As System.Windows.Forms.Button
    Friend WithEvents Label56 As System.Windows.Forms.Label
End Class
