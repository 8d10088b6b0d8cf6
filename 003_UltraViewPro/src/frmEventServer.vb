''' <summary>
''' Sets the window title, a heading label joined with " &gt; " and the close button caption from GL
''' lookups when the form loads, then closes the form when that button is clicked.
''' </summary>
Public Class frmEventServer

    ''' <summary>
    ''' Load Language
    ''' </summary>
    Private Sub LoadString()

        Me.Text = GL("menu_event_server", "Event Server")
        Label1.Text = GL("menu_event", "Event") + " > " + GL("menu_event_server", "Event Server")

        cmdClose.Text = GL("es_close", "Close")

    End Sub

    ''' <summary>
    ''' Form Load
    ''' </summary>
    Private Sub frmEventServer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadString()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
