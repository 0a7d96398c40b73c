Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Character Tab"
    ''' <summary>
    ''' Accepts only integers from 0 to 16,777,215, then writes the value at locModifierPoints. The
    ''' current label text is the default answer, so pressing OK without editing hits the "same
    ''' value" exit.
    ''' </summary>
    Private Sub cmdChangeStatPoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeStatPoints.Click
        'Verify that a character has been selected(loaded) or some items will not exist
        If Not Exists(TQChar.File) Then Exit Sub

        'Check for running process
        CheckIsRunning()

        'Prompt
        Dim strInputRes As String = InputBox("Please enter the # of available stat points you wish to have below " & _
                                            "up to a maximum of 16,777,215 (you gain 2 points per level, each point equates to " & _
                                            "4 points to a stat except health/energy which are 25 per point):" & vbNewLine & vbNewLine & _
                                            "NOTE: If one does not exist already, a backup file will be created for " & _
                                            "you (player.bak).  This will delete the character's 'Backup' folder however!", _
                                            "Stat Points", lblStatPoints.Text)
        ' InputBox returns an empty string both on Cancel and on empty input, so both are treated
        ' as a cancel.
        If strInputRes = "" Then Exit Sub

        'Verify Input
        If Not IsNumeric(strInputRes) Then
            MsgBox("Input must be a valid number!")
            Exit Sub
        End If

        'Don't change if same
        If CDbl(strInputRes) = lblStatPoints.Text Then Exit Sub

        'Check maximum
        If (CDbl(strInputRes) > 16777215) Then
            MsgBox("# of points cannot be greater than 16,777,215!", MsgBoxStyle.OkOnly, "Maximum")
            Exit Sub
        End If

        'Check minimum
        If (CDbl(strInputRes) < 0) Then
            MsgBox("# of points cannot be less than 0!", MsgBoxStyle.OkOnly, "Minimum")
            Exit Sub
        End If

        'Make change
        Try
            'Backup and Change
            TQChar.SetValue(TQChar.locModifierPoints, CInt(strInputRes), "statpointsbak")
            TQChar.ModifierPoints = CInt(strInputRes)
            ' Shown with group separators, so 1234567 displays as "1,234,567" under the current
            ' culture.
            lblStatPoints.Text = Format(CInt(strInputRes), "#,##0")
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while attempting to change stat points.", "(Stat Points Error)")
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the stat point handler but writes locSkillPoints. cmdChangeSkillLevel_Click and
    ''' cmdDeleteSkill_Click also read TQChar.SkillPoints to work out new totals, so this handler
    ''' must keep that property current.
    ''' </summary>
    Private Sub cmdChangeSkillPoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeSkillPoints.Click
        'Verify that a character has been selected(loaded) or some items will not exist
        If Not Exists(TQChar.File) Then Exit Sub

        'Check for running process
        CheckIsRunning()

        'Prompt
        Dim strInputRes As String = InputBox("Please enter the # of available skill points you wish to have below " & _
                                            "up to a maximum of 16,777,215 (you gain 3 points per level, remember you need to have " & _
                                            "open masteries to use these skill points and may need to change the masteries allowed to " & _
                                            "the right of this):" & vbNewLine & vbNewLine & _
                                            "NOTE: If one does not exist already, a backup file will be created for " & _
                                            "you (player.bak).  This will delete the character's 'Backup' folder however!", _
                                            "Skill Points", lblSkillPoints.Text)
        If strInputRes = "" Then Exit Sub

        'Verify Input
        If Not IsNumeric(strInputRes) Then
            MsgBox("Input must be a valid number!")
            Exit Sub
        End If

        'Don't change if same
        If CDbl(strInputRes) = lblSkillPoints.Text Then Exit Sub

        'Check maximum
        If (CDbl(strInputRes) > 16777215) Then
            MsgBox("# of points cannot be greater than 16,777,215!", MsgBoxStyle.OkOnly, "Maximum")
            Exit Sub
        End If

        'Check minimum
        If (CDbl(strInputRes) < 0) Then
            MsgBox("# of points cannot be less than 0!", MsgBoxStyle.OkOnly, "Minimum")
            Exit Sub
        End If

        'Make Change
        Try
            'Backup and Change
            TQChar.SetValue(TQChar.locSkillPoints, CInt(strInputRes), "skillpointsbak")
            TQChar.SkillPoints = CInt(strInputRes)
            lblSkillPoints.Text = Format(CInt(strInputRes), "#,##0")
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while attempting to change skill points.", "(Skill Points Error)")
        End Try
    End Sub

    ''' <summary>
    ''' Reclamation points go through CShort, so accepted input is limited to the Short range of
    ''' -32768 to 32767. There is no separate maximum or minimum prompt as the other point handlers
    ''' have.
    ''' </summary>
    Private Sub cmdChangeReclamationPoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeReclamationPoints.Click
        'Verify that a character has been selected(loaded) or some items will not exist
        If Not Exists(TQChar.File) Then Exit Sub

        'Check for running process
        CheckIsRunning()

        'Prompt
        Dim strInputRes As String = InputBox("Please enter the # of skill points reclaimed you wish " & _
                                            "to have below (the fewer you have the cheaper it is to rebuy " & _
                                            "skill points):" & vbNewLine & vbNewLine & _
                                            "NOTE: If one does not exist already, a backup file will be created for " & _
                                            "you (player.bak).  This will delete the character's 'Backup' folder however!", _
                                            "Skill Reclamation Points", lblReclamationPoints.Text)
        If strInputRes = "" Then Exit Sub

        'Verify Input
        If Not IsNumeric(strInputRes) Then
            MsgBox("Input must be a valid number!")
            Exit Sub
        End If

        'Don't change if same
        If CDbl(strInputRes) = CShort(lblReclamationPoints.Text) Then Exit Sub

        'Make Change
        Try
            'Backup and Change
            TQChar.SetValue(TQChar.locReclamationPointsUsed, CShort(strInputRes), "skillreclaimpointsbak")
            TQChar.ReclamationPointsUsed = CShort(strInputRes)
            lblReclamationPoints.Text = CStr(CShort(strInputRes))
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while attempting to change skill reclamation points.", "(Skill Reclamation Points Error)")
        End Try
    End Sub

    Private Sub cmdChangeSkillLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeSkillLevel.Click
        Dim intIndexLoc, intAmountChange As Integer 'Index of skill in file, difference between new value and old value

        'Verify that a character has been selected(loaded) or some items will not exist
        If Not Exists(TQChar.File) Or lstSkills.SelectedIndex = -1 Then Exit Sub

        'Check for running process
        CheckIsRunning()

        'Prompt
        Dim strInputRes As String = InputBox("Please enter the level for this skill you wish to have below " & _
                                             "(minimum of 0 and a maximum of 40, you can have 5 higher than the max the game allows " & _
                                             "you for that particular skill):" & vbNewLine & vbNewLine & _
                                             "NOTE: If one does not exist already, a backup file will be created for " & _
                                             "you (player.skillchangebak).  This will delete the character's 'Backup' folder however!", _
                                             "Skill Level", lblSkillLevel.Text)
        If strInputRes = "" Then Exit Sub

        'Verify Input
        If Not IsNumeric(strInputRes) Then
            MsgBox("Input must be a valid number!")
            Exit Sub
        End If

        'Load index of skill in file
        intIndexLoc = CInt(lstSkillsIndex.Items(lstSkills.SelectedIndex))

        'Don't change if same
        If CDbl(strInputRes) = CShort(lblSkillLevel.Text) Then Exit Sub

        'Check maximum
        If CDbl(strInputRes) > 40 Then
            MsgBox("Skill level cannot be greater than 40!", MsgBoxStyle.OkOnly, "Maximum")
            Exit Sub
        End If

        'Check minimum
        If CDbl(strInputRes) < 0 Then
            MsgBox("Skill level cannot be less than 0!", MsgBoxStyle.OkOnly, "Minimum")
            Exit Sub
        End If

        'Backup
        TQChar.BackupCharacter("skillchangebak")

        Try
            'get difference
            intAmountChange = CShort(strInputRes) - TQChar.GetSkillValue(CShort(intIndexLoc))

            'check difference
            If intAmountChange > 0 Then 'Requesting change to higher skill
                If MsgBox("Would you like the difference in skill level (" & CStr(intAmountChange) & ") " & _
                                        "removed from your skill point total?  If this would drop it below 0, your total" & _
                                        " will be 0.", MsgBoxStyle.YesNo, "Remove From Skill Point Total?") = MsgBoxResult.Yes Then
                    ' intAmountChange is reused to hold the new point total. With 20 points and a
                    ' difference of 4 the total becomes 16; with 3 points and a difference of 4
                    ' the result would be -1, so the total is set to 0.
                    If (TQChar.SkillPoints - intAmountChange) < 0 Then
                        intAmountChange = 0
                    Else
                        intAmountChange = TQChar.SkillPoints - intAmountChange
                    End If
                    TQChar.SetValue(TQChar.locSkillPoints, intAmountChange)
                    TQChar.SkillPoints = intAmountChange
                    lblSkillPoints.Text = Format(intAmountChange, "#,##0")
                End If
            ElseIf intAmountChange < 0 Then 'Requesting change to lower skill
                If MsgBox("Would you like the difference in skill level (" & CStr(Math.Abs(intAmountChange)) & ") " & _
                                        "added to your skill point total?", MsgBoxStyle.YesNo, "Add To Skill Point Total?") = MsgBoxResult.Yes Then
                    'Make positive
                    intAmountChange = Math.Abs(intAmountChange)

                    'Add to total
                    intAmountChange += TQChar.SkillPoints
                    TQChar.SetValue(TQChar.locSkillPoints, intAmountChange)
                    TQChar.SkillPoints = intAmountChange
                    lblSkillPoints.Text = Format(intAmountChange, "#,##0")
                End If
            End If

            'Set skill on character
            TQChar.SetSkillValue(CShort(intIndexLoc), CShort(strInputRes))

            'Set level on character
            TQChar.SetValue(TQChar.GetSkillLocation(CShort(intIndexLoc)) + TQChar.GetSkillLength(CShort(intIndexLoc)) + 18, CShort(strInputRes))

            'Refresh skill level display
            lblSkillLevel.Text = CStr(CShort(strInputRes))

        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while attempting to change skill level.", "(Skill Level Error)")
        End Try
    End Sub
#End Region

#Region "Links"
    ''' <summary>
    ''' Opens a community page in the browser through OpenWeb.
    ''' </summary>
    Private Sub mnuLinksCommunityPatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLinksCommunityPatch.Click
        OpenWeb("http://www.titanquest.net/forums/fanpatch-projects/")
    End Sub
    Private Sub mnuIGNWebsite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuIGNWebsite.Click
        OpenWeb("http://www.ign.com/games/titan-quest")
    End Sub
    Private Sub mnuLinksGrimDawn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLinksGrimDawn.Click
        OpenWeb("http://www.grimdawn.com/")
    End Sub
    Private Sub lblMyWebsite_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblMyWebsite.LinkClicked
        OpenWeb("http://www.kestrelvane.example/")
    End Sub
    Private Sub lblMyForums_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblMyForums.LinkClicked
        OpenWeb("http://www.kestrelvane.example/forums/")
    End Sub
    Private Sub lblEmail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblEmail.LinkClicked
        OpenWeb("mailto:webmaster@kestrelvane.example")
    End Sub
    Private Sub picDonate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDonate.Click
        OpenWeb("http://www.kestrelvane.example/donate/")
    End Sub
    Private Sub picTwitter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picTwitter.Click
        OpenWeb("http://twitter.com/KestrelVane")
    End Sub
    Private Sub mnuLinksMyTQWebsite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLinksMyTQWebsite.Click
        OpenWeb("http://www.kestrelvane.example/")
    End Sub
    Private Sub mnuLinksMyWebsiteForums_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLinksMyWebsiteForums.Click
        OpenWeb("http://www.kestrelvane.example/forums/")
    End Sub
    Private Sub mnuLinksWordsFromTheSoul_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLinksWordsFromTheSoul.Click
        OpenWeb("http://www.kestrelvane.example/wordsfromthesoul/")
    End Sub
    Private Sub mnuLinksTitanQuestNet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLinksTitanQuestNet.Click
        OpenWeb("http://www.titanquest.net/")
    End Sub
    Private Sub mnuLinksTQITWiki_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLinksTQITWiki.Click
        OpenWeb("http://titanquest.wikia.com/")
    End Sub
    Private Sub mnuLinksRavensModsDownloads_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLinksRavensModsDownloads.Click
        OpenWeb("http://www.titanquest.net/forums/ravens-mods/")
    End Sub
#End Region

#Region "TEMP"
    ''' <summary>
    ''' Turns the byte array into a hex string with two uppercase digits per byte. It shows the
    ''' string in an InputBox, whose text box lets the result be selected and copied.
    ''' </summary>
    Private Sub cmdByteTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdByteTest.Click
        Dim bytTest(9) As Byte
        bytTest(0) = 255
        bytTest(1) = 255
        bytTest(2) = &H83
        bytTest(3) = &HC4
        bytTest(4) = &HC
        bytTest(5) = &H5E
        bytTest(6) = &H59
        bytTest(7) = &HC3
        bytTest(8) = &HCC
        bytTest(9) = &HCC
        Dim strTest As String = ""
        For i As Integer = 0 To UBound(bytTest)
            ' Hex omits leading zeros, so &HC gives "C". It is padded to "0C" so every byte takes
            ' exactly two characters.
            If Len(Hex(bytTest(i))) = 1 Then
                strTest &= "0" & Hex(bytTest(i))
            Else
                strTest &= Hex(bytTest(i))
            End If
        Next
        ' Used only as a copyable display; the returned text is ignored.
        InputBox("", , strTest)
    End Sub

    ''' <summary>
    ''' Shows the caravan checksum of the loaded character's caravan file (winsys.dxb).
    ''' </summary>
    Private Sub cmdCRCTest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCRCTest.Click
        MsgBox(CreateCaravanCheck(TQChar.GetCaravanFile1()), MsgBoxStyle.Information, "Caravan Checksum")
    End Sub
#End Region

#Region "Inventory"
    ''' <summary>
    ''' Builds the argument string for the inventory viewer: a space, a quoted character name with
    ''' optional suffixes, and possibly a /mod: switch. For a base-game, main-quest character named
    ''' Bob the arguments are ` "Bob"`. A base-game custom-map character with the setting checked
    ''' gets ` "Bob&lt;Custom Map&gt;" /mod:` followed by the settings text.
    ''' </summary>
    Private Sub mnuCharacterViewInventory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCharacterViewInventory.Click
        Dim strEndStr As String = ""
        Dim strGDir As String = ""

        Try
            'End string normal
            If TQChar.Name = "" Then
                strEndStr = ""
            Else
                ' Expansion characters get a suffix appended inside the quotes and use the
                ' expansion directory.
                If TQChar.IT Then
                    strEndStr = " " & Chr(34) & TQChar.Name & "<Immortal Throne>"
                    strGDir = strITGameDir
                Else
                    strEndStr = " " & Chr(34) & TQChar.Name & ""
                    strGDir = strGameDir
                End If
                'Prevent crash of quotes removed,
                'but invalid character name may
                'make TQVault error.
                If Not TQChar.MainQuest Then
                    strEndStr &= "<Custom Map>" & Chr(34)
                    If TQChar.IT Then
                        ' The /mod: switch is added only when the settings form's checkbox for the
                        ' matching game is checked. The map text is appended unquoted.
                        If frmSettings.chkITUseCustom.Checked Then
                            strEndStr &= " /mod:" & frmSettings.txtITCustomMap.Text
                        End If
                    Else
                        If frmSettings.chkTQUseCustom.Checked Then
                            strEndStr &= " /mod:" & frmSettings.txtTQCustomMap.Text
                        End If
                    End If
                Else
                    strEndStr &= Chr(34)
                End If
            End If

            'Game Directory
            If strGDir = "" Then
                If Exists(strITGameDir) Then
                    strGDir = strITGameDir
                Else
                    strGDir = strGameDir
                End If
            End If

            'Execute TQVault
            ShellExecute(0, "Open", CleanStr(strTQVaultDir & "\TQVault.exe"), strEndStr, strGDir, 0)
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while attempting to view character inventory.", "(View Inventory)")
        End Try
    End Sub
#End Region

#Region "Downloads"
    Private Sub mnuDownloadBmansTQVault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDownloadBmansTQVault.Click
        OpenWeb("http://www.tqtools.example/apps/tqdefiler/downloads/TQVault.zip")
    End Sub
    Private Sub mnuDownloadAllSkinsIT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDownloadAllSkinsIT.Click
        OpenWeb("http://www.tqtools.example/apps/tqdefiler/downloads/AllSkinsIT.zip")
    End Sub
    Private Sub mnuDownloadAllSkinsTQ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDownloadAllSkinsTQ.Click
        OpenWeb("http://www.tqtools.example/apps/tqdefiler/downloads/AllSkinsTQ.zip")
    End Sub
    Private Sub mnuDownloadBenjaminHaischArcExplorer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDownloadBenjaminHaischArcExplorer.Click
        OpenWeb("http://www.tqtools.example/apps/tqdefiler/downloads/ARCExplorer.zip")
    End Sub
    Private Sub mnuDownloadBmansTQVaultS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDownloadBmansTQVaultS.Click
        OpenWeb("http://www.tqtools.example/apps/tqdefiler/downloads/TQVaultSource.zip")
    End Sub
    Private Sub mnuDownloadCBFP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDownloadCBFP.Click
        OpenWeb("http://www.tqtools.example/apps/tqdefiler/downloads/CBFP.zip")
    End Sub
    Private Sub mnuDownloadDeighvydsITCameraMod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDownloadDeighvydsITCameraMod.Click
        OpenWeb("http://www.tqtools.example/apps/tqdefiler/downloads/ITCameraMod.zip")
    End Sub
    Private Sub mnuDownloadDeighvydsTQCameraMod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDownloadDeighvydsTQCameraMod.Click
        OpenWeb("http://www.tqtools.example/apps/tqdefiler/downloads/TQCameraMod.zip")
    End Sub
    Private Sub mnuDownloadItemusModule_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDownloadItemusModule.Click
        OpenWeb("http://www.tqtools.example/apps/tqdefiler/downloads/ItemusModule.zip")
    End Sub
    Private Sub mnuDownloadMaxMcGuiresTextureViewer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDownloadMaxMcGuiresTextureViewer.Click
        OpenWeb("http://www.tqtools.example/apps/tqdefiler/downloads/TextureViewer.zip")
    End Sub
    Private Sub mnuDownloadPreedsGetItAllModule_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDownloadPreedsGetItAllModule.Click
        OpenWeb("http://www.tqtools.example/apps/tqdefiler/downloads/GetItAllModule.zip")
    End Sub
    Private Sub mnuDownloadRavensTQMercury_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDownloadRavensTQMercury.Click
        OpenWeb("http://www.tqtools.example/apps/tqdefiler/downloads/TQMercury.zip")
    End Sub
    Private Sub mnuDownloadLite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDownloadLite.Click
        OpenWeb("http://www.tqtools.example/apps/tqdefiler/downloads/TQDefilerNETLite.zip")
    End Sub
    Private Sub mnuDownloadFull_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDownloadFull.Click
        OpenWeb("http://www.tqtools.example/apps/tqdefiler/downloads/TQDefilerNET.zip")
    End Sub
    Private Sub mnuDownloadOriginalGameFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDownloadOriginalGameFiles.Click
        OpenWeb("http://www.tqtools.example/apps/tqdefiler/downloads/OriginalGameFiles.zip")
    End Sub
    Private Sub mnuDownloadTQLoot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDownloadTQLoot.Click
        OpenWeb("http://www.tqtools.example/apps/tqdefiler/downloads/TQLootTables.zip")
    End Sub
    Private Sub mnuDownloadITLoot_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDownloadITLoot.Click
        OpenWeb("http://www.tqtools.example/apps/tqdefiler/downloads/ITLootTables.zip")
    End Sub

#Region "QOTD"
    ''' <summary>
    ''' Each tick drops the first character of the label, so "abc" becomes "bc". Once the label is
    ''' empty, it is refilled with 26 spaces (i from 0 to 25) followed by the Tag text, so the quote
    ''' scrolls in from the right. The timer is disabled while the label is edited and enabled again
    ''' afterwards.
    ''' </summary>
    Private Sub tmrQOTD_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrQOTD.Tick
        tmrQOTD.Enabled = False

        ' After a failed download, the "Quote Retrieval Failed" text scrolls away first. Then Tag
        ' is empty, so each refill is only 26 spaces.
        If lblQOTD.Text.Length > 0 Then
            lblQOTD.Text = Strings.Right(lblQOTD.Text, lblQOTD.Text.Length - 1)
        Else
            lblQOTD.Text = ""
            For i As Integer = 0 To 25
                lblQOTD.Text &= " "
            Next
            lblQOTD.Text &= tmrQOTD.Tag
        End If
        tmrQOTD.Enabled = True
    End Sub

    ''' <summary>
    ''' Fetches the quote text with GetData. An empty result counts as failure: Tag is cleared, the
    ''' label shows the failure in red and the link is hidden.
    ''' </summary>
    Private Sub GetQuote()
        Try
            Dim strQuote As String = GetData(New Uri("http://www.tqtools.example/apps/tqdefiler/netquote.txt"))
            If strQuote = "" Then
                tmrQOTD.Tag = ""
                lblQOTD.Text = "Quote Retrieval Failed"
                lblQOTD.ForeColor = Color.IndianRed
                lblQuoteLink.Visible = False
                Exit Sub
            End If
            ' Appends to whatever Tag already holds. When Tag is Nothing, CStr gives "", so a
            ' first call stores just the quote.
            tmrQOTD.Tag = CStr(tmrQOTD.Tag) & strQuote
            lblQOTD.ForeColor = Color.Black
            lblQuoteLink.Visible = True
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while downloading/parsing QOTD.", "(Get Quote Error)")
        End Try
    End Sub

    Private Sub lblQuoteLink_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblQuoteLink.LinkClicked
        ' Shows the whole quote at once instead of waiting for it to scroll past.
        MsgBox(tmrQOTD.Tag, MsgBoxStyle.Information, "Quote Of The Day")
    End Sub
#End Region

#End Region

#Region "Skills"
    ''' <summary>
    ''' Works in two modes chosen by the button caption: delete the selected skill or re-add it.
    ''' Both modes end by reloading the character from its file, so the lists and totals come from
    ''' the file again.
    ''' </summary>
    Private Sub cmdDeleteSkill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteSkill.Click
        Dim strFile As String 'Used to temporarily store file location before reload.

        'Verify that a character has been selected(loaded) or some items will not exist
        If Not Exists(TQChar.File) Then Exit Sub

        'Check for running process
        CheckIsRunning()

        'Program
        Try
            ' Any caption other than "Delete Skill" takes the re-add branch.
            If cmdDeleteSkill.Text = "Delete Skill" Then
                'Request Confirmation before deletion
                If MsgBox("Are you sure you want to delete skill " & lstSkills.Text & "?  You can reverse this as long as " & _
                            "you do not enter the game by simply clicking the 'Re-Add Skill' button.  This will reload " & _
                            "your character after the skill has been deleted, this change will not take effect until " & _
                            "you enter the game.", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, _
                            "Delete Skill?") = MsgBoxResult.No Then Exit Sub

                'Delete skill
                TQChar.SetValue(TQChar.GetSkillLocation(CShort(lstSkillsIndex.Items(lstSkills.SelectedIndex))) + _
                                Len(TQChar.GetSkillName(CShort(lstSkillsIndex.Items(lstSkills.SelectedIndex)))), "0", "skilldeletebak")

                'Request to add skill points
                If MsgBox("The selected skill has been deleted from your character.  " & _
                            "Would you like to add this skill's current level (" & _
                            CStr(TQChar.GetSkillValue(CShort(lstSkillsIndex.Items(lstSkills.SelectedIndex)))) & _
                            ") to your character's available skill points (" & CStr(TQChar.SkillPoints) & ")?", _
                            MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Add Skill Points?") = MsgBoxResult.Yes Then
                    ' Only the file is written here. TQChar.SkillPoints and the labels pick up the
                    ' new total through the reload at the end.
                    TQChar.SetValue(TQChar.locSkillPoints, TQChar.SkillPoints + TQChar.GetSkillValue(CShort(lstSkillsIndex.Items(lstSkills.SelectedIndex))))
                End If
            Else
                ' Backup for the re-add branch, taken before any write in either sub-path.
                TQChar.BackupCharacter("skilladdbak")

                'See if mastery skill
                If lstSkillsIndex.Items(lstSkills.SelectedIndex) = TQChar.MasteryOneSkillNum _
                    Or lstSkillsIndex.Items(lstSkills.SelectedIndex) = TQChar.MasteryTwoSkillNum Then
                    'Request re-adding of all associated skills
                    If MsgBox("The skill you are re-adding is a mastery skill, " & _
                              "do you wish to re-add all other skills that are associated with this mastery?", _
                              MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Re-Add Associated Skills?") = MsgBoxResult.Yes Then
                        ' The tree passed to RestoreMastery matches whichever mastery slot the
                        ' selected skill number equals.
                        If lstSkillsIndex.Items(lstSkills.SelectedIndex) = TQChar.MasteryOneSkillNum Then
                            RestoreMastery(TQChar.MasteryOneTree)
                        Else
                            RestoreMastery(TQChar.MasteryTwoTree)
                        End If
                    Else
                        GoTo just_add
                    End If
                Else
just_add:
                    'Re-Add skill
                    TQChar.SetValue(TQChar.GetSkillLocation(CShort(lstSkillsIndex.Items(lstSkills.SelectedIndex))) + _
                                    TQChar.GetSkillLength(CShort(lstSkillsIndex.Items(lstSkills.SelectedIndex))), ".")

                    'Request subtraction of skill points
                    If MsgBox("The selected skill has been re-added to your character.  " & _
                                "Would you like to subtract this skill's current level (" & _
                                CStr(TQChar.GetSkillValue(CShort(lstSkillsIndex.Items(lstSkills.SelectedIndex)))) & _
                                ") from your character's available skill points (" & CStr(TQChar.SkillPoints) & ")?  " & _
                                "(If this would lower the available points below zero, the available skill points " & _
                                "will be zero.)", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Subtract Skill Points?") = MsgBoxResult.Yes Then
                        ' Uses a strict greater-than, so 8 points with a level of 8 gives 0
                        ' through the else branch, the same as the clamp. For example, 5 points
                        ' with a level of 8 also gives 0.
                        If (TQChar.SkillPoints - TQChar.GetSkillValue(CShort(lstSkillsIndex.Items(lstSkills.SelectedIndex)))) > 0 Then
                            TQChar.SetValue(TQChar.locSkillPoints, TQChar.SkillPoints - TQChar.GetSkillValue(CShort(lstSkillsIndex.Items(lstSkills.SelectedIndex))))
                        Else
                            TQChar.SetValue(TQChar.locSkillPoints, 0)
                        End If
                    End If
                End If
            End If

            'Reload Character
            strFile = TQChar.File
            TQChar.Clear()
            TQChar.File = strFile
            TQChar.LoadChar(False)
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while attempting to delete/re-add skill.", "(Delete/Re-Add Skill Error)")
        End Try
    End Sub
#End Region

End Class
