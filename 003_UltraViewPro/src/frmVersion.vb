Public Class frmVersion

    ''' <summary>
    ''' Load Language
    ''' </summary>
    Private Sub LoadString()

        Me.Text = GL("menu_system_version", "Version")
        Label1.Text = GL("menu_system", "System") + " > " + GL("menu_system_version", "Version")

        cmdOK.Text = GL("ver_ok", "OK")

    End Sub

    ''' <summary>
    ''' Form Load
    ''' </summary>
    Private Sub frmVersion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadString()

        ' The product name is the one the main window shows. The version is the program's own
        ' assembly version (nvrver is the recording mode, not a version).
        labName.Text = GL("system_name", "UltraView Pro")
        labVersion.Text = GL("menu_system_version", "Version") & " " & GetType(frmVersion).Assembly.GetName().Version.ToString()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
End Class
