Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''Directories



    ''' <summary>
    ''' Each step below runs in order. An exception anywhere inside the Try goes to ErrorEvent and
    ''' skips every later step, so the timers would stay off.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Display the version in lblVersion
        lblVersion.Text = "[v" & My.Application.Info.Version.Major & "." & _
            My.Application.Info.Version.Minor & "." & _
            My.Application.Info.Version.Build & " " & _
            lblVersion.Text

        'If it has a revision number (aka the last build used in VB 2010)
        If My.Application.Info.Version.Revision > 0 Then
            'Save the revision number to lblRevision
            lblRevision.Text = "Revision " & My.Application.Info.Version.Revision
        Else
            ' A revision of 0 leaves the label blank rather than showing "Revision 0".
            lblRevision.Text = ""
        End If

        ' An argument that starts with a dash has that first character removed before it is
        ' compared by name.
        For Each strCommand As String In My.Application.CommandLineArgs

            If strCommand.ToLower.StartsWith("-") Then
                Dim sCommand As String = strCommand.Remove(0, 1)
                If sCommand = "usedesktopdat" Then

                End If
            End If


        Next

        ' With no settings directory already set, settings live beside the executable.
        If strSettingsDir = "" Then
            strSettingsDir = Application.StartupPath
        End If

        Try
            'Show the settings form
            frmSettings.Show()

            ' The Character tab and the Equipped page stay hidden until a save loads;
            ' lstCharList_SelectedIndexChanged puts Character back at tab index 1.
            tabMain.TabPages.Remove(Character)
            tabInventory.TabPages.Remove(pagEquipped)
            mnuCharacterFixAllSkins.Visible = False
            ToolStripMenuItem5.Visible = False
            lblAllSkinsMod.Visible = False
            btnFixAllSkins.Visible = False
            btnResetAllSkins.Visible = False

            'Initialize the City Collection
            InitializeCityCollection()

            'Get the latest news
            If frmSettings.chkDisableNewsVersion.Checked = False Then
                ' Calls the news button handler directly, passing this form as the sender.
                cmdGetNews_Click(Me, e)
            Else
                ' Selecting all the text first makes the colour apply to the whole message.
                rtfLatestNews.Text = "Feature has been disabled, go to the 'Settings' tab to enable."
                rtfLatestNews.SelectAll()
                rtfLatestNews.SelectionColor = Color.IndianRed
            End If

            'Get quote of the day
            'tmrQOTD.Tag = Picks the quote to get
            'This if statement makes sure it doesn't pick a new quote while getting one already.
            If frmSettings.chkDisableQuote.Checked = False Then
                GetQuote()
                'tmrQOTD.tag = Quote to look for
                'This if statement makes sure it doesn't pick a new quote while getting one already.
                If Not tmrQOTD.Tag = "" Then
                    tmrQOTD.Enabled = True
                End If
            Else
                lblQOTD.Text = "[Disabled]"
                lblQOTD.ForeColor = System.Drawing.Color.Red
            End If

            'Get download captions
            GetDownloadCaptions()

            'Disable copy to main quest
            mnuCharacterCopyToMainQuest.Enabled = False

            'Enable fix me timer; its first tick fills the character list without the reload message
            blnHideRefreshMSG = True
            tmrFixMe.Enabled = True

            'Display the survey form
            If Now.Year = 2011 Then
                If Now.Month = 7 Or Now.Month = 8 Then
                    ' Disabling this form and pumping messages until the survey hides makes the
                    ' survey act modal, while the load handler itself waits in the loop.
                    Me.Enabled = False
                    frmSurvey.Show(Me)
                    While frmSurvey.Visible
                        Application.DoEvents()
                    End While
                    ' Focus comes back here once the survey is gone, so the main window is active
                    ' again.
                    Me.Enabled = True
                    Me.Focus()
                End If
            End If

        Catch ex As Exception
            ErrorEvent(ex, "Error occurred during program initialization.", "(Initialization Error)", Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Shared by the three difficulty options. The sender's Tag holds the difficulty number as
    ''' text, and an empty Tag means the option is not ready and nothing is loaded. Because e is
    ''' optional, the handler can also be called directly.
    ''' </summary>
    Public Sub optWPs_CheckedChanged(ByVal sender As Object, Optional ByVal e As System.EventArgs = Nothing) _
        Handles optWPsNormal.CheckedChanged, optWPsEpic.CheckedChanged, optWPsLegendary.CheckedChanged

        If sender.Tag = "" Then
            Exit Sub
        End If

        Try

            'Remember the state of the waypoints tab
            fraSelectDifficulty.Tag = CInt(sender.Tag)

            ' y is the 0-based waypoint number passed to GetWaypoint, while the Collection is
            ' 1-based, so waypoint 0 maps to item 1.
            Dim y As Short
            For y = 0 To colCity.Count - 1
                ' With Tag "1", each city box shows whether waypoint y is set for difficulty 1.
                If TQChar.GetWaypoint(CShort(sender.Tag), y) Then
                    colCity.Item(y + 1).Checked = True
                Else
                    colCity.Item(y + 1).Checked = False
                End If
            Next y

            ' The region check-all boxes are cleared because they no longer match the newly loaded
            ' waypoint states.
            chkCheckAllGreece.Checked = False
            chkCheckAllEgypt.Checked = False
            chkCheckAllOrient.Checked = False
            chkCheckAllHades.Checked = False

        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while attempting to load selected difficulty's waypoints.", "(Difficulty Tab Click Error)", Nothing)
        End Try

    End Sub

    Private Sub cboHighestDifficulty_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cboHighestDifficulty.SelectedIndexChanged

        ' Leaves early when the file is gone, when the selection already equals the stored
        ' difficulty, when the stored difficulty is -1 (the repair path handles that), or when no
        ' item is chosen. The equality test also stops the re-entry caused when this handler or
        ' the repair code sets SelectedIndex itself.
        If Exists(TQChar.File) = False Or cboHighestDifficulty.SelectedIndex = TQChar.Difficulty Or TQChar.Difficulty = -1 Or cboHighestDifficulty.Text = "" Then
            Exit Sub
        End If

        Dim fNum As Integer

        Try 'Check if running
            ' Runs first, so its check comes before both the backup and the write.
            CheckIsRunning()

            'Make sure they really wanna change it!
            If MsgBox("This will change the highest difficulty to " & cboHighestDifficulty.Items.Item(cboHighestDifficulty.SelectedIndex) & "!  Are you sure you want to do this?" _
                      & vbNewLine & vbNewLine & "NOTE: This will delete your character's 'Backup' folder if it exists!", vbExclamation + MsgBoxStyle.YesNo, "Change Highest Difficulty") = MsgBoxResult.No Then
                ' Puts the old choice back. That raises this event again, but the equality guard
                ' above returns at once.
                cboHighestDifficulty.SelectedIndex = TQChar.Difficulty
                Exit Sub
            End If

            'Since the file was loaded, back it up
            TQChar.BackupCharacter("difficultybak")

            'Get a new file number
            fNum = FreeFile()

            'Open for aquisition
            FileOpen(fNum, TQChar.File, OpenMode.Binary)

            'Put the new value into the file
            FilePut(fNum, cboHighestDifficulty.SelectedIndex, TQChar.locDifficulty)

            'Indicate that the difficulty has changed
            TQChar.Difficulty = cboHighestDifficulty.SelectedIndex

        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while changing highest difficulty.", "(Highest Difficulty Error)", Nothing)
        End Try

        ' Sits outside the Try so the file closes after either success or an error. The Exit Sub
        ' on "No" returns before any file is opened.
        FileClose(fNum) 'Close the file

    End Sub

    ''' <summary>
    ''' LoadChar checks one of the two options while loading, which changes nothing because the
    ''' choice then equals TQChar.Gender. Picking the other one rewrites the gender/class string and
    ''' the texture's Male/Female folder and file name.
    ''' </summary>
    Private Sub optGender_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles optMale.CheckedChanged, optFemale.CheckedChanged

        ' The option being unchecked raises this too; only the newly checked one acts.
        If Not sender.Checked Or Not Exists(TQChar.File) Then Exit Sub

        Dim intGender As Short = GenderEnum.Male
        If optFemale.Checked Then intGender = GenderEnum.Female
        If intGender = TQChar.Gender Then Exit Sub

        CheckIsRunning()

        Dim strTexture As String = Replace(TQChar.CharacterTexture, "Female", "Male")
        If intGender = GenderEnum.Female Then strTexture = Replace(strTexture, "Male", "Female")
        SaveGenderTexture(intGender, strTexture, "genderbak")

    End Sub

    ''' <summary>
    ''' The texture ends "..._&lt;colour&gt;.tex"; a colour other than TQChar.TunicColor replaces the
    ''' part LoadChar reads as the colour (after the first "_", before the last four characters).
    ''' </summary>
    Private Sub cboTunicColor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cboTunicColor.SelectedIndexChanged

        If Not Exists(TQChar.File) Or cboTunicColor.Text = TQChar.TunicColor Or cboTunicColor.Text = "" Then Exit Sub

        CheckIsRunning()

        SaveGenderTexture(TQChar.Gender, Strings.Left(TQChar.CharacterTexture, InStr(TQChar.CharacterTexture, "_")) & cboTunicColor.Text & Strings.Right(TQChar.CharacterTexture, 4), "tunicbak")

    End Sub

    ''' <summary>
    ''' Writes the gender/class string (a length, then "Warrior" or "Sorceress") when the gender
    ''' changes, and the texture string, through the temp file as the texture repair in
    ''' lstCharList_SelectedIndexChanged does, after a backup. Both strings change length, so every
    ''' later offset moves: the character is loaded again at once through tmrFixMe.Tag, before
    ''' another choice could write with the old offsets.
    ''' </summary>
    Private Sub SaveGenderTexture(ByVal intGender As Short, ByVal strTexture As String, ByVal strBackupTag As String)
        Dim fNum2, fNum3 As Integer
        Dim lngLoop As Long
        Dim lngFrom As Long = 1
        Dim bytOne As Byte

        Try
            TQChar.BackupCharacter(strBackupTag)
            TQChar.fMemoryStream.Close()

            fNum2 = FreeFile()
            fNum3 = FreeFile() + 1
            FileOpen(fNum2, TQChar.File, OpenMode.Binary)
            FileOpen(fNum3, TQChar.GetTempFile, OpenMode.Binary)

            If intGender <> TQChar.Gender Then
                For lngLoop = 1 To TQChar.locGender - 1
                    FileGet(fNum2, bytOne, lngLoop)
                    FilePut(fNum3, bytOne)
                Next lngLoop
                FilePut(fNum3, CInt(intGender))
                If intGender = GenderEnum.Female Then FilePut(fNum3, "Sorceress", , False) Else FilePut(fNum3, "Warrior", , False)
                lngFrom = TQChar.locGender + 4 + TQChar.Gender
            End If

            For lngLoop = lngFrom To TQChar.locCharacterTexture - 1
                FileGet(fNum2, bytOne, lngLoop)
                FilePut(fNum3, bytOne)
            Next lngLoop
            FilePut(fNum3, Len(strTexture))
            FilePut(fNum3, strTexture, , False)
            For lngLoop = TQChar.locCharacterTexture + 4 + Len(TQChar.CharacterTexture) To LOF(fNum2)
                FileGet(fNum2, bytOne, lngLoop)
                FilePut(fNum3, bytOne)
            Next lngLoop
            FileClose(fNum3)
            FileClose(fNum2)

            Kill(TQChar.File)
            FileCopy(TQChar.GetTempFile, TQChar.File)
            Kill(TQChar.GetTempFile)

            tmrFixMe.Tag = TQChar.File
            FixMe()
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while attempting to change gender/tunic color.", "(Gender/Tunic Color Error)", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the three rebirth options as optWPs_CheckedChanged is by the waypoint ones: the
    ''' Tag is the difficulty, kept in fraRebirths.Tag for cmdSetRF, and cboStartingLocation shows
    ''' that difficulty's starting location (its blank first item when the id is unknown).
    ''' </summary>
    Private Sub optRF_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles optRFNormal.CheckedChanged, optRFEpic.CheckedChanged, optRFLegendary.CheckedChanged

        If Not sender.Checked Then Exit Sub

        fraRebirths.Tag = CInt(sender.Tag)
        cboStartingLocation.SelectedIndex = cboStartingLocation.FindStringExact(TQChar.GetStartingLocationName(CShort(sender.Tag)))

    End Sub

    Private Sub cboRFShortcuts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cboRFShortcuts.SelectedIndexChanged

        ' The expansion's towns are listed only for expansion characters.
        Dim intIndex As Integer = cboStartingLocation.FindStringExact(cboRFShortcuts.Text)
        If intIndex >= 0 Then cboStartingLocation.SelectedIndex = intIndex

    End Sub

    ''' <summary>
    ''' Writes the chosen location's 16-byte id (GetRebirthID gives it as "b:b:...") over the
    ''' starting point of the difficulty picked on the rebirth options, after a backup. The item
    ''' index is the rebirth index, as InitializeRebirths adds them in order.
    ''' </summary>
    Private Sub cmdSetRF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetRF.Click

        ' Item 0 is the blank entry, which has no id.
        If Not Exists(TQChar.File) Or cboStartingLocation.SelectedIndex < 1 Then Exit Sub

        CheckIsRunning()

        Dim fNum As Integer
        Dim lngAddress As Long = TQChar.GetLocStartingPoints(fraRebirths.Tag)

        Try
            TQChar.BackupCharacter("rebirthbak")

            fNum = FreeFile()
            FileOpen(fNum, TQChar.File, OpenMode.Binary)
            For Each strByte As String In Split(TQChar.GetRebirthID(cboStartingLocation.SelectedIndex), ":")
                FilePut(fNum, CByte(strByte), lngAddress)
                lngAddress += 1
            Next
            FileClose(fNum)

            ' The starting points are read only by LoadChar.
            tmrFixMe.Tag = TQChar.File
            FixMe()
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while setting the starting location.", "(Rebirth Location Error)", Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the waypoints of the difficulty shown (fraSelectDifficulty.Tag) in the layout LoadChar
    ''' reads: a count at GetLocWaypoints, then 31-byte records (the length 11, "teleportUID", the
    ''' 16-byte id). A box whose Tag holds an id ("b:b:...", as LoadWaypoints reads it) adds its
    ''' record when checked and drops it when not; records no box maps to are kept as they are.
    ''' The file is rebuilt through the temp file and the character loaded again.
    ''' </summary>
    Private Sub cmdSaveWPData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveWPData.Click

        If Not Exists(TQChar.File) Or CStr(fraSelectDifficulty.Tag) = "" Then Exit Sub

        CheckIsRunning()

        Dim fNum2, fNum3 As Integer
        Dim lngLoop As Long
        Dim bytOne As Byte
        Dim intCount, intCity As Integer
        Dim strID As String
        Dim lstIDs As New List(Of String)
        Dim lngAddress As Long = TQChar.GetLocWaypoints(fraSelectDifficulty.Tag)

        Try
            TQChar.BackupCharacter("waypointsbak")
            TQChar.fMemoryStream.Close()

            fNum2 = FreeFile()
            fNum3 = FreeFile() + 1
            FileOpen(fNum2, TQChar.File, OpenMode.Binary)
            FileOpen(fNum3, TQChar.GetTempFile, OpenMode.Binary)

            'The ids of the records in the file
            FileGet(fNum2, bytOne, lngAddress)
            intCount = bytOne
            For intLoop As Integer = 0 To intCount - 1
                strID = ""
                For lngLoop = lngAddress + 19 + intLoop * 31 To lngAddress + 34 + intLoop * 31
                    FileGet(fNum2, bytOne, lngLoop)
                    strID = strID & ":" & bytOne
                Next lngLoop
                lstIDs.Add(Mid(strID, 2))
            Next

            'The boxes that have an id
            For intCity = 1 To colCity.Count
                strID = CStr(colCity(intCity).Tag)
                If InStr(strID, ":") <> 0 Then
                    If colCity(intCity).Checked And Not lstIDs.Contains(strID) Then lstIDs.Add(strID)
                    If Not colCity(intCity).Checked Then lstIDs.Remove(strID)
                End If
            Next

            For lngLoop = 1 To lngAddress - 1
                FileGet(fNum2, bytOne, lngLoop)
                FilePut(fNum3, bytOne)
            Next lngLoop
            FilePut(fNum3, lstIDs.Count)
            For Each strID In lstIDs
                FilePut(fNum3, Len("teleportUID"))
                FilePut(fNum3, "teleportUID", , False)
                For Each strByte As String In Split(strID, ":")
                    FilePut(fNum3, CByte(strByte))
                Next
            Next
            For lngLoop = lngAddress + 4 + intCount * 31 To LOF(fNum2)
                FileGet(fNum2, bytOne, lngLoop)
                FilePut(fNum3, bytOne)
            Next lngLoop
            FileClose(fNum3)
            FileClose(fNum2)

            Kill(TQChar.File)
            FileCopy(TQChar.GetTempFile, TQChar.File)
            Kill(TQChar.GetTempFile)

            tmrFixMe.Tag = TQChar.File
            FixMe()
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while saving waypoints.", "(Save Waypoints Error)", Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' lstCharList shows names and lstCharFiles holds the matching paths at the same indexes. The
    ''' list and the form are disabled while the save loads, and label 2 is the shared cleanup for
    ''' every failure.
    ''' </summary>
    Private Sub lstCharList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles lstCharList.SelectedIndexChanged

        If lstCharList.Text = "" Then
            Exit Sub
        End If

        lstCharList.Enabled = False
        ' Keeps the hidden path list in step with the visible name list, so lstCharFiles.Text
        ' becomes the chosen save's path.
        lstCharFiles.SelectedIndex = lstCharList.SelectedIndex

        TQChar.Clear()

        TQChar.File = lstCharFiles.Text
        lblCharacterName.Text = ""

        Me.Enabled = False

        If Not Exists(TQChar.File) Then
            MsgBox("Character no longer exists or folder is empty!", MsgBoxStyle.Exclamation, "Character Missing!")
            GoTo 2
        End If

        TQChar.LoadChar(False)
        ' LoadChar leaves File empty when loading fails, which is what this test relies on.
        If TQChar.File = "" Then
            'File failed to load
            lstCharList.Enabled = True
            Me.Enabled = True
            Exit Sub
        End If

        ' The tab is inserted only when absent, so choosing another character does not add a
        ' second copy.
        If tabMain.TabPages.IndexOf(Character) < 0 Then
            tabMain.TabPages.Insert(1, Character)
        End If

        ' An empty texture string is treated as missing appearance data and triggers the repair
        ' offer.
        If TQChar.CharacterTexture = "" Then
            If MsgBox("Your character texture was not found.  Do you wish to attempt a recovery?  (A backup will be made before the attempt.)", vbYesNo, "Data Not Found Or Data Corrupted") = MsgBoxResult.Yes Then
                Try
                    'Backup from where we load the file
                    TQChar.BackupCharacter("texturefixbak")
                    'Encase they actually know how to play TQ (Not likely tho)
                    If TQChar.Gender = GenderEnum.Female Then
                        TQChar.CharacterTexture = "Creatures\PC\Female\FemalePC01_White.tex"
                    Else
                        TQChar.CharacterTexture = "Creatures\PC\Male\MalePC01_White.tex"
                    End If

                    'Close the memory stream/file
                    TQChar.fMemoryStream.Close()

                    'Because of the unknown value, we must fix our file junk
                    Dim fNum2, fNum3 As Integer
                    fNum2 = FreeFile()
                    ' FreeFile keeps returning the same number until a file is opened on it, and
                    ' both calls come before any FileOpen, so adding 1 keeps the two numbers
                    ' distinct.
                    fNum3 = FreeFile() + 1
                    FileOpen(fNum2, TQChar.File, OpenMode.Binary)
                    FileOpen(fNum3, TQChar.GetTempFile, OpenMode.Binary)

                    Dim lngLoop As Long
                    'Get everything before the texture string
                    For lngLoop = 1 To TQChar.locCharacterTexture - 1
                        Dim bytOne As Byte
                        FileGet(fNum2, bytOne, lngLoop)
                        FilePut(fNum3, bytOne)
                    Next lngLoop
                    'Get the new texture string, making sure to put the string length in bytes first
                    FilePut(fNum3, Len(TQChar.CharacterTexture))
                    FilePut(fNum3, TQChar.CharacterTexture, , False)
                    'Get the rest of the data
                    For lngLoop = TQChar.locCharacterTexture + 4 To LOF(fNum2)
                        Dim bytOne As Byte
                        FileGet(fNum2, bytOne, lngLoop)
                        FilePut(fNum3, bytOne)
                    Next lngLoop
                    ' Both files are closed before the original is deleted and replaced.
                    FileClose(fNum3)
                    FileClose(fNum2)

                    'Clean up
                    Kill(TQChar.File)
                    FileCopy(TQChar.GetTempFile, TQChar.File)
                    Kill(TQChar.GetTempFile)

                    MsgBox("New character texture saved.  Recovery successful.", MsgBoxStyle.OkOnly, "Success!")
                    ' The repaired file's path is recorded in the timer's Tag.
                    tmrFixMe.Tag = TQChar.File
                Catch ex As Exception
                    ErrorEvent(ex, "Error occurred while attempting to fix character texture.", "(Open Error)", Nothing)
                    GoTo 2
                End Try
                ' Returns right after the texture repair, so the difficulty check below is not
                ' reached in the same pass.
                Exit Sub
            End If
        End If

        'This starts the fixing procedure for characters with issues / suspected issues
        If TQChar.Difficulty = -1 Then
            'Difficulty variables
            If MsgBox("The character's difficulty is out of range.  Do you wish to attempt a recovery?  (A backup will be made before the attempt.)", vbYesNo, "Data Not Found Or Data Corrupted") = MsgBoxResult.Yes Then
                Dim intDifficulty As Byte
                Try
                    ' CByte throws on an empty answer, which is what Cancel returns, on
                    ' non-numeric text, and on values outside 0-255; all of these fall back to 0
                    ' in the Catch.
                    intDifficulty = CByte(InputBox("Please enter a value for the difficulty below:" & vbNewLine & "0=Normal    1=Epic    2=Legendary", "Difficulty Value"))
                Catch ex As Exception
                    'User put in an invalid value.
                    MsgBox("Invalid value entered, setting to normal difficulty.")
                    intDifficulty = 0
                End Try
                ' A Byte cannot be negative, so in practice this rejects 3 to 255; entering "5"
                ' cancels the repair.
                If intDifficulty < 0 Or intDifficulty > 2 Then
                    MsgBox("Invalid value, cancelling.", MsgBoxStyle.Exclamation, "Invalid Value")
                    lstCharList.Enabled = True
                    Exit Sub
                End If
                'Try to fix difficulty
                Dim fNum As Integer
                Try
                    'Backup
                    TQChar.BackupCharacter("difficultyfixbak")
                    'Close memory stream
                    TQChar.fMemoryStream.Close()
                    fNum = FreeFile() + 3
                    FileOpen(fNum, TQChar.File, OpenMode.Binary)
                    'Save file!
                    FilePut(fNum, CInt(intDifficulty), TQChar.locDifficulty)
                    FileClose(fNum)
                    TQChar.Difficulty = intDifficulty

                    ' TQChar.Difficulty is updated first, so the combo handler's equality guard
                    ' returns when this change fires it, and the user is not asked again.
                    cboHighestDifficulty.SelectedIndex = intDifficulty

                    MsgBox("New difficulty saved.  Recovery successful.", MsgBoxStyle.OkOnly, "Success!")

                    tmrFixMe.Tag = TQChar.File

                Catch ex As Exception
                    FileClose(fNum)
                    ErrorEvent(ex, "Error occurred while attempting to fix difficulty.", "(Open Error)", Nothing)
                    GoTo 2
                End Try
            End If
        End If

        ' This path keeps the Character tab and the loaded data and re-enables only the list.
        lstCharList.Enabled = True
        Exit Sub

2:      tabMain.TabPages.Remove(Character)
        TQChar.Clear()
        lblCharacterName.Visible = True
        lstCharList.Enabled = True
        Me.Enabled = True

    End Sub

    Private Sub mnuMainSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMainSettings.Click
        frmSettings.Show()
        frmSettings.Focus()
        ' The main window hides while the settings form is shown.
        Me.Visible = False
    End Sub

    Private Sub mnuMainExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMainExit.Click
        ' Reuses the Exit button's handler so both exits behave the same (a PerformClick would do
        ' nothing while the button's tab page is not shown).
        cmdExit_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Closing the main form ends the program (it is the application's main form).
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click, QuitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub lblPatchGameInformation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles lblPatchGameInformation.Click
        ' Only shows a fixed informational message; no other action is taken.
        MsgBox("This program's primary means of fixing characters after they have been corrupted or edited for Titan Quest, the 'Patch Game' feature works by patching the game's memory and blocking its ability to authenticate changes made to character files as well as the CD-Keys linked to them, allowing you to enter the game and resave the character with the newly made changes or new CD-Key linked.  To use it, simply run the game and stop at the main menu, after the game is running alt-tab back to this program and click 'Patch Game' and you're done!  Any changes you make to characters will not be recognized by the game.  (Make sure you are patching the correct version of Titan Quest.)  This is only a temporary patch to the memory, not to the files themselves, so if you close Titan Quest you will need to patch it again if you make changes after closing the game.  Also, to save changes to your characters, you must enter the game with them so the game resaves them." & vbNewLine & vbNewLine & "NOTE: This feature is not used for Immortal Throne!", MsgBoxStyle.Information, "Patch Game Information")
    End Sub

    ''' <summary>
    ''' Patch Game, as lblPatchGameInformation_Click describes it: a patch of the running base game's
    ''' memory with the five bytes the file patch (frmMods.chkSSPermanentPatchGame_MouseUp) writes.
    ''' </summary>
    Private Sub cmdPatchGame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPatchGame.Click
        Try
            MsgBox(PatchGameMemory(), MsgBoxStyle.Information, "Patch Game")
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while attempting to patch the game.", "(Patch Game Error)")
        End Try
    End Sub

    ''' <summary>
    ''' Finds the game's window and process, checks the bytes at the executable's patch positions
    ''' in its memory as the file patch checks them in the file, writes the patched bytes, and
    ''' returns what happened.
    ''' </summary>
    Public Function PatchGameMemory() As String
        Dim intPositions() As Integer = {&H3CB1, &H85C6, &H85C7, &H85C8, &H85CB}
        Dim bytPatch() As Byte = {&H0, &HE9, &H7D, &H0, &H90}
        Dim hWnd, intPID, hProcess, intDone As Integer
        Dim shtState As Short

        If TQChar.IT Then Return "This feature is not used for Immortal Throne!"
        Select Case TQChar.Version
            Case "1.30", "1.20"
            Case "1.15", "1.11", "1.08", "1.01"
                Return "Version " & TQChar.Version & " of Titan Quest cannot be patched by this feature!"
            Case Else
                Return "Your game version is unknown, cannot continue!"
        End Select

        hWnd = FindWindow("Titan Quest", "Titan Quest")
        If hWnd = 0 Then Return "Titan Quest is not running, please start the game, stop at its main menu and click 'Patch Game' again."

        Dim strExe As String = strGameDir & "\Titan Quest.exe"
        If Not Exists(strExe) Then strExe = strGameDir & "\Titan QuestD.exe"
        If Not Exists(strExe) Then Return "The game's executable was not found in the game directory, cannot continue!"
        Dim bytExe() As Byte = IO.File.ReadAllBytes(CleanStr(strExe))

        GetWindowThreadProcessId(hWnd, intPID)
        ' Read, write and operation access to the process's memory.
        hProcess = OpenProcess(&H38, 0, intPID)
        If hProcess = 0 Then Return "The game's process could not be opened, cannot continue!"
        Try
            ' The same two states as the file patch: the Int16 at the first position ends &HB304 in
            ' the original game and &HB300 once patched.
            ReadProcessMemory(hProcess, GameAddress(bytExe, intPositions(0)), shtState, 2, intDone)
            If shtState = -19712 Then Return "Titan Quest is already patched."
            If shtState <> -19708 Then Return "Memory check failed, bytes do not match the game version, cancelling operation!"
            For i As Integer = 0 To 4
                WriteProcessMemory(hProcess, GameAddress(bytExe, intPositions(i)), bytPatch(i), 1, intDone)
            Next
        Finally
            CloseHandle(hProcess)
        End Try
        Return "Titan Quest has been patched!  Changes made to characters and CD-Keys will not be checked until the game is closed."
    End Function

    Private Sub lblFixAllInformation_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles lblFixAllInformation.Click
        MsgBox("This program's primary means of fixing caravan files, the 'Fix All Caravan Files' will check every caravan file of every character to make sure the correct path is entered, fix it if it isn't, and recalculate the integrity check so the game does not wipe the file out.  It also checks the same criteria for the shared caravan storage.  This is extremely useful if you have reinstalled a new OS or even an old OS with a new username, or moved the character from another computer.  You do not have to use this feature after renaming or copying characters as the Defiler does this automatically.", MsgBoxStyle.Information, "Fix All Caravan Files Information")
    End Sub

    Private Sub cmdFixCaravanFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFixCaravanFiles.Click
        MsgBox(FixAllCaravanFiles() & " caravan file set(s) repaired.", MsgBoxStyle.Information, "Fix All Caravan Files")
    End Sub

    ''' <summary>
    ''' Runs FixCaravanFiles for every listed character's folder and for the shared storage
    ''' (ITCharPath\Sys, special-slash mode) and counts those whose path (1) or checksum (2) was
    ''' fixed; 0 means nothing to do and 3 no caravan files. The path is compared with the one the
    ''' file holds, so it is given with "\" separators, as the listed paths are.
    ''' </summary>
    Friend Function FixAllCaravanFiles() As Integer
        Dim intFixed As Integer = 0
        For Each strFile As String In lstCharFiles.Items
            Select Case TQChar.FixCaravanFiles(Replace(strFile, "\player.chr", ""))
                Case 1, 2 : intFixed += 1
            End Select
        Next
        Select Case TQChar.FixCaravanFiles(Replace(TQChar.ITCharPath, "/", "\") & "\Sys", True)
            Case 1, 2 : intFixed += 1
        End Select
        Return intFixed
    End Function

    Private Sub mnuMainRunTQ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMainRunTQ.Click

        ' The game gets no arguments unless a custom command line is enabled; an enabled one is
        ' passed, preceded by a space.
        Dim strCommandLine As String = ""


        If strTQCL <> "" And frmSettings.chkTQCL.Checked = True Then
            strCommandLine = " " & strTQCL
        End If

        'Set appropriate game dir
        Dim strGame As String = strGameDir
        ' The start-directory override applies only to the configured launcher; the fallback
        ' executables always start in strGameDir.
        If strTQExeSD <> "" Then
            strGame = strTQExeSD
        End If

        Try
            If strTQExe <> "" And Exists(strTQExe) = True Then
                ' Tried in order: the configured launcher, then Titan QuestD.exe, then Titan
                ' Quest.exe. When none exists, nothing starts and no message appears.
                ShellExecute(0, "Open", strTQExe, strCommandLine, strGame, 0)
            ElseIf Exists(strGameDir & "\Titan QuestD.exe") = True Then
                ShellExecute(0, "Open", CleanStr(strGameDir & "\Titan QuestD.exe"), strCommandLine, strGameDir, 0)
            ElseIf Exists(strGameDir & "\Titan Quest.exe") = True Then
                ShellExecute(0, "Open", CleanStr(strGameDir & "\Titan Quest.exe"), strCommandLine, strGameDir, 0)
            End If
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while launching TQ.", "(Run Titan Quest Error)", Nothing)
        End Try


    End Sub

    Private Sub mnuMainRunTQPVP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMainRunTQPVP.Click

        Dim strCommandLine As String = " /pvp"

        If strTQCL <> "" And frmSettings.chkTQCL.Checked = True Then
            ' The custom line is added after the switch, so a custom line "-x" gives " /pvp -x".
            strCommandLine = strCommandLine & " " & strTQCL

        End If

        'Set appropriate game dir
        Dim strGame As String = strGameDir
        If strTQExeSD <> "" Then
            strGame = strTQExeSD
        End If


        Try
            If strTQExe <> "" And Exists(strTQExe) = True Then
                ShellExecute(0, "Open", strTQExe, strCommandLine, strGame, 0)
            ElseIf Exists(strGameDir & "\Titan QuestD.exe") = True Then
                ShellExecute(0, "Open", CleanStr(strGameDir & "\Titan QuestD.exe"), strCommandLine, strGameDir, 0)
            ElseIf Exists(strGameDir & "\Titan Quest.exe") = True Then
                ShellExecute(0, "Open", CleanStr(strGameDir & "\Titan Quest.exe"), strCommandLine, strGameDir, 0)
            End If
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while launching TQ with PvP.", "(Run Titan Quest With PvP Error)", Nothing)
        End Try

    End Sub

    Private Sub mnuMainRunIT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMainRunIT.Click

        ' Same rule as the TQ launcher: this default applies unless the IT custom command line is
        ' set and enabled.
        Dim strCommandLine As String = ""

        If strITCL <> "" And frmSettings.chkITCL.Checked = True Then
            strCommandLine = " " & strITCL
        End If

        'Set appropriate game dir
        Dim strGame As String = strITGameDir
        If strITExeSD <> "" Then
            strGame = strITExeSD
        End If

        Try
            ' Tried in order: the configured IT launcher, then TqitD.exe, then Tqit.exe, under
            ' strITGameDir.
            If strITExe <> "" And Exists(strITExe) = True Then
                ShellExecute(0, "Open", strITExe, strCommandLine, strGame, 0)
            ElseIf Exists(strITGameDir & "\TqitD.exe") = True Then
                ShellExecute(0, "Open", CleanStr(strITGameDir & "\TqitD.exe"), strCommandLine, strITGameDir, 0)
            ElseIf Exists(strITGameDir & "\Tqit.exe") = True Then
                ShellExecute(0, "Open", CleanStr(strITGameDir & "\Tqit.exe"), strCommandLine, strITGameDir, 0)
            End If
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while launching IT.", "(Run Immortal Throne Error)", Nothing)
        End Try


    End Sub

    Private Sub mnuMainDisableTQIntroVideos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMainDisableTQIntroVideos.Click
        ToggleIntroVideos(strGameDir, "TQ")
    End Sub

    Private Sub mnuMainDisableITIntroVideo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMainDisableITIntroVideo.Click
        ToggleIntroVideos(strITGameDir, "IT")
    End Sub

    ''' <summary>
    ''' Toggles the intro videos of the game in strDir (strGame names it in the error report) by
    ''' renaming the Videos folder to VideosDis and back.
    ''' </summary>
    Private Sub ToggleIntroVideos(ByVal strDir As String, ByVal strGame As String)

        If Exists(strDir) = False Then
            MsgBox("The given game directory does not exist!  Please change your game directory via the 'Settings...' menu!", vbExclamation, "Error!")
            Exit Sub
        End If

        Try
            'Delete duplicates
            If Exists(strDir & "\Videos") = True And Exists(strDir & "\VideosDis") = True Then
                MsgBox("Duplicate video folders found, deleting duplicate.  This is commonly caused by uninstalling and then reinstalling the game when you previously had videos disabled.", MsgBoxStyle.Information, "Duplicate Videos")
                FileIO.FileSystem.DeleteDirectory(strDir & "\VideosDis", FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If

            If Exists(strDir & "\Videos") = True Then
                ' RenameDirectory takes only the new name, so the folder stays in strDir.
                FileIO.FileSystem.RenameDirectory(strDir & "\Videos", "VideosDis")
            ElseIf Exists(strDir & "\VideosDis") = True Then
                FileIO.FileSystem.RenameDirectory(strDir & "\VideosDis", "Videos")
            Else
                MsgBox("Videos directory does not exist or was already renamed/deleted by something else!", MsgBoxStyle.Information, "Error!")
            End If
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while attempting to disable " & strGame & " videos.", "(Disable " & strGame & " Intro Videos Error)", Nothing)
        End Try

    End Sub


    ''' <summary>
    ''' Item i + 1 of colCity is chkCity i, the box of waypoint i (see optWPs_CheckedChanged).
    ''' </summary>
    Private Sub InitializeCityCollection()
        colCity = New Collection
        For Each chkCity As CheckBox In New CheckBox() {chkCity0, chkCity1, chkCity2, chkCity3, chkCity4, chkCity5, chkCity6, chkCity7, chkCity8, chkCity9, chkCity10, chkCity11, chkCity12, chkCity13, chkCity14, chkCity15, chkCity16, chkCity17, chkCity18, chkCity19, chkCity20, chkCity21, chkCity22, chkCity23, chkCity24, chkCity25, chkCity26, chkCity27, chkCity28, chkCity29}
            colCity.Add(chkCity)
        Next
    End Sub

    ''' <summary>
    ''' Run by tmrFixMe and after LoadChar. Rebuilds the character list when the save folders no
    ''' longer match it, then loads again the save whose path tmrFixMe.Tag holds (set after a repair,
    ''' rename, copy or restore).
    ''' </summary>
    Public Sub FixMe()
        If CheckDirsChanged(TQChar.TQCharPath, TQChar.ITCharPath, "Main", "User", lstCharList) Then
            lstCharList.Items.Clear()
            lstCharFiles.Items.Clear()
            ScanDirs(TQChar.TQCharPath, TQChar.ITCharPath, "Main", "User", lstCharList, lstCharFiles)
            If Not blnHideRefreshMSG And Not frmSettings.chkHideRefreshMsg.Checked Then
                MsgBox("The character list was reloaded because the save folders changed.", MsgBoxStyle.Information, "Character List Reloaded")
            End If
            blnHideRefreshMSG = False
        End If

        If tmrFixMe.Tag <> "" Then
            Dim strFile As String = tmrFixMe.Tag
            tmrFixMe.Tag = ""
            ' Clearing the selection first makes selecting the same row load it again.
            lstCharList.SelectedIndex = -1
            lstCharList.SelectedIndex = lstCharFiles.Items.IndexOf(strFile)
        End If
    End Sub

    Private Sub tmrFixMe_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrFixMe.Tick
        tmrFixMe.Enabled = False
        FixMe()
        tmrFixMe.Enabled = True
    End Sub

End Class
