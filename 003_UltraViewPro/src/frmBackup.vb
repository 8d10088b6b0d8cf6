''' <summary>
''' Manages paired copies of the AHERA and Event Access databases in a Backup folder beneath
''' DBNewPath, and lets the user make, list, remove, download and restore them. Each backup is two
''' files that share one yyyyMMddHHmmss stamp: AHERA&lt;stamp&gt;.mdb and Event&lt;stamp&gt;.mdb.
''' Only the AHERA file is listed. Every action takes the stamp from characters 6 to 19 of that name
''' to find its Event partner. LoadBackupList rebuilds the list after each change. Restore stops the
''' watchdogpro process before overwriting the live files, waits with MySleep, and then starts
''' WatchDogPro.exe again if it is not running.
''' </summary>
Public Class frmBackup
    ''' <summary>
    ''' Counts Timer2 ticks for MySleep and is reset to zero at the start of each wait.
    ''' </summary>
    Dim WaitSec As Integer

    Private Sub MySleep(ByVal n As Integer)
        WaitSec = 0
        Timer2.Enabled = True
        ' Busy-waits while DoEvents lets Timer2.Tick run, so the loop ends after n + 1 ticks;
        ' MySleep(10) returns on the eleventh tick. Other events, button clicks included, can be
        ' handled during the wait.
        Do While WaitSec <= n
            System.Windows.Forms.Application.DoEvents()
        Loop
        Timer2.Enabled = False
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        WaitSec = WaitSec + 1
    End Sub

    Private Sub LoadString()
        Me.Text = GL("bk_title", "Database Backup")
        Label198.Text = GL("menu_system", "System") & " > " & GL("menu_system_backup", "Backup")
        GroupBox36.Text = GL("bk_database", "Database")
        cmdBackup.Text = GL("bk_backup", "Backup")
        cmdDelBackup.Text = GL("bk_remove", "Remove")
        cmdRestore.Text = GL("bk_restore", "Restore")
        cmdDownload.Text = GL("bk_download", "Download")
    End Sub

    Private Sub LoadBackupList()
        Dim backuppath As String
        Dim filename As String
        Dim idx As Integer
        Dim fi As System.IO.FileInfo

        ' Clear removes the columns as well as the items, so the columns are added again on every
        ' rebuild.
        BackupList.Clear()
        BackupList.View = View.Details
        BackupList.Columns.Add(GL("bk_filename", "File Name"), 250, HorizontalAlignment.Left)
        BackupList.Columns.Add(GL("bk_size", "Size"), 100, HorizontalAlignment.Right)
        BackupList.Columns.Add(GL("bk_time", "Backup Time"), 180, HorizontalAlignment.Left)
        backuppath = DBNewPath & "\Backup"
        If My.Computer.FileSystem.DirectoryExists(backuppath) = False Then
            My.Computer.FileSystem.CreateDirectory(backuppath)
        End If

        idx = 0
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(backuppath, FileIO.SearchOption.SearchTopLevelOnly, "*.mdb")
            filename = My.Computer.FileSystem.GetName(foundFile)
            ' Only names with HERA after the first character pass, such as AHERA<stamp>.mdb, where
            ' HERA starts at index 1. The Event partners are skipped, so each backup shows as one
            ' row.
            If filename.IndexOf("HERA") > 0 Then
                fi = My.Computer.FileSystem.GetFileInfo(foundFile)
                BackupList.Items.Add(filename)
                ' idx equals the index of the row just added because the list was cleared above
                ' and rows are only appended. The size is the file length in bytes.
                BackupList.Items(idx).SubItems.Add(CStr(fi.Length))
                ' The backup time is the stamp in the copy's name; a copy keeps the file times of the
                ' database it was made from.
                Dim made As Date
                ' Mid takes the 14 characters from position 6, which are the digits right after
                ' AHERA. A name whose digits do not parse falls back to the file's creation time.
                BackupList.Items(idx).SubItems.Add(CStr(If(Date.TryParseExact(Mid(filename, 6, 14), "yyyyMMddHHmmss", Nothing, Globalization.DateTimeStyles.None, made), made, fi.CreationTime)))
                idx = idx + 1
            End If
        Next

        MyAutoFitListView(BackupList)
    End Sub

    Private Sub frmBackup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadString()

        ' Records the previous and current function and logs the visit. DatabaseAct is cleared
        ' here and is set to Restore only by cmdRestore.
        PreFun = NowFun
        NowFun = "Backup"
        SaveSystemLog("Backup")


        LoadBackupList()
        DatabaseAct = ""
    End Sub

    Private Sub cmdBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBackup.Click
        Dim tmppath As String
        Dim tmpdb As String
        Dim tmplogdb As String
        Dim dbpath As String
        Dim dblog As String

        ' The button stays disabled until the list is reloaded, so a second click cannot start
        ' another copy in the meantime.
        cmdBackup.Enabled = False
        tmppath = DBNewPath & "\Backup"
        If My.Computer.FileSystem.DirectoryExists(tmppath) = False Then
            My.Computer.FileSystem.CreateDirectory(tmppath)
        End If

        ' Both copies take one stamp so the pair can be matched later. A second backup within the
        ' same second overwrites the first, because CopyFile is told to overwrite.
        Dim stamp As String = Format(Now, "yyyyMMddHHmmss")
        tmpdb = tmppath & "\AHERA" & stamp & ".mdb"
        tmplogdb = tmppath & "\Event" & stamp & ".mdb"
        dbpath = DBNewPath & "\AHERA.mdb"
        dblog = DBNewPath & "\EVENT.mdb"

        ' A missing live database is skipped, so a backup may lack either file of the pair.
        If My.Computer.FileSystem.FileExists(dbpath) Then
            My.Computer.FileSystem.CopyFile(dbpath, tmpdb, True)
        End If

        If My.Computer.FileSystem.FileExists(dblog) Then
            My.Computer.FileSystem.CopyFile(dblog, tmplogdb, True)
        End If

        MsgBox(GL("bk_message1", "Database backup finish!"))

        LoadBackupList()
        cmdBackup.Enabled = True
    End Sub

    Private Sub cmdDelBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelBackup.Click
        Dim tstr As String
        Dim tmppath As String
        Dim tmpdb As String
        Dim tmplogdb As String
        Dim idx As Integer

        If BackupList.SelectedItems.Count > 0 Then
            tstr = BackupList.SelectedItems(0).SubItems(0).Text
            idx = BackupList.SelectedItems(0).Index
            If MsgBox(GL("bk_message2", "Do you want to remove the backup database?"), vbYesNo, GL("bk_message3", "Remove database backup file")) = vbYes Then
                tmppath = DBNewPath & "\Backup"
                tmpdb = tmppath & "\" & tstr
                ' Turns AHERA<stamp>.mdb into <stamp>, which names the Event partner removed along
                ' with it.
                tstr = Mid(tstr, 6, 14)
                tmplogdb = tmppath & "\Event" & tstr & ".mdb"

                If My.Computer.FileSystem.FileExists(tmpdb) Then
                    ' Deletes the file permanently rather than sending it to the Recycle Bin.
                    My.Computer.FileSystem.DeleteFile(tmpdb, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
                End If

                If My.Computer.FileSystem.FileExists(tmplogdb) Then
                    My.Computer.FileSystem.DeleteFile(tmplogdb, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
                End If

                BackupList.Items.RemoveAt(idx)
                MsgBox(GL("bk_message4", "Backup database remove finish."))
            End If
            ' Rebuilds from disk whether or not the user confirmed, so the list matches the folder
            ' either way.
            LoadBackupList()
        Else
            MsgBox(GL("bk_message5", "Empty list can not remove any Backup database!"))
        End If

    End Sub

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim backupdb As String
        Dim tmppath As String
        Dim dlpath As String
        Dim tmpdb As String
        Dim tmplogdb As String
        Dim dltmpdb As String
        Dim dltmpdblog As String
        Dim stime As String

        If BackupList.SelectedItems.Count > 0 Then

            ' Nothing is copied when the dialog is cancelled or the folder does not exist.
            If FolderBrowserDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

            dlpath = FolderBrowserDialog1.SelectedPath
            If My.Computer.FileSystem.DirectoryExists(dlpath) Then
                backupdb = BackupList.SelectedItems(0).SubItems(0).Text

                tmppath = DBNewPath & "\Backup"
                tmpdb = tmppath & "\" & backupdb
                stime = Mid(backupdb, 6, 14)
                tmplogdb = tmppath & "\Event" & stime & ".mdb"
                ' The copies keep their backup names, so the pair stays matched in the target
                ' folder. Same-named files already there are overwritten.
                dltmpdb = dlpath & "\" & backupdb
                dltmpdblog = dlpath & "\Event" & stime & ".mdb"

                If My.Computer.FileSystem.FileExists(tmpdb) Then
                    My.Computer.FileSystem.CopyFile(tmpdb, dltmpdb, True)
                End If

                If My.Computer.FileSystem.FileExists(tmplogdb) Then
                    My.Computer.FileSystem.CopyFile(tmplogdb, dltmpdblog, True)
                End If

                MsgBox(GL("bk_message11", "Database download completed."))
            End If
        Else
            MsgBox(GL("bk_message12", "Empty list can not download any Backup database!"))
        End If
    End Sub

    Private Sub cmdRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRestore.Click
        Dim backupdb As String
        Dim tmppath As String
        Dim dbpath As String
        Dim tmpdb As String
        Dim tmplogdb As String
        Dim dbtmpdb As String
        Dim dbtmpdblog As String
        Dim stime As String
        Dim liveDb As String
        Dim safetyDb As String
        Dim liveEventDb As String
        Dim safetyEventDb As String
        Dim proc As System.Diagnostics.Process

        ' Every path out of this method re-enables the button: the No answer does so before Exit
        ' Sub, and the other paths do so at the end.
        cmdRestore.Enabled = False

        BackupList.Focus()

        If BackupList.SelectedItems.Count > 0 Then
            If MsgBox(GL("bk_message7", "Are you sure to restore the database backup file?"), vbYesNo, GL("bk_message8", "Restore database backup file")) = vbNo Then
                cmdRestore.Enabled = True
                Exit Sub
            End If

            ' The optional safety backup uses the current stamp, so it shows up as a new row after
            ' the final LoadBackupList and can itself be restored later.
            If MsgBox(GL("bk_message6", "Do you want to backup database before restore?"), vbYesNo, GL("bk_title", "Backup Database")) = vbYes Then
                tmppath = DBNewPath & "\Backup"
                If My.Computer.FileSystem.DirectoryExists(tmppath) = False Then
                    My.Computer.FileSystem.CreateDirectory(tmppath)
                End If

                stime = Format(Now, "yyyyMMddHHmmss")
                safetyDb = tmppath & "\AHERA" & stime & ".mdb"
                safetyEventDb = tmppath & "\Event" & stime & ".mdb"
                liveDb = DBNewPath & "\AHERA.mdb"
                liveEventDb = DBNewPath & "\EVENT.mdb"

                ' Any file already holding this stamp is deleted first. CopyFile would overwrite
                ' it anyway, but if the live database were missing, the older file would otherwise
                ' stay in place.
                If My.Computer.FileSystem.FileExists(safetyDb) Then
                    My.Computer.FileSystem.DeleteFile(safetyDb, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
                End If

                If My.Computer.FileSystem.FileExists(safetyEventDb) Then
                    My.Computer.FileSystem.DeleteFile(safetyEventDb, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
                End If

                ' As in cmdBackup, a live database that does not exist is not copied.
                If My.Computer.FileSystem.FileExists(liveDb) Then
                    My.Computer.FileSystem.CopyFile(liveDb, safetyDb, True)
                End If
                If My.Computer.FileSystem.FileExists(liveEventDb) Then
                    My.Computer.FileSystem.CopyFile(liveEventDb, safetyEventDb, True)
                End If
            End If

            'close watchdog
            Call SendMSG(10, 10)
            ' Kills each running process whose ProcName matches watchdogpro before the live files
            ' are overwritten.
            For Each proc In Process.GetProcesses
                If ProcName(proc) Like "watchdogpro" Then
                    proc.Kill()
                End If
            Next

            backupdb = BackupList.SelectedItems(0).SubItems(0).Text
            tmppath = DBNewPath & "\Backup"
            dbpath = DBNewPath
            tmpdb = tmppath & "\" & backupdb
            ' stime held the safety stamp above and now takes the selected backup's stamp from its
            ' name.
            stime = Mid(backupdb, 6, 14)
            tmplogdb = tmppath & "\Event" & stime & ".mdb"
            dbtmpdb = dbpath & "\AHERA.mdb"
            dbtmpdblog = dbpath & "\EVENT.mdb"

            ' These lines overwrite the live AHERA.mdb and Event.mdb. A backup without its Event
            ' copy (cmdBackup copies only the databases that exist) leaves the live Event.mdb as it is.
            My.Computer.FileSystem.CopyFile(tmpdb, dbtmpdb, True)
            If My.Computer.FileSystem.FileExists(tmplogdb) Then
                My.Computer.FileSystem.CopyFile(tmplogdb, dbtmpdblog, True)
            End If

            ' Waits eleven Timer2 ticks before checking for the watchdog. WatchDogPro.exe is
            ' started from the application's folder only if FindProc finds no watchdogpro process.
            MySleep(10)
            If FindProc("watchdogpro") = False Then
                System.Diagnostics.Process.Start(System.Windows.Forms.Application.StartupPath & "\WatchDogPro.exe")
            End If

            ' Sets the shared DatabaseAct value to Restore only after the files have been copied
            ' over the live ones.
            DatabaseAct = "Restore"

            MsgBox(GL("bk_message9", "Database backup file is restored."))
        Else
            MsgBox(GL("bk_message10", "Please click on the database file you want to restore, then click the [restore] button."))
        End If

        ' Reloads the list so that a safety backup made above appears in it.
        LoadBackupList()
        cmdRestore.Enabled = True

    End Sub

End Class
