Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

#Region "Auto-Backup Code"
#Region "Auto-Backup Timer Code"
    ''' <summary>
    ''' Runs on every timer tick. Once the chosen number of minutes has passed since the stamp in
    ''' tmrAB.Tag, it copies each listed character's save files into backup folders and trims old
    ''' copies. Otherwise it only updates the countdown label.
    ''' </summary>
    Private Sub tmrAB_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAB.Tick
        ' Both combo boxes must hold numbers before CInt reads them below, so an empty box falls
        ' back to its first entry.
        If cboABMinutes.Text = "" Then cboABMinutes.SelectedIndex = 0
        If cboNumberBackups.Text = "" Then cboNumberBackups.SelectedIndex = 0
        lstBackups.Items.Clear()
        ' Restore needs a picked backup, and the list it was picked from is gone.
        cmdRestore.Enabled = False
        Try
            ' The minutes since the HHmm stamp in tmrAB.Tag are compared with the chosen minutes:
            ' both times are turned into minutes of the day, and a stamp later than now is from the
            ' day before (10:55 to 11:00 is 5 minutes, 23:58 to 00:03 too). tmrAB.Tag must already
            ' hold a value CInt can convert, or the exception goes to the Catch block.
            Dim intNow As Integer = CInt(ArmyTime(""))
            Dim intElapsed As Integer = ((intNow \ 100) * 60 + intNow Mod 100 - (CInt(tmrAB.Tag) \ 100) * 60 - CInt(tmrAB.Tag) Mod 100 + 1440) Mod 1440
            If intElapsed >= CInt(cboABMinutes.Text) Then
                ' The stamp is reset before any copying, so the countdown restarts and every
                ' backup file made in this pass carries the same stamp in its name.
                tmrAB.Tag = ArmyTime("")
                ' AutoBackup stays hidden while files are copied and is shown again afterwards,
                ' even when an error occurs.
                AutoBackup.Hide()
                Me.Text = "(Auto-Backup) Creating Backups..."
                ' The backup root and its Main and Custom subfolders are created under the
                ' base-game save path before any character folder is made inside them.
                If Not Exists(frmMain.TQChar.TQCharPath & "\Defiler Backups") Then MkDir(frmMain.TQChar.TQCharPath & "\Defiler Backups")
                If Not Exists(frmMain.TQChar.TQCharPath & "\Defiler Backups\Main") Then MkDir(frmMain.TQChar.TQCharPath & "\Defiler Backups\Main")
                If Not Exists(frmMain.TQChar.TQCharPath & "\Defiler Backups\Custom") Then MkDir(frmMain.TQChar.TQCharPath & "\Defiler Backups\Custom")
                For x As Integer = 0 To frmMain.lstCharFiles.Items.Count - 1
                    ' The path is split on backslashes. The second-to-last segment is the
                    ' character folder and the one before it is the save group. For example,
                    ' "...\User\_Hero\Player.chr" becomes the backup folder "Custom\Hero", because
                    ' "User" turns into "Custom" and underscores are dropped.
                    Dim fSplit = Split(frmMain.lstCharFiles.Items(x), "\")
                    ' InStr returns 0 when the path lacks "Immortal Throne", so this loop handles
                    ' only base-game characters; the second loop takes the rest.
                    If InStr(1, frmMain.lstCharFiles.Items(x), "Immortal Throne") = 0 Then
                        If Not Exists(frmMain.TQChar.TQCharPath & "\Defiler Backups\" & Replace(fSplit(UBound(fSplit) - 2), "User", "Custom") & "\" & Replace(fSplit(UBound(fSplit) - 1), "_", "")) Then
                            MkDir(frmMain.TQChar.TQCharPath & "\Defiler Backups\" & Replace(fSplit(UBound(fSplit) - 2), "User", "Custom") & "\" & Replace(fSplit(UBound(fSplit) - 1), "_", ""))
                        End If
                        ' Backup names follow "player MM.dd.yyyy.<stamp>.chr". A file with the
                        ' same name from the same date and stamp is deleted before the new copy is
                        ' made.
                        If Exists(frmMain.TQChar.TQCharPath & "\Defiler Backups\" & Replace(fSplit(UBound(fSplit) - 2), "User", "Custom") & "\" & Replace(fSplit(UBound(fSplit) - 1), "_", "") & "\player " & Replace(Format(Now.Date, "MM.dd.yyyy"), "/", ".") & "." & tmrAB.Tag & ".chr") Then
                            FileIO.FileSystem.DeleteFile(frmMain.TQChar.TQCharPath & "\Defiler Backups\" & Replace(fSplit(UBound(fSplit) - 2), "User", "Custom") & "\" & Replace(fSplit(UBound(fSplit) - 1), "_", "") & "\player " & Replace(Format(Now.Date, "MM.dd.yyyy"), "/", ".") & "." & tmrAB.Tag & ".chr")
                        End If
                        FileCopy(frmMain.lstCharFiles.Items(x), frmMain.TQChar.TQCharPath & "\Defiler Backups\" & Replace(fSplit(UBound(fSplit) - 2), "User", "Custom") & "\" & Replace(fSplit(UBound(fSplit) - 1), "_", "") & "\player " & Replace(Format(Now.Date, "MM.dd.yyyy"), "/", ".") & "." & tmrAB.Tag & ".chr")
                        ' When the folder holds more backups than the chosen count, the excess is
                        ' removed. For example, 7 backups with a limit of 5 runs the loop twice.
                        If GetNumberBackups(frmMain.TQChar.TQCharPath & "\Defiler Backups\" & Replace(fSplit(UBound(fSplit) - 2), "User", "Custom") & "\" & Replace(fSplit(UBound(fSplit) - 1), "_", "")) > cboNumberBackups.Text Then
                            For dFiles As Long = 1 To (GetNumberBackups(frmMain.TQChar.TQCharPath & "\Defiler Backups\" & Replace(fSplit(UBound(fSplit) - 2), "User", "Custom") & "\" & Replace(fSplit(UBound(fSplit) - 1), "_", "")) - CInt(cboNumberBackups.Text))
                                ' Each pass deletes the file named by the first entry of
                                ' lstBackupFiles2 and drops that entry, so that list's order
                                ' decides which backups are removed.
                                If Exists(lstBackupFiles2.Items(0)) Then Kill(lstBackupFiles2.Items(0))
                                lstBackupFiles2.Items.RemoveAt(0)
                            Next
                        End If
                    End If
                Next
                ' The expansion section repeats the same folder setup under ITCharPath.
                If Not Exists(frmMain.TQChar.ITCharPath & "\Defiler Backups") Then MkDir(frmMain.TQChar.ITCharPath & "\Defiler Backups")
                If Not Exists(frmMain.TQChar.ITCharPath & "\Defiler Backups\Main") Then MkDir(frmMain.TQChar.ITCharPath & "\Defiler Backups\Main")
                If Not Exists(frmMain.TQChar.ITCharPath & "\Defiler Backups\Custom") Then MkDir(frmMain.TQChar.ITCharPath & "\Defiler Backups\Custom")
                For x As Integer = 0 To frmMain.lstCharFiles.Items.Count - 1
                    Dim fSplit = Split(frmMain.lstCharFiles.Items(x), "\")
                    ' Only paths that contain "Immortal Throne" are handled here, the opposite
                    ' test to the first loop.
                    If Not InStr(1, frmMain.lstCharFiles.Items(x), "Immortal Throne") = 0 Then
                        If Not Exists(frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(fSplit(UBound(fSplit) - 2), "User", "Custom") & "\" & Replace(fSplit(UBound(fSplit) - 1), "_", "")) Then
                            MkDir(frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(fSplit(UBound(fSplit) - 2), "User", "Custom") & "\" & Replace(fSplit(UBound(fSplit) - 1), "_", ""))
                        End If
                        If Exists(frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(fSplit(UBound(fSplit) - 2), "User", "Custom") & "\" & Replace(fSplit(UBound(fSplit) - 1), "_", "") & "\player " & Replace(Format(Now.Date, "MM.dd.yyyy"), "/", ".") & "." & tmrAB.Tag & ".chr") Then
                            FileIO.FileSystem.DeleteFile(frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(fSplit(UBound(fSplit) - 2), "User", "Custom") & "\" & Replace(fSplit(UBound(fSplit) - 1), "_", "") & "\player " & Replace(Format(Now.Date, "MM.dd.yyyy"), "/", ".") & "." & tmrAB.Tag & ".chr")
                        End If
                        ' Winsys backups with this date and stamp are also cleared, so that the
                        ' .dxb and .dxg copies below start fresh.
                        If Exists(frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(fSplit(UBound(fSplit) - 2), "User", "Custom") & "\" & Replace(fSplit(UBound(fSplit) - 1), "_", "") & "\winsys " & Replace(Format(Now.Date, "MM.dd.yyyy"), "/", ".") & "." & tmrAB.Tag & ".dxb") Then
                            FileIO.FileSystem.DeleteFile(frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(fSplit(UBound(fSplit) - 2), "User", "Custom") & "\" & Replace(fSplit(UBound(fSplit) - 1), "_", "") & "\winsys " & Replace(Format(Now.Date, "MM.dd.yyyy"), "/", ".") & "." & tmrAB.Tag & ".dxb")
                        End If
                        If Exists(frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(fSplit(UBound(fSplit) - 2), "User", "Custom") & "\" & Replace(fSplit(UBound(fSplit) - 1), "_", "") & "\winsys " & Replace(Format(Now.Date, "MM.dd.yyyy"), "/", ".") & "." & tmrAB.Tag & ".dxg") Then
                            FileIO.FileSystem.DeleteFile(frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(fSplit(UBound(fSplit) - 2), "User", "Custom") & "\" & Replace(fSplit(UBound(fSplit) - 1), "_", "") & "\winsys " & Replace(Format(Now.Date, "MM.dd.yyyy"), "/", ".") & "." & tmrAB.Tag & ".dxg")
                        End If
                        FileCopy(frmMain.lstCharFiles.Items(x), frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(fSplit(UBound(fSplit) - 2), "User", "Custom") & "\" & Replace(fSplit(UBound(fSplit) - 1), "_", "") & "\player " & Replace(Format(Now.Date, "MM.dd.yyyy"), "/", ".") & "." & tmrAB.Tag & ".chr")
                        ' The companion file's path comes from swapping "player.chr", in any letter
                        ' case, for the winsys name in the character path. It is copied only if that
                        ' file exists, so a character without one still gets its .chr backup.
                        If Exists(Replace(frmMain.lstCharFiles.Items(x), "player.chr", "winsys.dxb", , , CompareMethod.Text)) Then
                            FileCopy(Replace(frmMain.lstCharFiles.Items(x), "player.chr", "winsys.dxb", , , CompareMethod.Text), frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(fSplit(UBound(fSplit) - 2), "User", "Custom") & "\" & Replace(fSplit(UBound(fSplit) - 1), "_", "") & "\winsys " & Replace(Format(Now.Date, "MM.dd.yyyy"), "/", ".") & "." & tmrAB.Tag & ".dxb")
                        End If
                        If Exists(Replace(frmMain.lstCharFiles.Items(x), "player.chr", "winsys.dxg", , , CompareMethod.Text)) Then
                            FileCopy(Replace(frmMain.lstCharFiles.Items(x), "player.chr", "winsys.dxg", , , CompareMethod.Text), frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(fSplit(UBound(fSplit) - 2), "User", "Custom") & "\" & Replace(fSplit(UBound(fSplit) - 1), "_", "") & "\winsys " & Replace(Format(Now.Date, "MM.dd.yyyy"), "/", ".") & "." & tmrAB.Tag & ".dxg")
                        End If
                        ' Pruning works the same way as for the base game, but counts backups in
                        ' the expansion folder.
                        If GetNumberBackups(frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(fSplit(UBound(fSplit) - 2), "User", "Custom") & "\" & Replace(fSplit(UBound(fSplit) - 1), "_", "")) > cboNumberBackups.Text Then
                            For dFiles As Long = 1 To (GetNumberBackups(frmMain.TQChar.ITCharPath & "\Defiler Backups\" & Replace(fSplit(UBound(fSplit) - 2), "User", "Custom") & "\" & Replace(fSplit(UBound(fSplit) - 1), "_", "")) - CInt(cboNumberBackups.Text))
                                If Exists(lstBackupFiles2.Items(0)) Then Kill(lstBackupFiles2.Items(0))
                                lstBackupFiles2.Items.RemoveAt(0)
                            Next
                        End If
                    End If
                Next
                ' Right after a backup the label shows the full interval.
                lblCountDownAll.Text = cboABMinutes.Text & " min"
            Else
                ' The label shows the minutes left. For example, with an interval of 15 and 10
                ' minutes elapsed since the stamp, it reads "5 min".
                lblCountDownAll.Text = (CInt(cboABMinutes.Text) - intElapsed) & " min"
            End If
            AutoBackup.Show()
            Me.Text = "BelsaRia's TQ Defiler.NET Settings"
        Catch ex As Exception
            ' Any failure in conversion, folder creation, copying or deletion ends this tick's
            ' work here, and the next tick tries again.
            ErrorEvent(ex, "Error occurred while attempting to create a backup.", "(Auto-Backup Error)", Nothing)
        Finally
            ' Finally restores the window title and shows AutoBackup again on both the success
            ' path and the error path.
            AutoBackup.Show()
            Me.Text = "BelsaRia's TQ Defiler.NET Settings"
        End Try
    End Sub
#End Region
#End Region
End Class
