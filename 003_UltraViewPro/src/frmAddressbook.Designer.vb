<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddressbook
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

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.AddressBook = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.GroupBox39 = New System.Windows.Forms.GroupBox
        Me.UserList = New System.Windows.Forms.ListView
        Me.GroupBox38 = New System.Windows.Forms.GroupBox
        Me.txtMobile = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtUserEmail = New System.Windows.Forms.TextBox
        Me.Label111 = New System.Windows.Forms.Label
        Me.txtUserno = New System.Windows.Forms.TextBox
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.Label114 = New System.Windows.Forms.Label
        Me.cmdCancelUser = New System.Windows.Forms.Button
        Me.cmdSaveUser = New System.Windows.Forms.Button
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.AddressList = New System.Windows.Forms.ListView
        Me.txtUEmail = New System.Windows.Forms.TextBox
        Me.txtUName = New System.Windows.Forms.TextBox
        Me.cmdRemoveUser = New System.Windows.Forms.Button
        Me.cmdModifyUser = New System.Windows.Forms.Button
        Me.cmdNewUser = New System.Windows.Forms.Button
        Me.cmdSearchUser = New System.Windows.Forms.Button
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.AddressBook.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox39.SuspendLayout()
        Me.GroupBox38.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.SuspendLayout()
        '
        'AddressBook
        '
        Me.AddressBook.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AddressBook.AutoScroll = True
        Me.AddressBook.BackColor = System.Drawing.Color.Transparent
        Me.AddressBook.Controls.Add(Me.Panel4)
        Me.AddressBook.Controls.Add(Me.Label56)
        Me.AddressBook.Location = New System.Drawing.Point(5, 4)
        Me.AddressBook.Margin = New System.Windows.Forms.Padding(0)
        Me.AddressBook.Name = "AddressBook"
        Me.AddressBook.Size = New System.Drawing.Size(803, 629)
        Me.AddressBook.TabIndex = 19
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.GroupBox13)
        Me.Panel4.Controls.Add(Me.GroupBox12)
        Me.Panel4.Location = New System.Drawing.Point(3, 37)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(791, 591)
        Me.Panel4.TabIndex = 8
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.GroupBox39)
        Me.GroupBox13.Controls.Add(Me.GroupBox38)
        Me.GroupBox13.Controls.Add(Me.cmdCancelUser)
        Me.GroupBox13.Controls.Add(Me.cmdSaveUser)
        Me.GroupBox13.Enabled = False
        Me.GroupBox13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox13.Location = New System.Drawing.Point(10, 313)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(770, 259)
        Me.GroupBox13.TabIndex = 10
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Address Book Add/Modify"
        '
        'GroupBox39
        '
        Me.GroupBox39.Controls.Add(Me.UserList)
        Me.GroupBox39.Location = New System.Drawing.Point(436, 37)
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Size = New System.Drawing.Size(322, 163)
        Me.GroupBox39.TabIndex = 37
        Me.GroupBox39.TabStop = False
        Me.GroupBox39.Text = "System Account"
        Me.GroupBox39.Visible = False
        '
        'UserList
        '
        Me.UserList.FullRowSelect = True
        Me.UserList.HideSelection = False
        Me.UserList.HoverSelection = True
        Me.UserList.Location = New System.Drawing.Point(26, 22)
        Me.UserList.MultiSelect = False
        Me.UserList.Name = "UserList"
        Me.UserList.Size = New System.Drawing.Size(273, 124)
        Me.UserList.TabIndex = 29
        Me.UserList.UseCompatibleStateImageBehavior = False
        '
        'GroupBox38
        '
        Me.GroupBox38.Controls.Add(Me.txtMobile)
        Me.GroupBox38.Controls.Add(Me.Label28)
        Me.GroupBox38.Controls.Add(Me.txtUserEmail)
        Me.GroupBox38.Controls.Add(Me.Label111)
        Me.GroupBox38.Controls.Add(Me.txtUserno)
        Me.GroupBox38.Controls.Add(Me.txtUsername)
        Me.GroupBox38.Controls.Add(Me.Label114)
        Me.GroupBox38.Location = New System.Drawing.Point(32, 37)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(388, 163)
        Me.GroupBox38.TabIndex = 36
        Me.GroupBox38.TabStop = False
        Me.GroupBox38.Text = "Not System Account"
        '
        'txtMobile
        '
        Me.txtMobile.Location = New System.Drawing.Point(125, 122)
        Me.txtMobile.MaxLength = 15
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(137, 22)
        Me.txtMobile.TabIndex = 49
        Me.txtMobile.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(19, 122)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(91, 16)
        Me.Label28.TabIndex = 50
        Me.Label28.Text = "Mobile Phone:"
        Me.Label28.Visible = False
        '
        'txtUserEmail
        '
        Me.txtUserEmail.Location = New System.Drawing.Point(142, 85)
        Me.txtUserEmail.MaxLength = 160
        Me.txtUserEmail.Name = "txtUserEmail"
        Me.txtUserEmail.Size = New System.Drawing.Size(233, 22)
        Me.txtUserEmail.TabIndex = 48
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.Location = New System.Drawing.Point(19, 85)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(45, 16)
        Me.Label111.TabIndex = 47
        Me.Label111.Text = "Email:"
        '
        'txtUserno
        '
        Me.txtUserno.Location = New System.Drawing.Point(322, 44)
        Me.txtUserno.Name = "txtUserno"
        Me.txtUserno.Size = New System.Drawing.Size(42, 22)
        Me.txtUserno.TabIndex = 46
        Me.txtUserno.Visible = False
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(142, 44)
        Me.txtUsername.MaxLength = 20
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(185, 22)
        Me.txtUsername.TabIndex = 45
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(19, 47)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(46, 16)
        Me.Label114.TabIndex = 44
        Me.Label114.Text = "Name:"
        '
        'cmdCancelUser
        '
        Me.cmdCancelUser.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdCancelUser.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelUser.Location = New System.Drawing.Point(436, 215)
        Me.cmdCancelUser.Name = "cmdCancelUser"
        Me.cmdCancelUser.Size = New System.Drawing.Size(97, 28)
        Me.cmdCancelUser.TabIndex = 35
        Me.cmdCancelUser.Text = "Cencel"
        Me.cmdCancelUser.UseVisualStyleBackColor = False
        '
        'cmdSaveUser
        '
        Me.cmdSaveUser.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSaveUser.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveUser.Location = New System.Drawing.Point(268, 215)
        Me.cmdSaveUser.Name = "cmdSaveUser"
        Me.cmdSaveUser.Size = New System.Drawing.Size(97, 28)
        Me.cmdSaveUser.TabIndex = 34
        Me.cmdSaveUser.Text = "Save"
        Me.cmdSaveUser.UseVisualStyleBackColor = False
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.AddressList)
        Me.GroupBox12.Controls.Add(Me.txtUEmail)
        Me.GroupBox12.Controls.Add(Me.txtUName)
        Me.GroupBox12.Controls.Add(Me.cmdRemoveUser)
        Me.GroupBox12.Controls.Add(Me.cmdModifyUser)
        Me.GroupBox12.Controls.Add(Me.cmdNewUser)
        Me.GroupBox12.Controls.Add(Me.cmdSearchUser)
        Me.GroupBox12.Controls.Add(Me.Label69)
        Me.GroupBox12.Controls.Add(Me.Label70)
        Me.GroupBox12.Controls.Add(Me.Label71)
        Me.GroupBox12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.Location = New System.Drawing.Point(10, 12)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(770, 282)
        Me.GroupBox12.TabIndex = 9
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Address Book List"
        '
        'AddressList
        '
        Me.AddressList.FullRowSelect = True
        Me.AddressList.HideSelection = False
        Me.AddressList.HoverSelection = True
        Me.AddressList.Location = New System.Drawing.Point(93, 45)
        Me.AddressList.MultiSelect = False
        Me.AddressList.Name = "AddressList"
        Me.AddressList.Size = New System.Drawing.Size(532, 207)
        Me.AddressList.TabIndex = 34
        Me.AddressList.UseCompatibleStateImageBehavior = False
        '
        'txtUEmail
        '
        Me.txtUEmail.Location = New System.Drawing.Point(339, 45)
        Me.txtUEmail.MaxLength = 20
        Me.txtUEmail.Name = "txtUEmail"
        Me.txtUEmail.Size = New System.Drawing.Size(286, 22)
        Me.txtUEmail.TabIndex = 36
        Me.txtUEmail.Visible = False
        '
        'txtUName
        '
        Me.txtUName.Location = New System.Drawing.Point(93, 45)
        Me.txtUName.MaxLength = 20
        Me.txtUName.Name = "txtUName"
        Me.txtUName.Size = New System.Drawing.Size(168, 22)
        Me.txtUName.TabIndex = 35
        Me.txtUName.Visible = False
        '
        'cmdRemoveUser
        '
        Me.cmdRemoveUser.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdRemoveUser.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemoveUser.Location = New System.Drawing.Point(665, 194)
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
        Me.cmdModifyUser.Location = New System.Drawing.Point(665, 141)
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
        Me.cmdNewUser.Location = New System.Drawing.Point(665, 92)
        Me.cmdNewUser.Name = "cmdNewUser"
        Me.cmdNewUser.Size = New System.Drawing.Size(85, 28)
        Me.cmdNewUser.TabIndex = 31
        Me.cmdNewUser.Text = "New"
        Me.cmdNewUser.UseVisualStyleBackColor = False
        '
        'cmdSearchUser
        '
        Me.cmdSearchUser.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSearchUser.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSearchUser.Location = New System.Drawing.Point(665, 45)
        Me.cmdSearchUser.Name = "cmdSearchUser"
        Me.cmdSearchUser.Size = New System.Drawing.Size(85, 28)
        Me.cmdSearchUser.TabIndex = 29
        Me.cmdSearchUser.Text = "Search"
        Me.cmdSearchUser.UseVisualStyleBackColor = False
        Me.cmdSearchUser.Visible = False
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(288, 45)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(45, 16)
        Me.Label69.TabIndex = 26
        Me.Label69.Text = "Email:"
        Me.Label69.Visible = False
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(96, 45)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(46, 16)
        Me.Label70.TabIndex = 25
        Me.Label70.Text = "Name:"
        Me.Label70.Visible = False
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(29, 45)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(33, 16)
        Me.Label71.TabIndex = 24
        Me.Label71.Text = "List:"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(0, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(138, 16)
        Me.Label56.TabIndex = 7
        Me.Label56.Text = "Event > Address Book"
        '
        'frmAddressbook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(810, 642)
        Me.Controls.Add(Me.AddressBook)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddressbook"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Address Book"
        Me.AddressBook.ResumeLayout(False)
        Me.AddressBook.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox39.ResumeLayout(False)
        Me.GroupBox38.ResumeLayout(False)
        Me.GroupBox38.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AddressBook As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox39 As System.Windows.Forms.GroupBox
    Friend WithEvents UserList As System.Windows.Forms.ListView
    Friend WithEvents GroupBox38 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCancelUser As System.Windows.Forms.Button
    Friend WithEvents cmdSaveUser As System.Windows.Forms.Button
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents AddressList As System.Windows.Forms.ListView
    Friend WithEvents cmdRemoveUser As System.Windows.Forms.Button
    Friend WithEvents cmdModifyUser As System.Windows.Forms.Button
    Friend WithEvents cmdNewUser As System.Windows.Forms.Button
    Friend WithEvents cmdSearchUser As System.Windows.Forms.Button
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents txtUserno As System.Windows.Forms.TextBox
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents txtUserEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents txtUEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtUName As System.Windows.Forms.TextBox
    Friend WithEvents txtMobile As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
End Class
