<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLanguage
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
        Me.Language = New System.Windows.Forms.Panel
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.RBLang11 = New System.Windows.Forms.RadioButton
        Me.RBLang10 = New System.Windows.Forms.RadioButton
        Me.RBLang9 = New System.Windows.Forms.RadioButton
        Me.RBLang8 = New System.Windows.Forms.RadioButton
        Me.RBLang4 = New System.Windows.Forms.RadioButton
        Me.RBLang6 = New System.Windows.Forms.RadioButton
        Me.RBLang5 = New System.Windows.Forms.RadioButton
        Me.RBLang7 = New System.Windows.Forms.RadioButton
        Me.RBLang3 = New System.Windows.Forms.RadioButton
        Me.cmdSave = New System.Windows.Forms.Button
        Me.RBLang2 = New System.Windows.Forms.RadioButton
        Me.RBLang1 = New System.Windows.Forms.RadioButton
        Me.RBLang0 = New System.Windows.Forms.RadioButton
        Me.Label102 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Language.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.SuspendLayout()
        '
        'Language
        '
        Me.Language.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Language.AutoScroll = True
        Me.Language.BackColor = System.Drawing.Color.Transparent
        Me.Language.Controls.Add(Me.GroupBox22)
        Me.Language.Controls.Add(Me.Label41)
        Me.Language.Location = New System.Drawing.Point(9, 9)
        Me.Language.Margin = New System.Windows.Forms.Padding(0)
        Me.Language.Name = "Language"
        Me.Language.Size = New System.Drawing.Size(537, 424)
        Me.Language.TabIndex = 17
        '
        'GroupBox22
        '
        Me.GroupBox22.BackColor = System.Drawing.Color.White
        Me.GroupBox22.Controls.Add(Me.RBLang11)
        Me.GroupBox22.Controls.Add(Me.RBLang10)
        Me.GroupBox22.Controls.Add(Me.RBLang9)
        Me.GroupBox22.Controls.Add(Me.RBLang8)
        Me.GroupBox22.Controls.Add(Me.RBLang4)
        Me.GroupBox22.Controls.Add(Me.RBLang6)
        Me.GroupBox22.Controls.Add(Me.RBLang5)
        Me.GroupBox22.Controls.Add(Me.RBLang7)
        Me.GroupBox22.Controls.Add(Me.RBLang3)
        Me.GroupBox22.Controls.Add(Me.cmdSave)
        Me.GroupBox22.Controls.Add(Me.RBLang2)
        Me.GroupBox22.Controls.Add(Me.RBLang1)
        Me.GroupBox22.Controls.Add(Me.RBLang0)
        Me.GroupBox22.Controls.Add(Me.Label102)
        Me.GroupBox22.Location = New System.Drawing.Point(5, 37)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(519, 384)
        Me.GroupBox22.TabIndex = 5
        Me.GroupBox22.TabStop = False
        '
        'RBLang11
        '
        Me.RBLang11.AutoSize = True
        Me.RBLang11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBLang11.Location = New System.Drawing.Point(285, 251)
        Me.RBLang11.Name = "RBLang11"
        Me.RBLang11.Size = New System.Drawing.Size(65, 20)
        Me.RBLang11.TabIndex = 16
        Me.RBLang11.Text = "Others"
        Me.RBLang11.UseVisualStyleBackColor = True
        Me.RBLang11.Visible = False
        '
        'RBLang10
        '
        Me.RBLang10.AutoSize = True
        Me.RBLang10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBLang10.Location = New System.Drawing.Point(285, 215)
        Me.RBLang10.Name = "RBLang10"
        Me.RBLang10.Size = New System.Drawing.Size(73, 20)
        Me.RBLang10.TabIndex = 15
        Me.RBLang10.Text = "Russian"
        Me.RBLang10.UseVisualStyleBackColor = True
        Me.RBLang10.Visible = False
        '
        'RBLang9
        '
        Me.RBLang9.AutoSize = True
        Me.RBLang9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBLang9.Location = New System.Drawing.Point(285, 181)
        Me.RBLang9.Name = "RBLang9"
        Me.RBLang9.Size = New System.Drawing.Size(62, 20)
        Me.RBLang9.TabIndex = 14
        Me.RBLang9.Text = "Polish"
        Me.RBLang9.UseVisualStyleBackColor = True
        Me.RBLang9.Visible = False
        '
        'RBLang8
        '
        Me.RBLang8.AutoSize = True
        Me.RBLang8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBLang8.Location = New System.Drawing.Point(285, 147)
        Me.RBLang8.Name = "RBLang8"
        Me.RBLang8.Size = New System.Drawing.Size(92, 20)
        Me.RBLang8.TabIndex = 13
        Me.RBLang8.Text = "Portuguese"
        Me.RBLang8.UseVisualStyleBackColor = True
        Me.RBLang8.Visible = False
        '
        'RBLang4
        '
        Me.RBLang4.AutoSize = True
        Me.RBLang4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBLang4.Location = New System.Drawing.Point(51, 181)
        Me.RBLang4.Name = "RBLang4"
        Me.RBLang4.Size = New System.Drawing.Size(81, 20)
        Me.RBLang4.TabIndex = 12
        Me.RBLang4.Text = "Japanese"
        Me.RBLang4.UseVisualStyleBackColor = True
        '
        'RBLang6
        '
        Me.RBLang6.AutoSize = True
        Me.RBLang6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBLang6.Location = New System.Drawing.Point(285, 82)
        Me.RBLang6.Name = "RBLang6"
        Me.RBLang6.Size = New System.Drawing.Size(73, 20)
        Me.RBLang6.TabIndex = 11
        Me.RBLang6.Text = "Spanish"
        Me.RBLang6.UseVisualStyleBackColor = True
        Me.RBLang6.Visible = False
        '
        'RBLang5
        '
        Me.RBLang5.AutoSize = True
        Me.RBLang5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBLang5.Location = New System.Drawing.Point(51, 251)
        Me.RBLang5.Name = "RBLang5"
        Me.RBLang5.Size = New System.Drawing.Size(66, 20)
        Me.RBLang5.TabIndex = 10
        Me.RBLang5.Text = "French"
        Me.RBLang5.UseVisualStyleBackColor = True
        Me.RBLang5.Visible = False
        '
        'RBLang7
        '
        Me.RBLang7.AutoSize = True
        Me.RBLang7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBLang7.Location = New System.Drawing.Point(285, 114)
        Me.RBLang7.Name = "RBLang7"
        Me.RBLang7.Size = New System.Drawing.Size(72, 20)
        Me.RBLang7.TabIndex = 9
        Me.RBLang7.Text = "German"
        Me.RBLang7.UseVisualStyleBackColor = True
        Me.RBLang7.Visible = False
        '
        'RBLang3
        '
        Me.RBLang3.AutoSize = True
        Me.RBLang3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBLang3.Location = New System.Drawing.Point(51, 181)
        Me.RBLang3.Name = "RBLang3"
        Me.RBLang3.Size = New System.Drawing.Size(60, 20)
        Me.RBLang3.TabIndex = 8
        Me.RBLang3.Text = "Italian"
        Me.RBLang3.UseVisualStyleBackColor = True
        Me.RBLang3.Visible = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Location = New System.Drawing.Point(206, 322)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(85, 28)
        Me.cmdSave.TabIndex = 7
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'RBLang2
        '
        Me.RBLang2.AutoSize = True
        Me.RBLang2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBLang2.Location = New System.Drawing.Point(51, 147)
        Me.RBLang2.Name = "RBLang2"
        Me.RBLang2.Size = New System.Drawing.Size(133, 20)
        Me.RBLang2.TabIndex = 6
        Me.RBLang2.Text = "Simplified Chinese"
        Me.RBLang2.UseVisualStyleBackColor = True
        '
        'RBLang1
        '
        Me.RBLang1.AutoSize = True
        Me.RBLang1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBLang1.Location = New System.Drawing.Point(51, 114)
        Me.RBLang1.Name = "RBLang1"
        Me.RBLang1.Size = New System.Drawing.Size(136, 20)
        Me.RBLang1.TabIndex = 5
        Me.RBLang1.Text = "Traditional Chinese"
        Me.RBLang1.UseVisualStyleBackColor = True
        '
        'RBLang0
        '
        Me.RBLang0.AutoSize = True
        Me.RBLang0.Checked = True
        Me.RBLang0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBLang0.Location = New System.Drawing.Point(51, 82)
        Me.RBLang0.Name = "RBLang0"
        Me.RBLang0.Size = New System.Drawing.Size(69, 20)
        Me.RBLang0.TabIndex = 4
        Me.RBLang0.TabStop = True
        Me.RBLang0.Text = "English"
        Me.RBLang0.UseVisualStyleBackColor = True
        '
        'Label102
        '
        Me.Label102.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(33, 44)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(334, 16)
        Me.Label102.TabIndex = 3
        Me.Label102.Text = "Please set the user interface language:"
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(0, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(200, 25)
        Me.Label41.TabIndex = 4
        Me.Label41.Text = "System > Language"
        '
        'frmLanguage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(555, 442)
        Me.Controls.Add(Me.Language)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLanguage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Language"
        Me.Language.ResumeLayout(False)
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Language As System.Windows.Forms.Panel
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents RBLang2 As System.Windows.Forms.RadioButton
    Friend WithEvents RBLang1 As System.Windows.Forms.RadioButton
    Friend WithEvents RBLang0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents RBLang3 As System.Windows.Forms.RadioButton
    Friend WithEvents RBLang7 As System.Windows.Forms.RadioButton
    Friend WithEvents RBLang11 As System.Windows.Forms.RadioButton
    Friend WithEvents RBLang10 As System.Windows.Forms.RadioButton
    Friend WithEvents RBLang9 As System.Windows.Forms.RadioButton
    Friend WithEvents RBLang8 As System.Windows.Forms.RadioButton
    Friend WithEvents RBLang4 As System.Windows.Forms.RadioButton
    Friend WithEvents RBLang6 As System.Windows.Forms.RadioButton
    Friend WithEvents RBLang5 As System.Windows.Forms.RadioButton
End Class
