Public Class frmSnapshot
    Dim SnapFile As String = ""

    ''' <summary>
    ''' Load Language
    ''' </summary>
    Private Sub LoadString()

        ' The Snapshot item sits in the tile menu, which has no caption of its own.
        Me.Text = GL("menu_sub_snapshot", "Snapshot")
        Label1.Text = GL("menu_sub_snapshot", "Snapshot")

        cmdSave.Text = GL("snap_save", "Save")
        cmdClose.Text = GL("snap_close", "Close")

    End Sub

    ''' <summary>
    ''' Shows the picture the camera control wrote into the folder SnapshotPath. The file is read
    ''' into memory and not kept open, because the caller deletes the folder after the dialog.
    ''' </summary>
    Private Sub LoadSnapshot()
        SnapFile = ""
        If My.Computer.FileSystem.DirectoryExists(SnapshotPath) Then
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(SnapshotPath, FileIO.SearchOption.SearchTopLevelOnly, "*.jpg")
                Using ms As New System.IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(foundFile))
                    Using img As Image = Image.FromStream(ms)
                        PictureBox1.Image = New Bitmap(img)
                    End Using
                End Using
                SnapFile = foundFile
                Exit For
            Next
        End If
        cmdSave.Enabled = (SnapFile <> "")
    End Sub

    ''' <summary>
    ''' Copies the snapshot to the file the user chose.
    ''' </summary>
    Private Sub SaveSnapshot(ByVal fileName As String)
        Try
            My.Computer.FileSystem.CopyFile(SnapFile, fileName, True)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Form Load
    ''' </summary>
    Private Sub frmSnapshot_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadString()
        LoadSnapshot()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveFileDialog1.FileName = My.Computer.FileSystem.GetName(SnapFile)
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            SaveSnapshot(SaveFileDialog1.FileName)
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
