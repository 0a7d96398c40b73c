Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies each save file listed on the main form into a per-character folder under a "Defiler
    ''' Backups" tree and names each copy with the current date and one shared time stamp. The steps
    ''' run in order: the auto-backup timer is stopped, the stamp is fixed, the folder trees are
    ''' created for both editions, each character is copied, and its folder is pruned to the chosen
    ''' limit. A path containing "Immortal Throne" is sent to the ITCharPath tree along with its
    ''' winsys companions, and every other path goes to the TQCharPath tree as the player file
    ''' alone. Folder errors are reported but do not stop the copy step, and a copy error ends the
    ''' loop.
    ''' </summary>
    Private Sub cmdCreateBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateBackup.Click
        'Create backup of everything
        Dim intITCount As Integer
        ' intTQCount and intITCount count Titan Quest and Immortal Throne characters for the closing
        ' message, and ib drives the pruning loops.
        Dim intTQCount As Integer
        Dim ib As Integer
        ' An empty choice falls back to the first list entry, so the later CInt and comparisons on
        ' these texts get a value.
        If cboABMinutes.Text = "" Then cboABMinutes.SelectedIndex = 0
        If cboNumberBackups.Text = "" Then cboNumberBackups.SelectedIndex = 0

        lstBackups.Items.Clear()
        ' Restore needs a picked backup, and the list it was picked from is gone.
        cmdRestore.Enabled = False
        ' The timer stays off for the whole run and is switched back on only after every character
        ' succeeds.
        tmrAB.Enabled = False

        ' The stamp is taken once, so every file from this run carries the same time part even if
        ' the run crosses a minute, and the delete-before-copy checks match what is about to be
        ' written.
        tmrAB.Tag = ArmyTime("")

        'Create directories ~ Only if they don't exist
        Try
            ' The Main and Custom subfolders must exist before the per-character folders are made
            ' inside them, because MkDir here creates one level per call.
            If Not Exists(frmMain.TQChar.TQCharPath & "\Defiler Backups") Then MkDir(frmMain.TQChar.TQCharPath & "\Defiler Backups")
            If Not Exists(frmMain.TQChar.TQCharPath & "\Defiler Backups\Main") Then MkDir(frmMain.TQChar.TQCharPath & "\Defiler Backups\Main")
            If Not Exists(frmMain.TQChar.TQCharPath & "\Defiler Backups\Custom") Then MkDir(frmMain.TQChar.TQCharPath & "\Defiler Backups\Custom")

            If Not Exists(frmMain.TQChar.ITCharPath & "\Defiler Backups") Then MkDir(frmMain.TQChar.ITCharPath & "\Defiler Backups")
            If Not Exists(frmMain.TQChar.ITCharPath & "\Defiler Backups\Main") Then MkDir(frmMain.TQChar.ITCharPath & "\Defiler Backups\Main")
            If Not Exists(frmMain.TQChar.ITCharPath & "\Defiler Backups\Custom") Then MkDir(frmMain.TQChar.ITCharPath & "\Defiler Backups\Custom")
        Catch ex As Exception
            ' The error is only reported, and the copy step below still runs and fails on its own
            ' if a folder is missing.
            ErrorEvent(ex, "Error occurred while creating backup folders.", "(Create Backup Error)", Nothing)
        End Try

        Try
            Dim i As Integer
            Dim strSplit

            For i = 0 To frmMain.lstCharFiles.Items.Count - 1
                ' The last three parts of the path pick the target folder. For
                ' "...\User\_Hero\Player.chr", the part two back from the end, "User", becomes
                ' "Custom", and the part one back, "_Hero", becomes "Hero", which gives "Defiler
                ' Backups\Custom\Hero". A "Main" parent is left unchanged.
                strSplit = Split(frmMain.lstCharFiles.Items(i), "\")
                ' InStr returns 0 when the text is absent, so any nonzero position marks an
                ' Immortal Throne save.
                If Not InStr(1, frmMain.lstCharFiles.Items(i), "Immortal Throne") = 0 Then
                    intITCount = intITCount + 1

                    ' The character folder is created on first backup, and later runs reuse it.
                    If Not Exists(frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(strSplit(UBound(strSplit) - 2), "User", "Custom") & "\" & Replace(strSplit(UBound(strSplit) - 1), "_", "")) Then
                        MkDir(frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(strSplit(UBound(strSplit) - 2), "User", "Custom") & "\" & Replace(strSplit(UBound(strSplit) - 1), "_", ""))
                    End If
                    'Remove a backup with the same date and time stamp
                    If Exists((frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(strSplit(UBound(strSplit) - 2), "User", "Custom") & "\" & Replace(strSplit(UBound(strSplit) - 1), "_", "") & "\player " & Replace(Format(Now.Date, "MM.dd.yyyy"), "/", ".") & "." & tmrAB.Tag & ".chr")) Then
                        ' Deleting first means a repeat run with the same date and stamp replaces
                        ' that backup instead of colliding with it.
                        FileIO.FileSystem.DeleteFile(frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(strSplit(UBound(strSplit) - 2), "User", "Custom") & "\" & Replace(strSplit(UBound(strSplit) - 1), "_", "") & "\player " & Replace(Format(Now.Date, "MM.dd.yyyy"), "/", ".") & "." & tmrAB.Tag & ".chr")
                    End If
                    If Exists(frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(strSplit(UBound(strSplit) - 2), "User", "Custom") & "\" & Replace(strSplit(UBound(strSplit) - 1), "_", "") & "\winsys " & Replace(Format(Now.Date, "MM.dd.yyyy"), "/", ".") & "." & tmrAB.Tag & ".dxb") Then
                        FileIO.FileSystem.DeleteFile(frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(strSplit(UBound(strSplit) - 2), "User", "Custom") & "\" & Replace(strSplit(UBound(strSplit) - 1), "_", "") & "\winsys " & Replace(Format(Now.Date, "MM.dd.yyyy"), "/", ".") & "." & tmrAB.Tag & ".dxb")
                    End If
                    If Exists(frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(strSplit(UBound(strSplit) - 2), "User", "Custom") & "\" & Replace(strSplit(UBound(strSplit) - 1), "_", "") & "\winsys " & Replace(Format(Now.Date, "MM.dd.yyyy"), "/", ".") & "." & tmrAB.Tag & ".dxg") Then
                        FileIO.FileSystem.DeleteFile(frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(strSplit(UBound(strSplit) - 2), "User", "Custom") & "\" & Replace(strSplit(UBound(strSplit) - 1), "_", "") & "\winsys " & Replace(Format(Now.Date, "MM.dd.yyyy"), "/", ".") & "." & tmrAB.Tag & ".dxg")
                    End If

                    ' The date part here comes from formatting Now.Date and turning any slashes
                    ' into dots, so it always has two-digit month and day separated by dots.
                    FileCopy(frmMain.lstCharFiles.Items(i), frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(strSplit(UBound(strSplit) - 2), "User", "Custom") & "\" & Replace(strSplit(UBound(strSplit) - 1), "_", "") & "\player " & Replace(Format(Now.Date, "MM.dd.yyyy"), "/", ".") & "." & tmrAB.Tag & ".chr")
                    ' The companion path is built by swapping "player.chr", in any letter case,
                    ' for "winsys.dxb" in the source path. A missing companion is skipped
                    ' without error.
                    If Exists(Replace(frmMain.lstCharFiles.Items(i), "player.chr", "winsys.dxb", , , CompareMethod.Text)) Then FileCopy(Replace(frmMain.lstCharFiles.Items(i), "player.chr", "winsys.dxb", , , CompareMethod.Text), frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(strSplit(UBound(strSplit) - 2), "User", "Custom") & "\" & Replace(strSplit(UBound(strSplit) - 1), "_", "") & "\winsys " & Replace(Format(Now.Date, "MM.dd.yyyy"), "/", ".") & "." & tmrAB.Tag & ".dxb")
                    If Exists(Replace(frmMain.lstCharFiles.Items(i), "player.chr", "winsys.dxg", , , CompareMethod.Text)) Then FileCopy(Replace(frmMain.lstCharFiles.Items(i), "player.chr", "winsys.dxg", , , CompareMethod.Text), frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(strSplit(UBound(strSplit) - 2), "User", "Custom") & "\" & Replace(strSplit(UBound(strSplit) - 1), "_", "") & "\winsys " & Replace(Format(Now.Date, "MM.dd.yyyy"), "/", ".") & "." & tmrAB.Tag & ".dxg")

                    'Limit number of backups to cboNumberBackups
                    If GetNumberBackups(frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(strSplit(UBound(strSplit) - 2), "User", "Custom") & "\" & Replace(strSplit(UBound(strSplit) - 1), "_", "")) > cboNumberBackups.Text Then
                        ' The For bound is evaluated once. For example, 7 backups with a limit of
                        ' 5 gives ib from 1 to 2, so two entries are removed.
                        For ib = 1 To (GetNumberBackups(frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(strSplit(UBound(strSplit) - 2), "User", "Custom") & "\" & Replace(strSplit(UBound(strSplit) - 1), "_", "")) - CInt(cboNumberBackups.Text))
                            ' Each pass takes the front entry of lstBackupFiles2, so the loop
                            ' depends on that list holding this folder's files with the ones to
                            ' discard first.
                            If Exists(lstBackupFiles2.Items(0)) Then Kill(lstBackupFiles2.Items(0))
                            ' The entry is removed even when its file is already gone, which keeps
                            ' the next candidate at index 0.
                            lstBackupFiles2.Items.RemoveAt(0)
                        Next ib
                    End If
                Else
                    intTQCount = intTQCount + 1

                    If Not Exists(frmMain.TQChar.TQCharPath & "\Defiler Backups\" & Replace(strSplit(UBound(strSplit) - 2), "User", "Custom") & "\" & Replace(strSplit(UBound(strSplit) - 1), "_", "")) Then
                        MkDir(frmMain.TQChar.TQCharPath & "\Defiler Backups\" & Replace(strSplit(UBound(strSplit) - 2), "User", "Custom") & "\" & Replace(strSplit(UBound(strSplit) - 1), "_", ""))
                    End If
                    ' This branch builds its date part from vbMonth, vbDay and vbYear rather than
                    ' Format, and only the player file is checked, deleted and copied.
                    If Exists(frmMain.TQChar.TQCharPath & "\Defiler Backups\" & Replace(strSplit(UBound(strSplit) - 2), "User", "Custom") & "\" & Replace(strSplit(UBound(strSplit) - 1), "_", "") & "\player " & vbMonth() & "." & vbDay() & "." & vbYear() & "." & tmrAB.Tag & ".chr") Then
                        FileIO.FileSystem.DeleteFile(frmMain.TQChar.TQCharPath & "\Defiler Backups\" & Replace(strSplit(UBound(strSplit) - 2), "User", "Custom") & "\" & Replace(strSplit(UBound(strSplit) - 1), "_", "") & "\player " & vbMonth() & "." & vbDay() & "." & vbYear() & "." & tmrAB.Tag & ".chr")
                    End If
                    FileCopy(frmMain.lstCharFiles.Items(i), frmMain.TQChar.TQCharPath & "\Defiler Backups\" & Replace(strSplit(UBound(strSplit) - 2), "User", "Custom") & "\" & Replace(strSplit(UBound(strSplit) - 1), "_", "") & "\player " & vbMonth() & "." & vbDay() & "." & vbYear() & "." & tmrAB.Tag & ".chr")

                    'Limit number of backups to cboNumberBackups
                    If GetNumberBackups(frmMain.TQChar.TQCharPath & "\Defiler Backups\" & Replace(strSplit(UBound(strSplit) - 2), "User", "Custom") & "\" & Replace(strSplit(UBound(strSplit) - 1), "_", "")) > cboNumberBackups.Text Then
                        ' Pruning works as in the Immortal Throne branch, with the count taken
                        ' from this edition's character folder.
                        For ib = 1 To (GetNumberBackups(frmMain.TQChar.TQCharPath & "\Defiler Backups\" & Replace(strSplit(UBound(strSplit) - 2), "User", "Custom") & "\" & Replace(strSplit(UBound(strSplit) - 1), "_", "")) - CInt(cboNumberBackups.Text))
                            If Exists(lstBackupFiles2.Items(0)) Then Kill(lstBackupFiles2.Items(0))
                            lstBackupFiles2.Items.RemoveAt(0)
                        Next ib
                    End If
                End If
            Next i
            'Success dialog
            MsgBox("Backup(s) created with no errors!  A total of " & intTQCount & " Titan Quest characters were backed up and " & intITCount & " Immortal Throne characters!", MsgBoxStyle.Information, "Success!")
            'Restart auto-backup timer
            If chkAutoBackup.Checked = True Then tmrAB.Enabled = True
        Catch ex As Exception
            ' Files copied before the failing character stay in place, and the timer remains
            ' disabled until it is enabled again elsewhere.
            ErrorEvent(ex, "Error occurred while creating backups.", "(Create Backup Error)", Nothing)
        End Try
    End Sub
End Class
