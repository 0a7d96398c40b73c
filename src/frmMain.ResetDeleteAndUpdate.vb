Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub mnuCharacterResetUniqueID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCharacterResetUniqueID.Click
        If Exists(TQChar.File) = False Then Exit Sub

        Dim hWnd As Long = FindWindow("Titan Quest", "Titan Quest")

        If Not (hWnd = 0) Then MsgBox("Titan Quest is currently running, please make sure you do not edit a character that's currently in the game, this will have untested results!", MsgBoxStyle.Exclamation, "Game Running!")

        Dim bResult As Boolean = (MsgBox("This will reset your character's unique ID to nothing in order to assign it a new one.  If you do not know what this is used for, then you probably shouldn't continue.  For this feature to work you MUST be able to use the 'Patch Game' feature or Vaultsmith's TQ Vault Monitor utility, if neither of these work for you then do NOT continue!  The only current fix would be to email it to the author of this program.  This feature can be used for making copies of characters or fixing characters that have the same ID (such as characters imported to custom, then after being renamed are copied back to main).  Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Continue?") = MsgBoxResult.No)
        If bResult = True Then Exit Sub

        Dim nFile As Integer

        Try
            'Create a backup
            TQChar.BackupCharacter("resetidbak")
            Dim btWrite As Byte = 0

            nFile = FreeFile()
            FileOpen(nFile, TQChar.File, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)

            For i As Long = TQChar.locUniqueID To TQChar.locUniqueID + 15
                FilePut(nFile, btWrite, i)
            Next

            For i As Long = TQChar.locStreamData To TQChar.locStreamData + 19
                FilePut(nFile, btWrite, i)
            Next

        Catch ex As Exception
            Call ErrorEvent(ex, "Error occurred while resetting unique ID.", "(Reset Unique ID Error)", Nothing)
        End Try

        FileClose(nFile)
    End Sub

    Private Sub mnuCharacterDeleteCharacter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCharacterDeleteCharacter.Click
        If lstCharList.Items.Count = 0 Then Exit Sub

        Try
            If Exists(lstCharFiles.Items(lstCharList.SelectedIndex)) = False Then
                MsgBox("File no longer exists!", MsgBoxStyle.Exclamation, "Character Not Found!")
            Else
                Dim bResult As Boolean = (MsgBox("Are you sure you want to permanently delete this character?  If you do, the list of characters will refresh after deletion." & vbNewLine & Strings.Left(lstCharFiles.Items(lstCharList.SelectedIndex), Len(lstCharFiles.Items(lstCharList.SelectedIndex)) - Len("\player.chr")), MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Delete Character?") = MsgBoxResult.Yes)

                If bResult = True Then FileIO.FileSystem.DeleteDirectory(Strings.Left(lstCharFiles.Items(lstCharList.SelectedIndex), Len(lstCharFiles.Items(lstCharList.SelectedIndex)) - Len("\player.chr")), FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If
        Catch ex As Exception
            Call ErrorEvent(ex, "Error occurred while attempting to delete character.", "(Delete Character Error)", Nothing)
        End Try
    End Sub

    Private Sub mnuCharacterDeleteORIGBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCharacterDeleteORIGBackup.Click
        If Exists(Strings.Left(TQChar.File, Len(TQChar.File) - 3) & "ORIG") = False Then
            MsgBox("Your character has not been edited yet and does not have an original backup, you are not ready for this feature yet.", MsgBoxStyle.OkOnly, "No ORIG Backup Found")
            Exit Sub
        End If

        Dim bResult As Boolean = (MsgBox("WARNING: This will delete the files used to restore your character to its original state (just before the first time it was edited).  This should only be used if you wish to delete these backups and let the program create new ones for you.  Are you absolutely sure you want to delete these files?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Delete ORIG Backups") = MsgBoxResult.No)
        If bResult = True Then Exit Sub

        bResult = (MsgBox("WARNING: Just checking to see if you know what you are doing, are you sure?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Delete ORIG Backups") = MsgBoxResult.No)
        If bResult = True Then Exit Sub

        Try
            If Exists(Strings.Left(TQChar.File, Len(TQChar.File) - 3) & "ORIG") = True Then Kill(Strings.Left(TQChar.File, Len(TQChar.File) - 3) & "ORIG")
            If Exists(Replace(TQChar.File, "player.chr", "") & "Levels_World_World01.map-ORIG") = True Then FileIO.FileSystem.DeleteDirectory(Replace(TQChar.File, "player.chr", "") & "Levels_World_World01.map-ORIG", FileIO.DeleteDirectoryOption.DeleteAllContents)
            If Exists(Replace(TQChar.File, "player.chr", "") & "Backup-ORIG") = True Then FileIO.FileSystem.DeleteDirectory(Replace(TQChar.File, "player.chr", "") & "Backup-ORIG", FileIO.DeleteDirectoryOption.DeleteAllContents)

            MsgBox("ORIG backup deletion was completed successfully, a new backup will be created the next time you edit this character (" & TQChar.Name & ").", MsgBoxStyle.Information, "Success!")
        Catch ex As Exception
            Call ErrorEvent(ex, "Error occurred while attempting to delete ORIG file backup.", "(Delete ORIG Backup Error)", Nothing)
        End Try
    End Sub

#Region "Update Menu"
    Private Sub GetDownloadCaptions()
        Dim strList As String
        Dim uriList As New Uri("http://www.defiler-downloads.example/apps/tqdefiler/netdownloadcaptions.txt")

        Dim aryCaption
        Dim aryCaptions

        Try
            strList = GetData(uriList)
            aryCaptions = Split(strList, vbCrLf)

            For x As Integer = 0 To UBound(aryCaptions)
                aryCaption = Split(aryCaptions(x), "=")

                Select Case LCase(aryCaption(0))
                    Case "[autoupdate]"
                        mnuDownloadUpdateNow.Text = aryCaption(1)
                        Exit Select
                    Case "[defiler]"
                        mnuDownloadLite.Text = aryCaption(1)
                        Exit Select
                    Case "[defilerfull]"
                        mnuDownloadFull.Text = aryCaption(1)
                        Exit Select
                    Case "[bugfixfp]"
                        mnuDownloadCBFP.Text = aryCaption(1)
                        Exit Select
                    Case "[tqvaultfull]"
                        mnuDownloadBmansTQVault.Text = aryCaption(1)
                        Exit Select
                    Case "[tqvaultsc]"
                        mnuDownloadBmansTQVaultS.Text = aryCaption(1)
                        Exit Select
                    Case "[tqmercury]"
                        mnuDownloadRavensTQMercury.Text = aryCaption(1)
                        Exit Select
                    Case "[itallskins]"
                        mnuDownloadAllSkinsIT.Text = aryCaption(1)
                        Exit Select
                    Case "[tqallskins]"
                        mnuDownloadAllSkinsTQ.Text = aryCaption(1)
                        Exit Select
                    Case "[itemus]"
                        mnuDownloadItemusModule.Text = aryCaption(1)
                        Exit Select
                End Select
            Next

        Catch ex As Exception

        End Try

    End Sub

    Private Sub GetNews()
        Try
            Dim strNews, strLatestVersion, strLatestDate As String

            Dim uriNews As New Uri("http://www.defiler-downloads.example/apps/tqdefiler/netlatestnews.txt")
            Dim uriLatestVersion As New Uri("http://www.defiler-downloads.example/apps/tqdefiler/netlatestversion.txt")
            Dim uriLatestDate As New Uri("http://www.defiler-downloads.example/apps/tqdefiler/netlatestdate.txt")

            strNews = GetData(uriNews)
            strLatestVersion = GetData(uriLatestVersion)
            strLatestDate = GetData(uriLatestDate)

            'while this is hardly good to leave just a HOTFIX it will solve the problems
            If Strings.Right(strLatestVersion, 2) = ".0" Then strLatestVersion = strLatestVersion & " "

            If strNews = "" Then
                rtfLatestNews.Text = "Error Occurred While Trying to Download Latest Version/News" & vbNewLine & vbNewLine & "The request may have timed out as well, click 'Refresh News' to try again."
                rtfLatestNews.SelectAll()
                rtfLatestNews.SelectionColor = Color.IndianRed
            Else
                rtfLatestNews.Text = "Latest Version: " & Replace(strLatestVersion, ".0 ", "") & vbNewLine & "Latest Upload: " & strLatestDate

                rtfLatestNews.SelectAll()
                rtfLatestNews.SelectionColor = Color.BlueViolet

                rtfLatestNews.Tag = rtfLatestNews.TextLength

                rtfLatestNews.Text = rtfLatestNews.Text & vbNewLine & vbNewLine & Replace(strNews, "$", vbNewLine)

                rtfLatestNews.SelectionStart = rtfLatestNews.Tag
                rtfLatestNews.SelectionLength = rtfLatestNews.TextLength - rtfLatestNews.Tag

                rtfLatestNews.SelectionColor = Color.Black

                rtfLatestNews.WordWrap = False

                For x As Integer = 2 To rtfLatestNews.Lines.Length - 1
                    If rtfLatestNews.Lines.GetValue(x).ToString = Nothing And x < rtfLatestNews.Lines.Length - 1 Then

                        x = x + 1

                        rtfLatestNews.SelectionStart = rtfLatestNews.GetFirstCharIndexFromLine(x)
                        rtfLatestNews.SelectionLength = Len(rtfLatestNews.Lines.GetValue(x).ToString) + 1
                        rtfLatestNews.SelectionColor = Color.CornflowerBlue

                        If InStr(rtfLatestNews.Lines.GetValue(x).ToString, "@") <> 0 Then

                            rtfLatestNews.SelectionStart = InStr(rtfLatestNews.Lines.GetValue(x).ToString, "@") + rtfLatestNews.GetFirstCharIndexFromLine(x) - 1
                            rtfLatestNews.SelectionLength = 1
                            rtfLatestNews.SelectionColor = Color.BlueViolet
                        End If

                        x = x + 1

                    End If
                Next

                rtfLatestNews.WordWrap = True

                strLatestVersion = Trim(strLatestVersion)

                If New Version(strLatestVersion) > My.Application.Info.Version Then
                    btnUpdateNow.Visible = True

                    If frmSettings.chkDisableOutdated.Checked = False Then

                        DisplayIcon("New Version Available!", "TQ Defiler.NET", ToolTipIcon.Info, 2000)

                        Dim bResult As Boolean = (MsgBox("Your version was found to be outdated...would you like to run auto-update now?  (This will close the Defiler.NET in order to proceed.)", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "New Version Available!") = MsgBoxResult.No)

                        If bResult = True Then
                            MsgBox("Use the 'Download'-->'Run Auto-Update' menu above to download the latest version at a later date if you wish.", MsgBoxStyle.Information, "Auto-Update Menu")
                        Else
                            mnuDownloadUpdateNow.PerformClick()
                        End If
                    Else
                        mnuDownloadUpdateNow.PerformClick()
                    End If
                Else
                    btnUpdateNow.Visible = False
                End If
            End If
        Catch ex As Exception
            Call ErrorEvent(ex, "Error occurred while downloading/parsing news.", "(Get News Error)", Nothing)
        End Try
    End Sub

    Private Sub cmdGetNews_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetNews.Click
        GetNews()
    End Sub

    Private Sub btnUpdateNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateNow.Click
        mnuDownloadUpdateNow.PerformClick()
    End Sub

    ''' <summary>
    ''' Opens the full version's download and closes the program, as the outdated prompt says.
    ''' </summary>
    Private Sub mnuDownloadUpdateNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDownloadUpdateNow.Click
        OpenWeb("http://www.tqtools.example/apps/tqdefiler/downloads/TQDefilerNET.zip")
        Me.Close()
    End Sub
#End Region

End Class
