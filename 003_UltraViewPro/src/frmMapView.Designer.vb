<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMapView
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMapView))
        Me.labCamera = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        Me.AxUltraCamX1 = New AxUCamManagerLib.AxUCamManagerX
        CType(Me.AxUltraCamX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labCamera
        '
        Me.labCamera.BackColor = System.Drawing.Color.CornflowerBlue
        Me.labCamera.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labCamera.Location = New System.Drawing.Point(0, 0)
        Me.labCamera.Name = "labCamera"
        Me.labCamera.Size = New System.Drawing.Size(320, 24)
        Me.labCamera.TabIndex = 0
        Me.labCamera.Text = "Camera Name:"
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(100, 275)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(125, 28)
        Me.cmdClose.TabIndex = 2
        Me.cmdClose.Text = "Close Window"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'AxUltraCamX1
        '
        Me.AxUltraCamX1.Location = New System.Drawing.Point(1, 24)
        Me.AxUltraCamX1.Name = "AxUltraCamX1"
        Me.AxUltraCamX1.OcxState = CType(resources.GetObject("AxUltraCamX1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxUltraCamX1.Size = New System.Drawing.Size(320, 240)
        Me.AxUltraCamX1.TabIndex = 3
        '
        'frmMapView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(320, 310)
        Me.Controls.Add(Me.AxUltraCamX1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.labCamera)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMapView"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Live Monitor"
        CType(Me.AxUltraCamX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents labCamera As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents AxUltraCamX1 As AxUCamManagerLib.AxUCamManagerX
End Class
