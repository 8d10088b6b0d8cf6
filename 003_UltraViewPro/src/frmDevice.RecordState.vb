' Looks up one channel's live record state in the event database and returns it as a status
' message.
Imports AxWMPLib
Imports WMPLib

Partial Public Class frmDevice
    Inherits System.Windows.Forms.Form

    Private Function GetEvent_Live_Rec(ByVal ch_id As Integer) As String
        ' This default is returned when no row matches the channel.
        Dim mes As String = GL("rec_message1", "No Record")
        Dim DB As New AccessDB(DBNewPath & "\EVENT.mdb", "<db-password>")
        Dim sqlCmd As String = "select el_rec from Event_Live where el_type=1 and el_ch_id=" & ch_id
        Dim oTable As DataTable = DB.GetDataTable(sqlCmd)
        If oTable.Rows.Count > 0 Then
            ' Only the first matching row is read; an el_rec of 0 gives the recording message, and
            ' 1 or any other value gives the no-record message.
            Dim rec As Object = oTable.Rows(0)("el_rec")
            If rec = 1 Then
                mes = GL("rec_message1", "No Record")
            ElseIf rec = 0 Then
                mes = GL("rec_message2", "Recording")
            Else
                mes = GL("rec_message1", "No Record")
            End If
        End If
        Return mes
    End Function

End Class
