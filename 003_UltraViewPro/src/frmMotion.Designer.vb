<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMotion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMotion))
        Me.PnlMotion = New System.Windows.Forms.Panel
        Me.AxUltraCamX1 = New AxUCamManagerLib.AxUCamManagerX
        Me.cmdMotionBack = New System.Windows.Forms.Button
        Me.PnlMotion.SuspendLayout()
        CType(Me.AxUltraCamX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PnlMotion
        '
        Me.PnlMotion.BackColor = System.Drawing.Color.White
        Me.PnlMotion.Controls.Add(Me.AxUltraCamX1)
        Me.PnlMotion.Controls.Add(Me.cmdMotionBack)
        Me.PnlMotion.Location = New System.Drawing.Point(0, 0)
        Me.PnlMotion.Margin = New System.Windows.Forms.Padding(0)
        Me.PnlMotion.Name = "PnlMotion"
        Me.PnlMotion.Size = New System.Drawing.Size(880, 710)
        Me.PnlMotion.TabIndex = 7
        '
        'AxUltraCamX1
        '
        Me.AxUltraCamX1.Location = New System.Drawing.Point(0, 0)
        Me.AxUltraCamX1.Margin = New System.Windows.Forms.Padding(0)
        Me.AxUltraCamX1.Name = "AxUltraCamX1"
        Me.AxUltraCamX1.OcxState = CType(resources.GetObject("AxUltraCamX1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxUltraCamX1.Size = New System.Drawing.Size(880, 645)
        Me.AxUltraCamX1.TabIndex = 8
        Me.AxUltraCamX1.Visible = False
        '
        'cmdMotionBack
        '
        Me.cmdMotionBack.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdMotionBack.Location = New System.Drawing.Point(763, 650)
        Me.cmdMotionBack.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdMotionBack.Name = "cmdMotionBack"
        Me.cmdMotionBack.Size = New System.Drawing.Size(95, 28)
        Me.cmdMotionBack.TabIndex = 7
        Me.cmdMotionBack.Text = "Back"
        Me.cmdMotionBack.UseVisualStyleBackColor = False
        '
        'frmMotion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(874, 686)
        Me.ControlBox = False
        Me.Controls.Add(Me.PnlMotion)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMotion"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmMotion"
        Me.TopMost = True
        Me.PnlMotion.ResumeLayout(False)
        CType(Me.AxUltraCamX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlMotion As System.Windows.Forms.Panel
    Friend WithEvents AxUltraCamX1 As AxUCamManagerLib.AxUCamManagerX
    Friend WithEvents cmdMotionBack As System.Windows.Forms.Button
End Class
