' Packs chosen application data files into a zip archive, and extracts chosen files from such an
' archive so they can be restored. Saving copies each ticked file from ApplicationData into a
' staging folder, zips that folder to the chosen path, then deletes the staging folder. Choosing a
' restore archive scans its entries and enables and ticks only the checkboxes whose file name
' appears in it. The restore button then extracts the ticked entries into RestoreFolder, records
' the archive path in RestoreFile and restarts the application.
Imports System.IO.Compression
Namespace 헢
Public Class SaveRestoreForm

    Private Sub btnCopyBrowse_Click(sender As Object, e As EventArgs) Handles btnCopyBrowse.Click
        Dim Browser As New SaveFileDialog
        With Browser
            .Title = "Specify file name and location"
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            .Filter = "Zip File|*.zip"
            .RestoreDirectory = True
            ' The path replaces the textbox only on OK, so cancelling keeps the previous name,
            ' including the default set on load.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtSaveFile.Text = .FileName
            End If
        End With
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If txtSaveFile.Text.Trim.Length = 0 Then
            MsgBox("Specify File Name", vbExclamation)
            Exit Sub
        End If
        ' A bare name such as "backup.zip" gives an empty directory name, which fails
        ' Directory.Exists, so the user must give a full path into an existing folder.
        If Not IO.Directory.Exists(IO.Path.GetDirectoryName(txtSaveFile.Text)) Then
            MsgBox("Invalid Location", vbExclamation)
            Exit Sub
        End If
        Try
            Cursor = Windows.Forms.Cursors.WaitCursor
            ' Removes a staging folder left by an earlier failed run, so the archive holds only
            ' files copied in this run.
            If IO.Directory.Exists(ApplicationData & BackupFolder) Then
                IO.Directory.Delete(ApplicationData & BackupFolder, True)
            End If
            ' CreateFromDirectory throws if the target file already exists, so an existing archive
            ' with the same name is replaced by deleting it first.
            If IO.File.Exists(txtSaveFile.Text) Then
                IO.File.Delete(txtSaveFile.Text)
            End If
            ' The staging folder is freshly created, so the File.Copy calls below never meet an
            ' existing target. A missing source file throws and is handled by the catch.
            IO.Directory.CreateDirectory(ApplicationData & BackupFolder)
            If chkCopyDB.Checked Then
                IO.File.Copy(ApplicationData & DBFileName, ApplicationData & BackupFolder & "\" & DBFileName)
            End If
            If chkCopyDevices.Checked Then
                IO.File.Copy(ApplicationData & DeviceFileName, ApplicationData & BackupFolder & "\" & DeviceFileName)
            End If
            If chkCopySettings.Checked Then
                IO.File.Copy(ApplicationData & ProgramSettings, ApplicationData & BackupFolder & "\" & ProgramSettings)
            End If
            If chkCopyLogs.Checked Then
                IO.File.Copy(ApplicationData & "Logs.txt", ApplicationData & BackupFolder & "\" & "Logs.txt")
            End If
            ' If no box is ticked, the staging folder is empty and the archive is written with no
            ' entries.
            ZipFile.CreateFromDirectory(ApplicationData & BackupFolder, txtSaveFile.Text)
            IO.Directory.Delete(ApplicationData & BackupFolder, True)
            MsgBox("Operation completed successfully", vbInformation)
            Cursor = Windows.Forms.Cursors.Default
        Catch ex As Exception
            Cursor = Windows.Forms.Cursors.Default
            MsgBox("Error: " & ex.Message, vbCritical)
            ' Cleans up staging after a failure so the next save starts empty.
            If IO.Directory.Exists(ApplicationData & BackupFolder) Then
                IO.Directory.Delete(ApplicationData & BackupFolder, True)
            End If
        End Try
    End Sub

    Private Sub btnRestoreBrowse_Click(sender As Object, e As EventArgs) Handles btnRestoreBrowse.Click
        Dim Browser As New OpenFileDialog
        With Browser
            .Title = "Browse Restore File"
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            .Filter = "Zip File|*.zip"
            .RestoreDirectory = True
            Try
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Resets all four boxes before scanning, so they reflect only the newly chosen
                    ' archive and not a previous one.
                    chkRestoreDB.Checked = False
                    chkRestoreDevices.Checked = False
                    chkRestoreSettings.Checked = False
                    chkRestoreLogs.Checked = False
                    chkRestoreDB.Enabled = False
                    chkRestoreDevices.Enabled = False
                    chkRestoreSettings.Enabled = False
                    chkRestoreLogs.Enabled = False

                    txtRestoreFile.Text = .FileName
                    Using archive As ZipArchive = ZipFile.OpenRead(txtRestoreFile.Text)
                        For Each entry As ZipArchiveEntry In archive.Entries
                            ' Matching uses Contains on the full entry path, so an entry inside a
                            ' subfolder, or any name that includes this text, also counts.
                            If entry.FullName.Contains(DBFileName) Then
                                chkRestoreDB.Enabled = True
                                chkRestoreDB.Checked = True
                            End If
                            If entry.FullName.Contains(DeviceFileName) Then
                                chkRestoreDevices.Enabled = True
                                chkRestoreDevices.Checked = True
                            End If
                            If entry.FullName.Contains(ProgramSettings) Then
                                chkRestoreSettings.Enabled = True
                                chkRestoreSettings.Checked = True
                            End If
                            If entry.FullName.Contains("Logs.txt") Then
                                chkRestoreLogs.Enabled = True
                                chkRestoreLogs.Checked = True
                            End If
                        Next
                    End Using
                End If
            Catch ex As Exception
                ' An unreadable or non-zip file lands here, leaving every restore box unticked and
                ' disabled after the reset above.
                MsgBox("Error selecting file", vbCritical)
            End Try

        End With
    End Sub

    Private Sub btnRestore_Click(sender As Object, e As EventArgs) Handles btnRestore.Click
        ' An empty textbox also fails this check.
        If Not IO.File.Exists(txtRestoreFile.Text) Then
            MsgBox("Invalid File Name", vbCritical)
            Exit Sub
        End If
        Try
            If Not IO.Directory.Exists(ApplicationData & RestoreFolder) Then
                IO.Directory.CreateDirectory(ApplicationData & RestoreFolder)
            End If
            Using archive As ZipArchive = ZipFile.OpenRead(txtRestoreFile.Text)
                For Each entry As ZipArchiveEntry In archive.Entries
                    If chkRestoreDB.Checked And entry.FullName.Contains(DBFileName) Then
                        ' Each ticked match is written under a fixed name in RestoreFolder
                        ' whatever its path inside the archive. If several entries match, the last
                        ' one overwrites the earlier ones.
                        entry.ExtractToFile(ApplicationData & RestoreFolder & "\" & DBFileName, True)
                    End If
                    If chkRestoreDevices.Checked And entry.FullName.Contains(DeviceFileName) Then
                        entry.ExtractToFile(ApplicationData & RestoreFolder & "\" & DeviceFileName, True)
                    End If
                    If chkRestoreSettings.Checked And entry.FullName.Contains(ProgramSettings) Then
                        entry.ExtractToFile(ApplicationData & RestoreFolder & "\" & ProgramSettings, True)
                    End If
                    If chkRestoreLogs.Checked And entry.FullName.Contains("Logs.txt") Then
                        entry.ExtractToFile(ApplicationData & RestoreFolder & "\" & "Logs.txt", True)
                    End If
                Next
                ' Stores the chosen archive path with a "Restore,File: " prefix before the
                ' application restarts.
                RestoreFile = "Restore,File: " & txtRestoreFile.Text
                MsgBox("Restore Operation Completed Successfully", vbInformation)
                ' Extraction only fills RestoreFolder. The restart begins a new instance of the
                ' application and ends this one.
                Application.Restart()
            End Using
        Catch ex As Exception
            MsgBox("Error restoring zip file: " & ex.Message, vbCritical)
        End Try
    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The default name uses a two-digit day, the abbreviated month and a four-digit year. The
        ' month abbreviation follows the current culture.
        txtSaveFile.Text = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\PriteTo_" & Date.Now.ToString("ddMMMyyyy") & ".zip"
    End Sub

    Private Sub KeyPush(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form without saving or restoring.
        If e.KeyCode = Keys.Escape Then Close()
    End Sub
End Class
End Namespace
