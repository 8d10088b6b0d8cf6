<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmViewSetting
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupList = New System.Windows.Forms.ListBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtGroupName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupCameraList = New System.Windows.Forms.CheckedListBox
        Me.cmdNewGroup = New System.Windows.Forms.Button
        Me.cmdSaveGroup = New System.Windows.Forms.Button
        Me.cmdDeleteGroup = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.MapList = New System.Windows.Forms.ListBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtMapTitle = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtMapFile = New System.Windows.Forms.TextBox
        Me.cmdBrowse = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.MapCameraGrid = New System.Windows.Forms.DataGridView
        Me.colUse = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colCamera = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colX = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colY = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdNewMap = New System.Windows.Forms.Button
        Me.cmdSaveMap = New System.Windows.Forms.Button
        Me.cmdDeleteMap = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.MapCameraGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(400, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "View > View Setting"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(9, 37)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(622, 400)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(614, 371)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Group"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.GroupList)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 356)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Group List"
        '
        'GroupList
        '
        Me.GroupList.FormattingEnabled = True
        Me.GroupList.ItemHeight = 16
        Me.GroupList.Location = New System.Drawing.Point(10, 24)
        Me.GroupList.Name = "GroupList"
        Me.GroupList.Size = New System.Drawing.Size(180, 324)
        Me.GroupList.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.White
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtGroupName)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.GroupCameraList)
        Me.GroupBox2.Controls.Add(Me.cmdNewGroup)
        Me.GroupBox2.Controls.Add(Me.cmdSaveGroup)
        Me.GroupBox2.Controls.Add(Me.cmdDeleteGroup)
        Me.GroupBox2.Location = New System.Drawing.Point(214, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(392, 356)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Group Information"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Group Name:"
        '
        'txtGroupName
        '
        Me.txtGroupName.Location = New System.Drawing.Point(110, 25)
        Me.txtGroupName.MaxLength = 50
        Me.txtGroupName.Name = "txtGroupName"
        Me.txtGroupName.Size = New System.Drawing.Size(268, 22)
        Me.txtGroupName.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(366, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Cameras:"
        '
        'GroupCameraList
        '
        Me.GroupCameraList.CheckOnClick = True
        Me.GroupCameraList.FormattingEnabled = True
        Me.GroupCameraList.Location = New System.Drawing.Point(12, 80)
        Me.GroupCameraList.Name = "GroupCameraList"
        Me.GroupCameraList.Size = New System.Drawing.Size(366, 225)
        Me.GroupCameraList.TabIndex = 3
        '
        'cmdNewGroup
        '
        Me.cmdNewGroup.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdNewGroup.Location = New System.Drawing.Point(12, 316)
        Me.cmdNewGroup.Name = "cmdNewGroup"
        Me.cmdNewGroup.Size = New System.Drawing.Size(85, 28)
        Me.cmdNewGroup.TabIndex = 4
        Me.cmdNewGroup.Text = "New"
        Me.cmdNewGroup.UseVisualStyleBackColor = False
        '
        'cmdSaveGroup
        '
        Me.cmdSaveGroup.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSaveGroup.Location = New System.Drawing.Point(103, 316)
        Me.cmdSaveGroup.Name = "cmdSaveGroup"
        Me.cmdSaveGroup.Size = New System.Drawing.Size(85, 28)
        Me.cmdSaveGroup.TabIndex = 5
        Me.cmdSaveGroup.Text = "Save"
        Me.cmdSaveGroup.UseVisualStyleBackColor = False
        '
        'cmdDeleteGroup
        '
        Me.cmdDeleteGroup.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdDeleteGroup.Location = New System.Drawing.Point(194, 316)
        Me.cmdDeleteGroup.Name = "cmdDeleteGroup"
        Me.cmdDeleteGroup.Size = New System.Drawing.Size(85, 28)
        Me.cmdDeleteGroup.TabIndex = 6
        Me.cmdDeleteGroup.Text = "Remove"
        Me.cmdDeleteGroup.UseVisualStyleBackColor = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(614, 371)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "EMAP"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.White
        Me.GroupBox3.Controls.Add(Me.MapList)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 356)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "EMAP List"
        '
        'MapList
        '
        Me.MapList.FormattingEnabled = True
        Me.MapList.ItemHeight = 16
        Me.MapList.Location = New System.Drawing.Point(10, 24)
        Me.MapList.Name = "MapList"
        Me.MapList.Size = New System.Drawing.Size(180, 324)
        Me.MapList.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.White
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.txtMapTitle)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.txtMapFile)
        Me.GroupBox4.Controls.Add(Me.cmdBrowse)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.MapCameraGrid)
        Me.GroupBox4.Controls.Add(Me.cmdNewMap)
        Me.GroupBox4.Controls.Add(Me.cmdSaveMap)
        Me.GroupBox4.Controls.Add(Me.cmdDeleteMap)
        Me.GroupBox4.Location = New System.Drawing.Point(214, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(392, 356)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "EMAP Information"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Map Name:"
        '
        'txtMapTitle
        '
        Me.txtMapTitle.Location = New System.Drawing.Point(110, 25)
        Me.txtMapTitle.MaxLength = 50
        Me.txtMapTitle.Name = "txtMapTitle"
        Me.txtMapTitle.Size = New System.Drawing.Size(268, 22)
        Me.txtMapTitle.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 16)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Picture:"
        '
        'txtMapFile
        '
        Me.txtMapFile.Location = New System.Drawing.Point(110, 55)
        Me.txtMapFile.Name = "txtMapFile"
        Me.txtMapFile.Size = New System.Drawing.Size(200, 22)
        Me.txtMapFile.TabIndex = 3
        '
        'cmdBrowse
        '
        Me.cmdBrowse.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdBrowse.Location = New System.Drawing.Point(316, 53)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(62, 26)
        Me.cmdBrowse.TabIndex = 4
        Me.cmdBrowse.Text = "Browse"
        Me.cmdBrowse.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(366, 16)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Cameras on the map (X, Y: pixels from the top left):"
        '
        'MapCameraGrid
        '
        Me.MapCameraGrid.AllowUserToAddRows = False
        Me.MapCameraGrid.AllowUserToDeleteRows = False
        Me.MapCameraGrid.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MapCameraGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MapCameraGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colUse, Me.colCamera, Me.colX, Me.colY})
        Me.MapCameraGrid.Location = New System.Drawing.Point(12, 108)
        Me.MapCameraGrid.Name = "MapCameraGrid"
        Me.MapCameraGrid.RowHeadersVisible = False
        Me.MapCameraGrid.RowTemplate.Height = 24
        Me.MapCameraGrid.Size = New System.Drawing.Size(366, 197)
        Me.MapCameraGrid.TabIndex = 6
        '
        'colUse
        '
        Me.colUse.HeaderText = ""
        Me.colUse.Name = "colUse"
        Me.colUse.Width = 30
        '
        'colCamera
        '
        Me.colCamera.HeaderText = "Camera"
        Me.colCamera.Name = "colCamera"
        Me.colCamera.ReadOnly = True
        Me.colCamera.Width = 196
        '
        'colX
        '
        Me.colX.HeaderText = "X"
        Me.colX.Name = "colX"
        Me.colX.Width = 60
        '
        'colY
        '
        Me.colY.HeaderText = "Y"
        Me.colY.Name = "colY"
        Me.colY.Width = 60
        '
        'cmdNewMap
        '
        Me.cmdNewMap.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdNewMap.Location = New System.Drawing.Point(12, 316)
        Me.cmdNewMap.Name = "cmdNewMap"
        Me.cmdNewMap.Size = New System.Drawing.Size(85, 28)
        Me.cmdNewMap.TabIndex = 7
        Me.cmdNewMap.Text = "New"
        Me.cmdNewMap.UseVisualStyleBackColor = False
        '
        'cmdSaveMap
        '
        Me.cmdSaveMap.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSaveMap.Location = New System.Drawing.Point(103, 316)
        Me.cmdSaveMap.Name = "cmdSaveMap"
        Me.cmdSaveMap.Size = New System.Drawing.Size(85, 28)
        Me.cmdSaveMap.TabIndex = 8
        Me.cmdSaveMap.Text = "Save"
        Me.cmdSaveMap.UseVisualStyleBackColor = False
        '
        'cmdDeleteMap
        '
        Me.cmdDeleteMap.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdDeleteMap.Location = New System.Drawing.Point(194, 316)
        Me.cmdDeleteMap.Name = "cmdDeleteMap"
        Me.cmdDeleteMap.Size = New System.Drawing.Size(85, 28)
        Me.cmdDeleteMap.TabIndex = 9
        Me.cmdDeleteMap.Text = "Remove"
        Me.cmdDeleteMap.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(546, 445)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(85, 28)
        Me.cmdClose.TabIndex = 2
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Image Files|*.jpg;*.jpeg;*.bmp;*.gif;*.png|All Files|*.*"
        '
        'frmViewSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 482)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdClose)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmViewSetting"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "View Setting"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.MapCameraGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupList As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtGroupName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupCameraList As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdNewGroup As System.Windows.Forms.Button
    Friend WithEvents cmdSaveGroup As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteGroup As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents MapList As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMapTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtMapFile As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MapCameraGrid As System.Windows.Forms.DataGridView
    Friend WithEvents colUse As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colCamera As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colX As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdNewMap As System.Windows.Forms.Button
    Friend WithEvents cmdSaveMap As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteMap As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
