Partial Public Class frmMods
    Inherits System.Windows.Forms.Form

#Region "Form Dec (not any other kind)"

    'Declares the module variables mods...

    ' Clearing (this tells the program whether the mods are refreshing or being cleared...

#End Region

#Region "Main"

#Region "No Gold Drops"

    ''' <summary>
    ''' Shows a fixed description only; no file is touched.
    ''' </summary>
    Private Sub lblNoGoldDrops_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNoGoldDrops.Click

        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Stops gold from dropping.", MsgBoxStyle.Information, "Mod Information")

    End Sub

#End Region

#Region "Main Menu"

#Region "Restore --> Files"

    ''' <summary>
    ''' Restores backed-up files in both game folders. When a .bak copy exists, the live file is
    ''' deleted and the backup is copied over it. intRestored counts each restore, so two backups
    ''' found in the TQ folder and one in the IT folder report 3.
    ''' </summary>
    Private Sub mnuMainRestoreFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMainRestoreFiles.Click

        'Declares the number of files restored (for counting)...
        Dim intRestored As Integer

        'Tries to do the file restoration...
        Try

            'Checks if the file backup exists...
            If Exists(frmMain.strGameDir & "\Game.bak") = True Then

                'Then it deletes and restores the original file...
                Kill(frmMain.strGameDir & "\Game.dll")
                ' Kill runs first and FileCopy then writes the live file's name from the backup.
                ' If either call throws, control jumps to the Catch, the remaining files are not
                ' processed, and no count message appears.
                FileCopy(frmMain.strGameDir & "\Game.bak", frmMain.strGameDir & "\Game.dll")

                'Adds to the restore value...
                intRestored += 1

            End If

            'Checks if the file backup exists...
            If Exists(frmMain.strGameDir & "\Engine.bak") = True Then

                'Then it deletes and restores the original file...
                Kill(frmMain.strGameDir & "\Engine.dll")
                FileCopy(frmMain.strGameDir & "\Engine.bak", frmMain.strGameDir & "\Engine.dll")

                'Adds to the restore value...
                intRestored += 1

            End If

            'Checks if the file backup exists...
            If Exists(frmMain.strGameDir & "\Titan Quest.bak") = True Then

                'Then it deletes and restores the original file...
                Kill(frmMain.strGameDir & "\Titan Quest.exe")
                FileCopy(frmMain.strGameDir & "\Titan Quest.bak", frmMain.strGameDir & "\Titan Quest.exe")

                'Adds to the restore value...
                intRestored += 1

            End If

            'Checks if the file backup exists...
            If Exists(frmMain.strGameDir & "\Titan QuestD.bak") = True Then

                'Then it deletes and restores the original file...
                Kill(frmMain.strGameDir & "\Titan QuestD.exe")
                FileCopy(frmMain.strGameDir & "\Titan QuestD.bak", frmMain.strGameDir & "\Titan QuestD.exe")

                'Adds to the restore value...
                intRestored += 1

            End If

            'Does the same for IT...
            If Exists(frmMain.strITGameDir & "\Game.bak") = True Then
                ' The IT folder goes through the same delete-then-copy steps, using strITGameDir
                ' and its own executable name.
                Kill(frmMain.strITGameDir & "\Game.dll")
                FileCopy(frmMain.strITGameDir & "\Game.bak", frmMain.strITGameDir & "\Game.dll")
                intRestored += 1
            End If
            If Exists(frmMain.strITGameDir & "\Engine.bak") = True Then
                Kill(frmMain.strITGameDir & "\Engine.dll")
                FileCopy(frmMain.strITGameDir & "\Engine.bak", frmMain.strITGameDir & "\Engine.dll")
                intRestored += 1
            End If
            ' This is the last backup checked. After the Try block, whether it succeeded or
            ' failed, the refresh tick runs so the form reflects the files now on disk.
            If Exists(frmMain.strITGameDir & "\Tqit.bak") = True Then
                Kill(frmMain.strITGameDir & "\Tqit.exe")
                FileCopy(frmMain.strITGameDir & "\Tqit.bak", frmMain.strITGameDir & "\Tqit.exe")
                intRestored += 1
            End If

            'Lets the user know the total file restored...
            MsgBox(CStr(intRestored) & " files successfully restored!", vbOKOnly + MsgBoxStyle.Information, "Success!")

        Catch ex As Exception

            'Raises the error event...
            ErrorEvent(ex, "Error occurred while trying to restore files.", "(Restore Files Error)")

        End Try

        'Runs through a tick of the refresh...
        tmrRefresh_Tick(Me, e)

    End Sub

#End Region

#Region "Restore --> Advanced File Selection"

    ''' <summary>
    ''' Opens the restore form for choosing files one by one. This form is hidden with Visible =
    ''' False rather than closed, so its checkboxes and stored profiles stay in memory.
    ''' </summary>
    Private Sub mnuMainRestoreAdvanced_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMainRestoreAdvanced.Click

        'Shows and focuses on the other form...
        frmRestore.Show()
        frmRestore.Focus()
        Me.Visible = False

    End Sub

#End Region

#Region "Close TQDefiler.NET"

    ''' <summary>
    ''' Goes through the close button's click, so any closing logic attached to cmdClose also runs
    ''' from the menu.
    ''' </summary>
    Private Sub mnuMainClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMainClose.Click

        'Does a click on the close button...
        cmdClose.PerformClick()

    End Sub

#End Region

#Region "File"

    ''' <summary>
    ''' Runs each time the top menu is clicked. It recalculates the enabled state of the clear and
    ''' add-both items from the tab pages that currently exist, and it takes the Add item's caption
    ''' from the selected tab's Tag.
    ''' </summary>
    Private Sub mnuMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMain.Click

        'Sets the add profile text to the selected tab...
        mnuMainProfilesAdd.Text = "Add (" & tabMain.SelectedTab.Tag & ")"

        'For clearing all TQ mods...
        If tabMain.TabPages.IndexOf(TQ) = -1 Then
            ' A missing TQ page means there is nothing to clear, so its clear item is greyed out.
            mnuMainClearTQMods.Enabled = False
        Else
            mnuMainClearTQMods.Enabled = True
        End If

        'For clearing all IT mods...
        If tabMain.TabPages.IndexOf(IT) = -1 Then
            mnuMainClearITMods.Enabled = False
        Else
            mnuMainClearITMods.Enabled = True
        End If

        'For adding both TQ and IT mods...
        If tabMain.TabPages.IndexOf(TQ) = -1 Or tabMain.TabPages.IndexOf(IT) = -1 Then
            ' The test uses Or, so removing either page disables Add (Both).
            mnuMainProfilesAddBoth.Enabled = False
        Else
            mnuMainProfilesAddBoth.Enabled = True
        End If

    End Sub

#End Region

#Region "Profiles --> Add...(TQ Mods Profile)"

    ''' <summary>
    ''' Builds a profile string from the checked boxes on the selected tab and appends it to
    ''' strModProfiles. The name is rejected when it is empty or contains '$', because '$' separates
    ''' the fields of a stored profile.
    ''' </summary>
    Private Sub mnuMainProfilesAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMainProfilesAdd.Click

        'Does error capture...
        Try

            'Declares the basic necessary variables...
            Dim strTitle As String, intTQControlCount0 As Short, intTQControlCount1 As Short

            'Asks the user to enter a name...
            strTitle = InputBox("Please enter a name for your mod profile below (cannot contain the '$' character):", "[" & tabMain.SelectedTab.Name & "] Profile Name", "")

            'Checks if the area is blank or not...
            If strTitle = "" Then
                ' InputBox also returns an empty string when the user cancels, so cancelling ends
                ' here with this message.
                MsgBox("Profile name cannot be blank!", MsgBoxStyle.Exclamation, "Profile Name Error!")
                Return
            End If

            'Checks for a $...
            If InStr(strTitle, "$") Then
                ' InStr returns a position, and any nonzero value counts as True, so a '$'
                ' anywhere in the name rejects it.
                MsgBox("Profile cannot contain the character '$'!", MsgBoxStyle.Exclamation, "Profile Name Error!")
                Return
            End If

            'Declares the tab as another object to properly reference it later...
            Dim tbTab As TabPage

            'Sets the tab...
            If tabMain.SelectedTab.Name = "IT" Then
                ' Only pages named IT or TQ can be saved, since profile loading recognises only
                ' those prefixes.
                tbTab = IT
            ElseIf tabMain.SelectedTab.Name = "TQ" Then
                tbTab = TQ
            Else
                ' Any other selected page ends the handler before anything is scanned or stored.
                MsgBox("Cannot make a profile with the user-made tab!", MsgBoxStyle.Exclamation, "Profile Tab Error!")
                Return
            End If

            'Puts the profile together (with $ (used because profiles have no spaces) TQ/IT/Both delim, tab name, profile name, mod codes)...
            strTitle = tabMain.SelectedTab.Name & "$" & strTitle

            'Goes through each group box...
            For intTQControlCount0 = 0 To tbTab.Controls.Count - 1

                'Makes sure it is a Groupbox...
                If tbTab.Controls(intTQControlCount0).GetType.ToString = "System.Windows.Forms.GroupBox" Then

                    'If it is a group box, then it goes through each control in it...
                    For intTQControlCount1 = 0 To tbTab.Controls(intTQControlCount0).Controls.Count - 1

                        'Makes sure it is a checkbox and if it's checked...
                        If tbTab.Controls(intTQControlCount0).Controls(intTQControlCount1).GetType.ToString = "System.Windows.Forms.CheckBox" Then

                            'Defines the names to the the ProfilesString...
                            If CType(tbTab.Controls(intTQControlCount0).Controls(intTQControlCount1), CheckBox).Checked = True Then
                                ' Each checked box inside a GroupBox adds "$" and its control
                                ' name, giving a string such as "IT$Set$chkITBmanPotionStacking".
                                ' Field 0 is the tab name, field 1 the profile name, and the rest
                                ' are checked controls. Checkboxes placed directly on the page,
                                ' outside a GroupBox, are never scanned.
                                strTitle &= "$" & tbTab.Controls(intTQControlCount0).Controls(intTQControlCount1).Name
                            End If

                        End If

                    Next

                End If

            Next

            'Makes sure at least one mod was selected...
            If InStr(4, strTitle, "$") = False Then
                ' InStr searches from character 4, past the '$' at position 3 that follows a
                ' two-letter tab name. The name holds no '$', so a match exists only if a control
                ' name was appended. For "IT$Set" the result is 0, which equals False, so the
                ' profile is refused, while "IT$Set$chk..." finds position 7.
                MsgBox("No mods checked, cannot create profile!", MsgBoxStyle.Exclamation, "No Mods Selected!")
                Return
            End If

            'Lastly adds it to the master string...
            If strModProfiles(0) = vbNullString Then
                ' The first slot is reused when empty, which covers both the first profile ever
                ' added and a slot 0 emptied by Remove. This requires the array to already hold at
                ' least one element.
                strModProfiles(0) = strTitle
            Else
                ' Grows the array by one. With a length of 2, ReDim Preserve to upper bound 2
                ' gives length 3, and the new profile goes into index 2 while the existing entries
                ' are kept.
                ReDim Preserve strModProfiles(strModProfiles.Length)
                strModProfiles(strModProfiles.Length - 1) = strTitle
            End If

            'Refreshes the profiles...
            RefreshProfiles()

            'Catches an error with TQ..
        Catch ex As Exception

            'Raises the error event...
            ErrorEvent(ex, "Error occurred trying to create profile.", "(Add Profile Error)")

        End Try

    End Sub

    ''' <summary>
    ''' Drops the empty slots from strModProfiles, so each profile has the same index in the array
    ''' as in the combo, then rebuilds the combo and shows each entry
    ''' as "name (type)", so "TQ$MySet$..." is listed as "MySet (TQ)". The combo is disabled when no
    ''' profile remains.
    ''' </summary>
    Private Sub RefreshProfiles()

        'Does error capture...
        Try

            'Declares the loop count and combo items...
            Dim intLoopCount As Short, strSplitCombo

            'Clears the combo box items...
            mnuProfile.ComboBox.Items.Clear()
            ' Each profile moves down over the empty slots before it, and the array is cut after
            ' the last one.
            Dim intKept As Short = 0
            For intLoopCount = 0 To strModProfiles.Length - 1
                If strModProfiles(intLoopCount) <> vbNullString Then
                    strModProfiles(intKept) = strModProfiles(intLoopCount)
                    intKept += 1
                End If
            Next
            ReDim Preserve strModProfiles(intKept - 1)
            If strModProfiles.Length = 0 Then ReDim strModProfiles(0)

            'Cycles through each stored profile...
            For intLoopCount = 0 To strModProfiles.Length - 1

                'Checks for a null string...
                If strModProfiles(intLoopCount) <> vbNullString Then

                    'Sets the object to a string array based on the $ deliminator...
                    strSplitCombo = Split(strModProfiles(intLoopCount), "$")
                    ' Field 1 is the profile name and field 0 the type prefix (TQ, IT or Both);
                    ' the mod names after them are not displayed.
                    mnuProfile.ComboBox.Items.Add(strSplitCombo(1) & " (" & strSplitCombo(0) & ")")

                End If

            Next

            'Enables/disables the combo...
            If mnuProfile.ComboBox.Items.Count > 0 Then
                mnuProfile.Enabled = True
            Else
                mnuProfile.Enabled = False
            End If

            'Error capture for the refreshing of the profiles
        Catch ex As Exception

            'Shows an error message for refreshing profiles...
            ErrorEvent(ex, "Failed to refresh profiles.", "(Refresh Profiles Error)")

        End Try

    End Sub

#End Region

#Region "Profiles --> Remove...Profile"

    ''' <summary>
    ''' Removing empties the array slot at the combo's selected index, and RefreshProfiles then
    ''' drops the empty slot from the array and the list.
    ''' </summary>
    Private Sub mnuMainProfilesRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMainProfilesRemove.Click

        'First checks if something is selected...
        If mnuProfile.ComboBox.SelectedIndex = -1 Then
            ' With nothing selected, SelectedIndex is -1, which cannot index strModProfiles.
            MsgBox("You must select a profile to remove first!", MsgBoxStyle.Exclamation, "No Profile Selected!")
            Return
        End If

        'Sets the profile in the string to a null value...
        strModProfiles(mnuProfile.ComboBox.SelectedIndex) = Nothing

        'Refreshes Profiles...
        RefreshProfiles()

    End Sub

#End Region

#Region "Profiles --> ComboBox"

    ''' <summary>
    ''' Loads the selected profile onto the tab pages its prefix names. Every checkbox in each
    ''' GroupBox is first unchecked, then checked if its name is found in the stored string. Only
    ''' Checked changes here: with blnClearing False, the CheckedChanged handlers shown do not call
    ''' their patch routines, so no game file is written.
    ''' </summary>
    Private Sub mnuProfile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProfile.SelectedIndexChanged

        'First checks if the index is negative...
        If mnuProfile.ComboBox.SelectedIndex < 0 Then
            ' A negative index would fail as an array index, so nothing is loaded.
            Return
        End If

        'Does some error capture...
        Try

            'Declares the variables...
            Dim intLoopCount0 As Short, intLoopCount1 As Short, intLoopCount2 As Short, intTypeFirst As Short, intTypeLast As Short, strTypeCheck As String

            'Checks if the type is TQ, IT, or Both and sets the variables accordingly for cycle...
            strTypeCheck = Microsoft.VisualBasic.Left(strModProfiles(mnuProfile.ComboBox.SelectedIndex), 2)

            'TQ Profile...
            If strTypeCheck = "TQ" Then

                ' Only the first two characters are compared, so "Both" is matched as "Bo". Each
                ' pair sets the range of tab page indexes to scan: page 0 for TQ, page 1 for IT,
                ' and both for Both. A prefix matching none leaves both values at 0, so page 0
                ' alone is scanned.
                intTypeFirst = 0
                intTypeLast = 0

                'IT Profile...
            ElseIf strTypeCheck = "IT" Then

                intTypeFirst = 1
                intTypeLast = 1

                'Both Profile...
            ElseIf strTypeCheck = "Bo" Then

                intTypeFirst = 0
                intTypeLast = 1

            End If

            'Cycles through the type...
            For intLoopCount2 = intTypeFirst To intTypeLast

                'Goes through each group box...
                For intLoopCount0 = 0 To tabMain.TabPages(intLoopCount2).Controls.Count - 1

                    'Makes sure it is a Groupbox...
                    If tabMain.TabPages(intLoopCount2).Controls(intLoopCount0).GetType.ToString = "System.Windows.Forms.GroupBox" Then

                        'If it is a group box, then it goes through each control in it...
                        For intLoopCount1 = 0 To tabMain.TabPages(intLoopCount2).Controls(intLoopCount0).Controls.Count - 1

                            'Makes sure it is a checkbox and checks it if it is...
                            If tabMain.TabPages(intLoopCount2).Controls(intLoopCount0).Controls(intLoopCount1).GetType.ToString = "System.Windows.Forms.CheckBox" Then

                                'Unchecks all checkboxes as the default, checks them if it is in the list...
                                CType(tabMain.TabPages(intLoopCount2).Controls(intLoopCount0).Controls(intLoopCount1), CheckBox).Checked = False
                                ' InStr looks for the control name as a substring anywhere in the
                                ' whole profile string, including the type and name fields, and
                                ' any nonzero position counts as True.
                                If InStr(strModProfiles(mnuProfile.ComboBox.SelectedIndex), tabMain.TabPages(intLoopCount2).Controls(intLoopCount0).Controls(intLoopCount1).Name) Then
                                    CType(tabMain.TabPages(intLoopCount2).Controls(intLoopCount0).Controls(intLoopCount1), CheckBox).Checked = True
                                End If

                            End If

                        Next

                    End If

                Next

                'Ends the first parent loop...
            Next

            'Error capture for selecting profiles...
        Catch ex As Exception

            'Raises the error event...
            ErrorEvent(ex, "Error occurred while trying to change profiles.", "(Profile Change Error)")

        End Try

    End Sub

#End Region

#Region "Clear...TQ Mods"

    ''' <summary>
    ''' Unchecks every checkbox in the GroupBoxes of the page chosen by the sender's Tag.
    ''' blnClearing stays True for the whole loop, so each mod's CheckedChanged handler, on seeing
    ''' its box go unchecked, calls that mod's MouseUp patch routine. The refresh timer is stopped
    ''' during the loop and restarted afterwards.
    ''' </summary>
    Private Sub mnuMainClearMods_Click(sender As System.Object, e As System.EventArgs) Handles mnuMainClearTQMods.Click, mnuMainClearITMods.Click

        'Declares the basic necessary variables...
        Dim tbClearing As New TabPage, intTQControlCount0 As Integer, intTQControlCount1 As Integer

        'Stops the refresh timer...
        tmrRefresh.Enabled = False

        'Checks to see which one was selected...
        If sender.tag = "IT" Then
            ' Tag is read late-bound from the menu item. A Tag that is neither IT nor TQ leaves
            ' tbClearing as the new empty TabPage, so the loop finds no controls.
            tbClearing = IT
        ElseIf sender.tag = "TQ" Then
            tbClearing = TQ
        End If

        'Declares a boolean so other functions know if a mod is being cleared...
        blnClearing = True

        'Goes through each group box...
        For intTQControlCount0 = 0 To tbClearing.Controls.Count - 1

            'Makes sure it is a Groupbox...
            If tbClearing.Controls(intTQControlCount0).GetType.ToString = "System.Windows.Forms.GroupBox" Then

                'If it is a group box, then it goes through each control in it...
                For intTQControlCount1 = 0 To tbClearing.Controls(intTQControlCount0).Controls.Count - 1

                    'Makes sure it is a checkbox and unchecks it if it is...
                    If tbClearing.Controls(intTQControlCount0).Controls(intTQControlCount1).GetType.ToString = "System.Windows.Forms.CheckBox" Then
                        ' CheckedChanged is raised only when the value actually changes, so only
                        ' boxes that were checked trigger their patch routine here.
                        CType(tbClearing.Controls(intTQControlCount0).Controls(intTQControlCount1), CheckBox).Checked = False
                    End If

                Next

            End If

        Next

        'Declares the boolean for clearing value...
        blnClearing = False


        'Starts the refresh timer...
        tmrRefresh.Enabled = True
        ' Runs one refresh immediately after the timer is re-enabled, with no event arguments.
        tmrRefresh_Tick(Me, Nothing)

    End Sub

#End Region

#Region "Profiles --> Add...(Both)"


    ''' <summary>
    ''' Works like the single-tab add, but scans tab pages 0 and 1 in turn and prefixes the profile
    ''' with "Both", so one profile can hold mods from both pages.
    ''' </summary>
    Private Sub mnuMainProfilesAddBoth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMainProfilesAddBoth.Click
        'Does error capture...
        Try

            'Declares the basic necessary variables...
            Dim strTitle As String, intTQControlCount0 As Short, intTQControlCount1 As Short, intTQControlCount2 As Short

            'Asks the user to enter a name...
            strTitle = InputBox("Please enter a name for your mod profile below (cannot contain the '$' character):", "[Both] Profile Name", "")

            'Checks if the area is blank or not...
            If strTitle = "" Then
                MsgBox("Profile name cannot be blank!", MsgBoxStyle.Exclamation, "Profile Name Error!")
                Return
            End If

            'Checks for a $...
            If InStr(strTitle, "$") Then
                MsgBox("Profile cannot contain the character '$'!", MsgBoxStyle.Exclamation, "Profile Name Error!")
                Return
            End If

            'Puts the profile together (with $ (used because profiles have no spaces) TQ/IT/Both delim, tab name, profile name, mod codes)...
            strTitle = "Both" & "$" & strTitle

            'Goes through each parent (note that both is just a concepts, and can't be stored in the TabPage as a name)...
            For intTQControlCount2 = 0 To 1

                'Goes through each group box...
                For intTQControlCount0 = 0 To tabMain.TabPages(intTQControlCount2).Controls.Count - 1

                    'Makes sure it is a Groupbox...
                    If tabMain.TabPages(intTQControlCount2).Controls(intTQControlCount0).GetType.ToString = "System.Windows.Forms.GroupBox" Then

                        'If it is a group box, then it goes through each control in it...
                        For intTQControlCount1 = 0 To tabMain.TabPages(intTQControlCount2).Controls(intTQControlCount0).Controls.Count - 1

                            'Makes sure it is a checkbox and if it's checked...
                            If tabMain.TabPages(intTQControlCount2).Controls(intTQControlCount0).Controls(intTQControlCount1).GetType.ToString = "System.Windows.Forms.CheckBox" Then

                                'Defines the names to the the ProfilesString...
                                If CType(tabMain.TabPages(intTQControlCount2).Controls(intTQControlCount0).Controls(intTQControlCount1), CheckBox).Checked = True Then
                                    ' Names from page 0 come first, then those from page 1, all
                                    ' joined by '$' after "Both$name".
                                    strTitle &= "$" & tabMain.TabPages(intTQControlCount2).Controls(intTQControlCount0).Controls(intTQControlCount1).Name
                                End If

                            End If

                        Next

                    End If

                Next

                'Ends the first parent loop...
            Next

            'Makes sure at least one mod was selected...
            If InStr(6, strTitle, "$") = False Then
                ' "Both$" ends at position 5, so the search starts at 6. For "Both$Set" it finds
                ' nothing and returns 0, refusing the profile, while
                ' "Both$Set$chkITBmanShowHidden" finds the '$' at position 9.
                MsgBox("No mods checked, cannot create profile!", MsgBoxStyle.Exclamation, "No Mods Selected!")
                Return
            End If

            'Lastly adds it to the master string...
            If strModProfiles(0) = vbNullString Then
                ' Same slot rule as the single-tab add: slot 0 is reused when empty, otherwise the
                ' array grows by one and the new profile goes last.
                strModProfiles(0) = strTitle
            Else
                ReDim Preserve strModProfiles(strModProfiles.Length)
                strModProfiles(strModProfiles.Length - 1) = strTitle
            End If

            'Refreshes the profiles...
            RefreshProfiles()

            'Catches an error with TQ..
        Catch ex As Exception

            'Raises the error event...
            ErrorEvent(ex, "Error occurred trying to create profile.", "(Add Both Profile Error)")

        End Try
    End Sub

#End Region

#End Region

#Region "IT 1.10"

#Region "Potion Stacking"

    ''' <summary>
    ''' With blnClearing False, changes made by code (such as loading a profile) do nothing here.
    ''' While clearing, an uncheck calls the MouseUp handler, which never reads its arguments, so
    ''' passing Nothing is accepted.
    ''' </summary>
    Private Sub chkITBmanPotionStacking_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITBmanPotionStacking.CheckedChanged

        'Executes the click if it is actually changed by user (not automatically)...
        If blnClearing = True And sender.checked = False Then chkITBmanPotionStacking_MouseUp(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Patches the IT Game.dll for potion stacking, accepting only version "1.10". It first reads
    ''' one byte at a fixed position, and when that byte is 144 it writes two byte runs into the
    ''' file. Then Patcher applies the stacking bytes, and a return value of 1 shows a warning about
    ''' large stacks.
    ''' </summary>
    Private Sub chkITBmanPotionStacking_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITBmanPotionStacking.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub

        ' strHexOff holds the two offset strings and strHexOld the old byte strings, as in the
        ' show-hidden handler.
        Dim strHexOff(1), strHexNew(1), strHexOld(1) As String, bytOldPotion(5), bytNewPotion(2) As Byte, intFile As Integer, lngPosition As Long, bytByte As Byte, intCurr As Integer

        'Check for version and if not, report it to the user...
        If frmMain.TQChar.ITVersion = "1.10" Then

            'Disables the 30 max limit...
            strHexOff(0) = "&HCDC8A"
            ' Both offsets depend on the version; any other version string ends the handler before
            ' the file is opened.
            strHexOff(1) = "&HCDCE1"

        Else

            MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
            Return

        End If

        'Small fix so old mods won't disable this fix...
        Try

            'Checks for version and then changes the values accordingly...
            If frmMain.TQChar.ITVersion = "1.10" Then

                'Gets a free file...
                intFile = FreeFile()

                'Checks if the game file exists...
                If Exists(frmMain.strITGameDir & "\Game.dll") Then

                    'Opens the file (so it won't time out)...
                    FileOpen(intFile, CleanStr(frmMain.strITGameDir & "\Game.dll"), OpenMode.Binary)

                    'Sources a byte at the location...
                    FileGet(intFile, bytByte, &HA9CAB)

                    'Checks if it is 144 meaning the previous code is in and runs the fix...
                    If bytByte = 144 Then

                        'Defines the old potion codes (increase drop count by 1 & check new value for 5 and lower [5 and lower max limit])...
                        bytOldPotion(0) = 137
                        bytOldPotion(1) = 134
                        bytOldPotion(2) = 120
                        bytOldPotion(3) = 3
                        bytOldPotion(4) = 0
                        bytOldPotion(5) = 0

                        'Defines the new potion code...
                        bytNewPotion(0) = 27
                        bytNewPotion(1) = 192
                        bytNewPotion(2) = 64

                        'Positions the values...
                        intCurr = 0
                        ' Writes bytOldPotion(0) to (5) at six consecutive positions from &HA9CAB.
                        ' intCurr and lngPosition advance together, and the loop stops once the
                        ' position passes &HA9CB0, so the array length and the end position must
                        ' stay in step.
                        lngPosition = &HA9CAB

                        'Cycles through the location of the old potion and defines it...
                        Do
                            FilePut(intFile, bytOldPotion(intCurr), lngPosition)
                            intCurr += 1
                            lngPosition += 1
                        Loop Until lngPosition > &HA9CB0

                        'Positions the values...
                        intCurr = 0
                        ' Same pattern for three bytes, &HA9D04 to &HA9D06, taken from
                        ' bytNewPotion(0) to (2). Both runs are written only when the byte read at
                        ' &HA9CAB was 144; otherwise the file is left unchanged at this stage.
                        lngPosition = &HA9D04

                        'Cycles through the location of the new potion and redefines it...
                        Do
                            FilePut(intFile, bytNewPotion(intCurr), lngPosition)
                            intCurr += 1
                            lngPosition += 1
                        Loop Until lngPosition > &HA9D06

                    End If

                End If

            End If

            'Closes the file...
            FileClose(intFile)

            'Catches a possible error...
        Catch ex As Exception

            'Lets the user know there was a problem...
            ErrorEvent(ex, "Failed to fix old mod.", "(IT Bman Potion Stacking Fix Error)")

        End Try

        'New down stacking edit (removes good bmans 30 max limit)...
        strHexOld(0) = "76"
        ' The stacking edit itself is two old/new pairs, each new string the same length as its
        ' old one: "76" with "EB" at one byte, and "1BC040" with "29C090" at three bytes.
        strHexOld(1) = "1BC040"
        strHexNew(0) = "EB"
        strHexNew(1) = "29C090"

        'Runs the patch...
        If Patcher(frmMain.strITGameDir & "\Game.dll", strHexOff, strHexOld, strHexNew, Nothing, -1, False) = 1 Then MsgBox("Please note that large stacks of potions may cause your game to lag and various character functions to take longer as the game keeps track of each potion individually.  This effect will be more drastic on low-end computers!", vbOKOnly + MsgBoxStyle.Information, "Large Potion Quantities")

    End Sub

#End Region

#Region "Show Hidden"

    ''' <summary>
    ''' Shows a fixed description only.
    ''' </summary>
    Private Sub lblITBmanShowHidden_Click(sender As System.Object, e As System.EventArgs) Handles lblITBmanShowHidden.Click

        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Displays any prefixes or suffixes in an item's name that is usually hidden by the game.", MsgBoxStyle.Information, "Mod Information")

    End Sub

    ''' <summary>
    ''' Same rule as the potion handler: the patch routine runs only when the box is unchecked
    ''' during clearing.
    ''' </summary>
    Private Sub chkITBmanShowHidden_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkITBmanShowHidden.CheckedChanged

        'Executes the click if it is actually changed by user (not automatically)...
        If blnClearing = True And sender.checked = False Then chkITBmanShowHidden_MouseUp(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Patches the IT Game.dll at two version-specific offsets, replacing the same three-byte
    ''' sequence at each; as with potion stacking, only version "1.10" is accepted.
    ''' </summary>
    Private Sub chkITBmanShowHidden_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chkITBmanShowHidden.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub

        'Defines the string array for the hex values (old/new) and offsets (depending on the version)...
        Dim strHexOff(1), strHexNew(1), strHexOld(1) As String

        'Check for version and if not, report it to the user...
        If frmMain.TQChar.ITVersion = "1.10" Then

            strHexOff(0) = "&HA8D02"
            strHexOff(1) = "&HA8D16"

        Else

            MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
            Return

        End If

        'Sets basic necessary values (the same for all versions)...
        strHexOld(0) = "FF502C"
        ' Both locations hold the same old bytes and receive the same new bytes, so only the
        ' offsets differ between them.
        strHexOld(1) = "FF502C"

        strHexNew(0) = "585890"
        strHexNew(1) = "585890"

        'Patches the file with the hex stored in the variables above...
        Patcher(frmMain.strITGameDir & "\Game.dll", strHexOff, strHexOld, strHexNew, Nothing, -1, False)

    End Sub

#End Region

#Region "Surge Spell Displays Rage"

    ''' <summary>
    ''' Follows the same clearing rule as the other mods, calling chkITSSDisplayAnger_MouseUp only
    ''' when its box becomes unchecked while blnClearing is True.
    ''' </summary>
    Private Sub chkITSSDisplayAnger_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITSSDisplayAnger.CheckedChanged

        'Executes the click if it is actually changed by user (not automatically)...
        If blnClearing = True And sender.checked = False Then chkITSSDisplayAnger_MouseUp(Nothing, Nothing)

    End Sub

#End Region

#End Region

#End Region

End Class
