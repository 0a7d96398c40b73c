Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts files whose lower-cased name ends in "chr", including a name such as "xchr" with no
    ''' dot. If GetFiles or anything else throws, the error is reported and the function returns the
    ''' Long default of 0, though lstBackupFiles2 may already hold some entries.
    ''' </summary>
    Private Function GetNumberBackups(ByVal strPath As String) As Long
        Try
            Dim fileMap As System.Collections.ObjectModel.ReadOnlyCollection(Of String)

            fileMap = FileIO.FileSystem.GetFiles(strPath)

            Dim iSearch As Long = 0
            Dim i As Long

            ' lstBackupFiles2 is Sorted, so its files come in name order, the order Windows lists a
            ' folder in (Mono lists it unsorted); the callers delete from its front.
            lstBackupFiles2.Items.Clear()

            For i = 0 To (fileMap.Count - 1)

                If Microsoft.VisualBasic.Right(LCase(fileMap.Item(CInt(i)).ToString), 3) = "chr" Then
                    lstBackupFiles2.Items.Add(fileMap.Item(CInt(i)).ToString)
                    iSearch += 1
                End If
                ' Lets the form handle pending messages, so the window keeps responding during
                ' long listings.
                Application.DoEvents()

            Next
            GetNumberBackups = iSearch
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while getting the number of backups." & vbCrLf & vbCrLf & "Path: " & strPath, "(Get Number Backups Error)", Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Builds the backup folder from the selected character's path and creates it if missing. For
    ''' "...\User\_Hero\player.chr", the grandparent "User" becomes "Custom" and the parent "_Hero"
    ''' becomes "Hero", giving "&lt;root&gt;\Defiler Backups\Custom\Hero". The root is TQCharPath
    ''' for "[TQ]" entries and ITCharPath for "[IT]" entries.
    ''' </summary>
    Private Sub ScanBackups()
        ' With no character selected, the lists keep whatever they showed before.
        If lstABCharacters.SelectedIndex = -1 Then Exit Sub
        Dim strCharFile As String
        Dim fileMap As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        Dim parts As Object

        Try
            strCharFile = CStr(lstABCharacterFiles.Items.Item(lstABCharacters.SelectedIndex))
            parts = Split(strCharFile, "\")
            If InStr(lstABCharacters.Text, "[TQ]") > 0 Then
                If Not Exists(frmMain.TQChar.TQCharPath & "\Defiler Backups\" & Replace(parts(UBound(parts) - 2), "User", "Custom") & "\" & Replace(parts(UBound(parts) - 1), "_", "")) Then
                    MkDir(frmMain.TQChar.TQCharPath & "\Defiler Backups\" & Replace(parts(UBound(parts) - 2), "User", "Custom") & "\" & Replace(parts(UBound(parts) - 1), "_", ""))
                End If
                fileMap = FileIO.FileSystem.GetFiles(frmMain.TQChar.TQCharPath & "\Defiler Backups\" & Replace(parts(UBound(parts) - 2), "User", "Custom") & "\" & Replace(parts(UBound(parts) - 1), "_", ""))
            ElseIf InStr(lstABCharacters.Text, "[IT]") > 0 Then
                If Not Exists(frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(parts(UBound(parts) - 2), "User", "Custom") & "\" & Replace(parts(UBound(parts) - 1), "_", "")) Then
                    MkDir(frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(parts(UBound(parts) - 2), "User", "Custom") & "\" & Replace(parts(UBound(parts) - 1), "_", ""))
                End If
                fileMap = FileIO.FileSystem.GetFiles(frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(parts(UBound(parts) - 2), "User", "Custom") & "\" & Replace(parts(UBound(parts) - 1), "_", ""))
            Else
                MsgBox("Unknown error has occurred!  This error cannot be handled by the error report tool.", MsgBoxStyle.Exclamation, "BelsaRia's TQ Defiler.NET (Character Backup Enumeration Error)")
                Exit Sub
            End If
        Catch ex As Exception
            ErrorEvent(ex, "Unknown error has occurred!", "(Character Backup Enumeration Error)", Nothing)
            Exit Sub
        Finally
            lstBackups.Items.Clear()
            lstBackupFiles.Items.Clear()
        End Try

        Try
            Dim i As Int16
            Dim iSearch As Int16 = 0

            ' Only full paths containing "player" (case-sensitive) are taken. The shown name drops
            ' "player " and ".chr", leaving the text that cmdRestore later reads as a
            ' dot-separated date plus a four-digit time. The name is cut at the last "\" (Mono lists
            ' the files with "/").
            If fileMap.Count > 0 Then
                For i = 0 To (fileMap.Count - 1)
                    parts = Split(Replace(fileMap.Item(i).ToString, "/", "\"), "\")
                    If InStr(fileMap.Item(i).ToString, "player") > 0 Then
                        lstBackups.Items.Add(Replace(Replace(parts(UBound(parts)), "player ", ""), ".chr", ""))
                        lstBackupFiles.Items.Add(fileMap.Item(i).ToString)
                        iSearch += 1
                    End If
                    Application.DoEvents()
                Next
            End If

            ' Trims from the front of the lists, i.e. the first files by name (both lists are
            ' Sorted, the order Windows lists a folder in; Mono lists it unsorted). With 7 backups
            ' and a limit of 5, the loop runs twice, deleting the first two files and their list
            ' rows. Both lists lose index 0 together so they stay paired.
            If iSearch > CDbl(cboNumberBackups.Text) Then
                For i = 1 To iSearch - CShort(cboNumberBackups.Text)
                    If Exists(CStr(lstBackupFiles.Items.Item(0))) Then Kill(CStr(lstBackupFiles.Items.Item(0)))
                    lstBackupFiles.Items.RemoveAt(0)
                    lstBackups.Items.RemoveAt(0)
                Next
            End If
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while enumerating character backups.", "(Character Backup Enumeration Error)", Nothing)
        End Try

    End Sub
    Private Sub cboABMinutes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboABMinutes.SelectedIndexChanged
        ' Only while auto backup is on: the timer tag is reset from ArmyTime and the countdown
        ' label shows the full new interval.
        If chkAutoBackup.Checked = True Then
            tmrAB.Tag = ArmyTime("")
            lblCountDownAll.Text = cboABMinutes.Text & " min"
        End If
    End Sub

    Private Sub chkExplicitMode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExplicitMode.CheckedChanged
        If chkExplicitMode.Checked = True Then
            tmrExplicit.Enabled = True
            cboExplicitCharacter.Enabled = True
            cboExplicitMinutes.Enabled = True
            lblExplicitMinutes.Enabled = True
            ' If no interval has been chosen, the third preset is picked.
            If cboExplicitMinutes.Text = "" Then cboExplicitMinutes.SelectedIndex = 2

            'Populates the character list now...
            For I As Integer = 0 To (frmMain.lstCharList.Items.Count - 1)
                cboExplicitCharacter.Items.Add(frmMain.lstCharList.Items.Item(I))
                lstExplicitDirs.Items.Add(Replace(CStr(frmMain.lstCharFiles.Items.Item(I)), "\player.chr", ""))
            Next

            If cboExplicitCharacter.Items.Count > 0 Then
                cboExplicitCharacter.SelectedIndex = 0
            Else
                MsgBox("There are no characters to use this mode with!", MsgBoxStyle.Exclamation, "Oops!")
                ' Unchecking raises this handler again, which runs the Else branch. When control
                ' returns here, tmrExplicit is already off, so the code below sets the label to "0
                ' min".
                chkExplicitMode.Checked = False
                tmrExplicit.Enabled = False
                cboExplicitCharacter.Enabled = False
            End If
        Else
            tmrExplicit.Enabled = False
            cboExplicitCharacter.Enabled = False
            cboExplicitMinutes.Enabled = False
            lblExplicitMinutes.Enabled = False
            cboExplicitCharacter.Items.Clear()
            ' The folders go with the names, so the next switch-on lists both afresh, index for index.
            lstExplicitDirs.Items.Clear()
        End If

        If tmrExplicit.Enabled = True Then
            lblCountDownExplicit.Text = cboExplicitMinutes.Text & " min"
            ' The tag starts as the chosen minutes text; the label shows the same value as the
            ' countdown start.
            tmrExplicit.Tag = cboExplicitMinutes.Text
        Else
            lblCountDownExplicit.Text = "0 min"
        End If
    End Sub

    Private Sub lblExplicitHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblExplicitHelp.Click
        MsgBox("The backups created by 'Explicit Mode' are saved under the following folder: My Documents\My Games\Titan Quest[ - Immortal Throne]\SaveData\Defiler Backups\Explicit\[Type]\[Character Name]" & vbCrLf & vbCrLf & _
               "Note that you'll have up to two folders under that with a date and time in the name, use the files under the later one if possible.", MsgBoxStyle.Information, "Explicit Mode Help")
    End Sub

    ''' <summary>
    ''' Restores the selected backup over the live character. Each live file is first moved to a
    ''' .restorebak copy, deleting any older copy, and then the matching backup file is copied in.
    ''' The flags record which steps ran for the final report.
    ''' </summary>
    Private Sub cmdRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRestore.Click
        Dim backedUpCharacter As Boolean = False
        Dim backedUpCaravan As Boolean = False
        Dim restoredCharacter As Boolean = False
        Dim restoredCaravan As Boolean = False

        Try
            ' Removes "\Defiler Backups" and "\player.chr" from the stored character path to reach
            ' the folder holding the live files. If no character is selected, the index -1 throws
            ' here, before any file is touched; with no backup selected nothing is asked or moved.
            Dim path As String = Replace(Replace(CStr(lstABCharacterFiles.Items(lstABCharacters.SelectedIndex)), "\Defiler Backups", ""), "\player.chr", "")
            If lstBackups.SelectedIndex = -1 Then Exit Sub

            ' The confirmation reads the backup name as a time in its last four characters and a
            ' date in its first ten, with dots shown as slashes.
            If MsgBox("Are you sure you want to restore character " & lstABCharacters.Text & " with the backup created @ " & NormalTime(Microsoft.VisualBasic.Right(lstBackups.Text, 4)) & " on " & Replace(Microsoft.VisualBasic.Left(lstBackups.Text, 10), ".", "/") & "?" & vbCrLf & vbCrLf & _
                      "NOTE: A backup file will be created if the character has a player.chr file currently in its directory.", MsgBoxStyle.Exclamation Or vbYesNo Or vbQuestion, "Are You Sure?") = vbNo Then Exit Sub

            If Exists(path & "\player.chr") Then
                backedUpCharacter = True
                If Exists(path & "\player.restorebak") Then FileIO.FileSystem.DeleteFile(path & "\player.restorebak")
                FileCopy(path & "\player.chr", path & "\player.restorebak")
                FileIO.FileSystem.DeleteFile(path & "\player.chr")
            End If


            ' If the backup file is gone, restoredCharacter stays False and the folder has no
            ' player.chr.
            If Exists(CStr(lstBackupFiles.Items(lstBackups.SelectedIndex))) Then
                FileCopy(CStr(lstBackupFiles.Items(lstBackups.SelectedIndex)), path & "\player.chr")
                restoredCharacter = True
            End If

            If Exists(path & "\winsys.dxb") Then
                backedUpCaravan = True
                If Exists(path & "\winsysdxb.restorebak") Then FileIO.FileSystem.DeleteFile(path & "\winsysdxb.restorebak")
                FileCopy(path & "\winsys.dxb", path & "\winsysdxb.restorebak")
                FileIO.FileSystem.DeleteFile(path & "\winsys.dxb")
            End If

            ' The caravan backup path comes from the character backup path by swapping "player"
            ' for "winsys" and "chr" for "dxb" in its file name alone, so "...\player X.chr" becomes
            ' "...\winsys X.dxb" whatever the folders above it are called.
            If Exists(IO.Path.GetDirectoryName(CStr(lstBackupFiles.Items(lstBackups.SelectedIndex))) & "\" & Replace(Replace(IO.Path.GetFileName(CStr(lstBackupFiles.Items(lstBackups.SelectedIndex))), "player", "winsys"), "chr", "dxb")) Then
                FileCopy(IO.Path.GetDirectoryName(CStr(lstBackupFiles.Items(lstBackups.SelectedIndex))) & "\" & Replace(Replace(IO.Path.GetFileName(CStr(lstBackupFiles.Items(lstBackups.SelectedIndex))), "player", "winsys"), "chr", "dxb"), path & "\winsys.dxb")
                restoredCaravan = True
            End If

            ' The dxg caravan file gets the same move-then-copy steps. backedUpCaravan is True if
            ' either the dxb or the dxg file existed.
            If Exists(path & "\winsys.dxg") Then
                backedUpCaravan = True
                If Exists(path & "\winsysdxg.restorebak") Then FileIO.FileSystem.DeleteFile(path & "\winsysdxg.restorebak")
                FileCopy(path & "\winsys.dxg", path & "\winsysdxg.restorebak")
                FileIO.FileSystem.DeleteFile(path & "\winsys.dxg")
            End If

            If Exists(IO.Path.GetDirectoryName(CStr(lstBackupFiles.Items(lstBackups.SelectedIndex))) & "\" & Replace(Replace(IO.Path.GetFileName(CStr(lstBackupFiles.Items(lstBackups.SelectedIndex))), "player", "winsys"), "chr", "dxg")) Then
                FileCopy(IO.Path.GetDirectoryName(CStr(lstBackupFiles.Items(lstBackups.SelectedIndex))) & "\" & Replace(Replace(IO.Path.GetFileName(CStr(lstBackupFiles.Items(lstBackups.SelectedIndex))), "player", "winsys"), "chr", "dxg"), path & "\winsys.dxg")
                restoredCaravan = True
            End If

            ' Shown whenever no exception occurred, even if all four flags are False.
            MsgBox("Restoration completed with no errors!  The original character file was renamed to player.restorebak if you ever need it, this is deleted and replaced by a new copy each time you restore the character.  The same goes for the caravan files (if they exist).   The following status report was gathered:" & vbCrLf & vbCrLf & _
                   "Original Character Backed Up=" & CStr(backedUpCharacter) & vbCrLf & _
                   "Original Caravan Backed Up=" & CStr(backedUpCaravan) & vbCrLf & _
                   "Character Restored=" & CStr(restoredCharacter) & vbCrLf & _
                    "Caravan Restored=" & CStr(restoredCaravan), MsgBoxStyle.Information, "Complete!")
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while attempting to restore backup.", "(Restore Character Error)", Nothing)
        End Try
    End Sub
End Class
