Imports System.Math

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Character class


    ' * Change Masteries Available *


    Private Sub cboMasteriesAvailable_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMasteriesAvailable.SelectedIndexChanged
        'Not open
        If Not Exists(TQChar.File) Then Exit Sub
        'Looping, skip
        If cboMasteriesAvailable.Tag = "1" Then cboMasteriesAvailable.Tag = "" : Exit Sub

        ' The combo index is the mastery count itself (index 2 means two masteries allowed), so
        ' picking the value already stored does nothing.
        If cboMasteriesAvailable.SelectedIndex = TQChar.MasteriesAllowed Then Exit Sub

        CheckIsRunning()

        If MsgBox("This will change the available # of masteries to " & cboMasteriesAvailable.Items(cboMasteriesAvailable.SelectedIndex) & _
            "!  The main purpose of this is two allow new characters to choose their initial masteries.  Are you sure you want to do this?" & vbNewLine & vbNewLine & _
            "NOTE: This will delete your character's 'Backup' folder if it exists!", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Change # Of Available Masteries") = MsgBoxResult.No Then Exit Sub

        ' Only a lowering of the count gets this second confirmation; raising it goes straight to
        ' the backup and write.
        If cboMasteriesAvailable.SelectedIndex < TQChar.MasteriesAllowed Then
            If MsgBox("This will DROP the number of mastery tabs your character has (currently " & CInt(TQChar.MasteriesAllowed) & ")!!  Are you sure you want to do this?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Are You Sure?") = MsgBoxResult.No Then Exit Sub
        End If

        'Backup first
        TQChar.BackupCharacter("masteriesavailablebak")

        'Modify
        Dim iFileNum As Integer

        Try

            iFileNum = FreeFile()

            ' Binary mode opens the file for reading and writing without truncating it, so FilePut
            ' overwrites bytes in place at the given position; the mastery count is written as a
            ' single byte.
            FileOpen(iFileNum, TQChar.File, OpenMode.Binary)

            '.masteriesAllowed==============
            FilePut(iFileNum, CByte(cboMasteriesAvailable.SelectedIndex), TQChar.locMasteriesAllowed)
            ' The in-memory count is updated only after the write returns, so if FilePut throws,
            ' TQChar keeps the old value.
            TQChar.MasteriesAllowed = cboMasteriesAvailable.SelectedIndex

        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while attempting to change masteries available.", "(Masteries Available Error)", Nothing)
        End Try

        ' The close sits outside the Try so the handle is released after a caught error as well as
        ' after success.
        FileClose(iFileNum)

    End Sub


    ' *** Level Me Up ***


    Private Sub cmdLevelMeUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLevelMeUp.Click
        If Not Exists(TQChar.File) Then Exit Sub

        CheckIsRunning()

        If MsgBox("This will take the level you enter and pump up your experience and available stat and skill points based on what you enter, are you sure you want to do this?" & vbNewLine & vbNewLine & "NOTE: This does NOT affect your attributes!  Attributes rise with the number of skill points you spend in masteries (not the skills)!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Level Me Up") = MsgBoxResult.No Then Exit Sub

        Dim iMaxLevel As Integer
        ' The IT flag selects the level cap: 75 when set, otherwise 65.
        If TQChar.IT Then iMaxLevel = 75 Else iMaxLevel = 65

        ' The current level is offered as the default; a cancelled or empty box returns "" and
        ' exits before any backup.
        Dim sLevel As String = InputBox("Please enter the level you wish to be below:", "Enter Level", TQChar.Level)
        If sLevel = "" Then Exit Sub
        If Not IsNumeric(sLevel) Then MsgBox("Input must be a valid number!") : Exit Sub
        ' IsNumeric accepts decimals and CInt rounds them (e.g. "12.5" becomes 12), so these
        ' checks and all later steps use the rounded value; the level must end up strictly above
        ' the current one and no higher than the cap.
        If CInt(sLevel) = TQChar.Level Then MsgBox("Level cannot equal to your current level!", MsgBoxStyle.OkOnly, "Error!") : Exit Sub
        If CInt(sLevel) < TQChar.Level Then MsgBox("Level cannot be BELOW your current level!", MsgBoxStyle.OkOnly, "Error!") : Exit Sub
        If CInt(sLevel) > iMaxLevel Then MsgBox("Level cannot be higher than the max level of " & iMaxLevel & "!", MsgBoxStyle.OkOnly, "Error!") : Exit Sub

        TQChar.BackupCharacter("levelmeupbak")

        Dim iFileNum As Integer

        Try

            iFileNum = FreeFile()

            FileOpen(iFileNum, TQChar.File, OpenMode.Binary)

            '.modifierPoints======================
            TQChar.ModifierPoints = TQChar.ModifierPoints + ((CInt(sLevel) - TQChar.Level) * 2)
            ' The gain is measured against the old Level, so this and the skill point step must
            ' run before Level is reassigned; raising from 10 to 15 adds 5 × 2 = 10 stat points
            ' here and 5 × 3 = 15 skill points below.
            FilePut(iFileNum, TQChar.ModifierPoints, TQChar.locModifierPoints)
            lblStatPoints.Text = TQChar.ModifierPoints

            '.skillPoints=========================
            TQChar.SkillPoints = TQChar.SkillPoints + ((CInt(sLevel) - TQChar.Level) * 3)
            FilePut(iFileNum, TQChar.SkillPoints, TQChar.locSkillPoints)
            lblSkillPoints.Text = TQChar.SkillPoints

            '.level===============================
            TQChar.Level = CInt(sLevel)
            ' The new level goes to both the level and max level offsets, and also to the player
            ' level offset when IT is set.
            FilePut(iFileNum, TQChar.Level, TQChar.locLevel)
            FilePut(iFileNum, TQChar.Level, TQChar.locMaxLevel)
            If TQChar.IT Then FilePut(iFileNum, TQChar.Level, TQChar.locPlayerLevel)
            lblLevel.Text = TQChar.Level

            '.experience=================================
            TQChar.Experience = TQChar.GetExperience(CInt(sLevel))
            ' Experience is replaced, not increased, with the value GetExperience gives for the
            ' new level.
            FilePut(iFileNum, TQChar.Experience, TQChar.locExperience)
            txtExperience.Text = TQChar.Experience

            'If level > X and masteries allowed is not already a certain number, set allowed to X reference
            If CInt(sLevel) > 7 And TQChar.MasteriesAllowed < 2 Then
                FilePut(iFileNum, CByte(2), TQChar.locMasteriesAllowed)
                TQChar.MasteriesAllowed = 2
                ' The flag is set before SelectedIndex changes so the combo's handler swallows
                ' this change instead of prompting and writing a second time.
                cboMasteriesAvailable.Tag = "1"
                cboMasteriesAvailable.SelectedIndex = 2
            ElseIf CInt(sLevel) > 1 And CInt(sLevel) < 8 And TQChar.MasteriesAllowed < 1 Then
                FilePut(iFileNum, CByte(1), TQChar.locMasteriesAllowed)
                TQChar.MasteriesAllowed = 1
                cboMasteriesAvailable.Tag = "1"
                cboMasteriesAvailable.SelectedIndex = 1
            End If

        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while attempting to level up character.", "(Level Me Up Error)", Nothing)
        End Try

        FileClose(iFileNum)

    End Sub


    ' * Remove/Restore Mastery One *


    Private Sub cmdResetMasteryOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetMasteryOne.Click
        If Not Exists(TQChar.File) Then Exit Sub
        ' Running total of points in the mastery's skills, used for the refund offers.
        Dim iMasteryOneSkillPoints As Long

        CheckIsRunning()

        Try

            Dim iFileNum As Integer

            ' The button caption chooses the mode: "Remove" marks the mastery for removal, and any
            ' other caption restores it.
            If cmdResetMasteryOne.Text = "Remove" Then
                If MsgBox("This will ""hide"" the current mastery from the game, your current skills will still be in the game and you CAN still use them, if you wish to cheat like this.  You can restore the removed mastery at any time within the Defiler until the character has been loaded into the game, at which point the game will remove the mastery marked for removal." & vbNewLine & vbNewLine & _
                "After the mastery is marked by the Defiler for removal you will be given the option to remove all skills associated with this mastery, as well as the option to have the skill points refunded and available for use again.  After the removal your character will be reloaded.  Are you sure you want to do this?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Remove Mastery?") = MsgBoxResult.No Then Exit Sub

                TQChar.BackupCharacter("mastery1removebak")

                'Remove All Skills
                If MsgBox("Do you wish to remove all skills associated with the " & TQChar.MasteryOne & " mastery?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Remove All Skills?") = MsgBoxResult.Yes Then

                    iFileNum = FreeFile()
                    FileOpen(iFileNum, TQChar.File, OpenMode.Binary)

                    ' Skills are indexed from 1. A skill belongs to this mastery when the
                    ' second-to-last backslash segment of its name matches MasteryOneTree,
                    ' ignoring case; e.g. "a\b\Tree\skill.dbr" splits into four parts, UBound is
                    ' 3, and part 2 is "Tree". Names without a backslash are skipped.
                    For i As Integer = 1 To TQChar.Skills()
                        'If instr is > 0, then skill name contains chr(92), therefore have split
                        If InStr(1, TQChar.GetSkillName(i), Chr(92)) Then
                            'Split into array
                            Dim sSkillNameSplit As Object = Split(TQChar.GetSkillName(i), Chr(92))
                            'Should be the second part, thus equal to mastery reference name
                            If LCase(sSkillNameSplit(UBound(sSkillNameSplit) - 1)) = LCase(TQChar.MasteryOneTree) Then
                                ' Writes the character "0" at the byte just past the skill name;
                                ' RestoreMastery later finds such skills by a name ending "0dbr"
                                ' and puts "." back at this same offset.
                                FilePut(iFileNum, CStr(0), TQChar.GetSkillLocation(i) + TQChar.GetSkillLength(i), False)
                                iMasteryOneSkillPoints += TQChar.GetSkillValue(i)
                            End If
                        End If
                    Next i
                    ' The loop also counted the mastery skill itself, so its points are taken out
                    ' here to keep the two refunds separate; e.g. a mastery at 10 with skills at 4
                    ' and 6 totals 20, leaving 10 for the associated refund.
                    iMasteryOneSkillPoints -= TQChar.GetSkillValue(TQChar.MasteryOneSkillNum)

                    'Refund associated skill points?
                    If MsgBox("Would you like the points (" & iMasteryOneSkillPoints & ") from the skills associated with the " & TQChar.MasteryOne & " mastery refunded to your character's total skill points pool?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Refund Associated Skill Points?") = MsgBoxResult.Yes Then TQChar.SkillPoints += iMasteryOneSkillPoints

                    'Refund mastery points?
                    If MsgBox("Would you like the points (" & TQChar.GetSkillValue(TQChar.MasteryOneSkillNum) & ") from the " & TQChar.MasteryOne & " mastery refunded to your character's total skill points pool?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Refund Mastery Points?") = MsgBoxResult.Yes Then TQChar.SkillPoints += TQChar.GetSkillValue(TQChar.MasteryOneSkillNum)
                    ' Skill points are written once after both questions, even when both refunds
                    ' were declined.
                    FilePut(iFileNum, TQChar.SkillPoints, TQChar.locSkillPoints)

                    FileClose(iFileNum)

                Else
                    iFileNum = FreeFile()
                    FileOpen(iFileNum, TQChar.File, OpenMode.Binary)
                    ' This branch marks only the mastery skill, and takes the offset from Len of
                    ' its name. The refund is written straight to the file without changing
                    ' TQChar.SkillPoints; the reload below picks it up.
                    FilePut(iFileNum, "0", TQChar.GetSkillLocation(TQChar.MasteryOneSkillNum) + Len(TQChar.GetSkillName(TQChar.MasteryOneSkillNum)), False)
                    If MsgBox("Would you like the points (" & TQChar.GetSkillValue(TQChar.MasteryOneSkillNum) & ") spent in the " & TQChar.MasteryOne & " mastery refunded?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Refund Mastery Points?") = MsgBoxResult.Yes Then FilePut(iFileNum, TQChar.GetSkillValue(TQChar.MasteryOneSkillNum) + TQChar.SkillPoints, TQChar.locSkillPoints)
                    FileClose(iFileNum)
                End If

            Else
                If MsgBox("This will restore the current mastery to your character, you will also be given the option to restore all skills associated with this mastery.  After the restoration your character will be reloaded.  Are you sure you want to do this?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Restore Mastery?") = MsgBoxResult.No Then Exit Sub

                TQChar.BackupCharacter("mastery1restorebak")

                ' The restore path marks no point changes here; RestoreMastery handles both the
                ' skills and the optional subtraction.
                RestoreMastery(TQChar.MasteryOneTree)
            End If

            'Reload character
            Dim sFile As String
            ' The path is kept in a local across Clear and assigned back, so LoadChar reads the
            ' same file and the in-memory state and labels reflect every write made above.
            sFile = TQChar.File
            TQChar.Clear()
            TQChar.File = sFile
            TQChar.LoadChar(False)

        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while attempting to remove/restore mastery one." & vbNewLine & vbNewLine & "Mastery: " & TQChar.MasteryOne, "(Mastery One Remove/Restore Error)", Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' The twin of cmdResetMasteryOne_Click for the second mastery.
    ''' </summary>
    Private Sub cmdResetMasteryTwo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetMasteryTwo.Click
        If Not Exists(TQChar.File) Then Exit Sub
        Dim iMasteryTwoSkillPoints As Long

        CheckIsRunning()

        Try

            Dim iFileNum As Integer

            If cmdResetMasteryTwo.Text = "Remove" Then
                If MsgBox("This will ""hide"" the current mastery from the game, your current skills will still be in the game and you CAN still use them, if you wish to cheat like this.  You can restore the removed mastery at any time within the Defiler until the character has been loaded into the game, at which point the game will remove the mastery marked for removal." & vbNewLine & vbNewLine & _
                "After the mastery is marked by the Defiler for removal you will be given the option to remove all skills associated with this mastery, as well as the option to have the skill points refunded and available for use again.  After the removal your character will be reloaded.  Are you sure you want to do this?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Remove Mastery?") = MsgBoxResult.No Then Exit Sub

                TQChar.BackupCharacter("mastery2removebak")

                'Remove All Skills
                If MsgBox("Do you wish to remove all skills associated with the " & TQChar.MasteryTwo & " mastery?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Remove All Skills?") = MsgBoxResult.Yes Then

                    iFileNum = FreeFile()
                    FileOpen(iFileNum, TQChar.File, OpenMode.Binary)

                    For i As Integer = 1 To TQChar.Skills()
                        'If instr is > 0, then skill name contains chr(92), therefore have split
                        If InStr(1, TQChar.GetSkillName(i), Chr(92)) Then
                            'Split into array
                            Dim sSkillNameSplit As Object = Split(TQChar.GetSkillName(i), Chr(92))
                            'Should be the second part, thus equal to mastery reference name
                            If LCase(sSkillNameSplit(UBound(sSkillNameSplit) - 1)) = LCase(TQChar.MasteryTwoTree) Then
                                FilePut(iFileNum, CStr(0), TQChar.GetSkillLocation(i) + TQChar.GetSkillLength(i), False)
                                iMasteryTwoSkillPoints += TQChar.GetSkillValue(i)
                            End If
                        End If
                    Next i
                    iMasteryTwoSkillPoints -= TQChar.GetSkillValue(TQChar.MasteryTwoSkillNum)

                    'Refund associated skill points?
                    If MsgBox("Would you like the points (" & iMasteryTwoSkillPoints & ") from the skills associated with the " & TQChar.MasteryTwo & " mastery refunded to your character's total skill points pool?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Refund Associated Skill Points?") = MsgBoxResult.Yes Then TQChar.SkillPoints += iMasteryTwoSkillPoints

                    'Refund mastery points?
                    If MsgBox("Would you like the points (" & TQChar.GetSkillValue(TQChar.MasteryTwoSkillNum) & ") from the " & TQChar.MasteryTwo & " mastery refunded to your character's total skill points pool?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Refund Mastery Points?") = MsgBoxResult.Yes Then TQChar.SkillPoints += TQChar.GetSkillValue(TQChar.MasteryTwoSkillNum)
                    FilePut(iFileNum, TQChar.SkillPoints, TQChar.locSkillPoints)

                    FileClose(iFileNum)

                Else
                    iFileNum = FreeFile()
                    FileOpen(iFileNum, TQChar.File, OpenMode.Binary)
                    FilePut(iFileNum, "0", TQChar.GetSkillLocation(TQChar.MasteryTwoSkillNum) + Len(TQChar.GetSkillName(TQChar.MasteryTwoSkillNum)), False)
                    If MsgBox("Would you like the points (" & TQChar.GetSkillValue(TQChar.MasteryTwoSkillNum) & ") spent in the " & TQChar.MasteryTwo & " mastery refunded?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Refund Mastery Points?") = MsgBoxResult.Yes Then FilePut(iFileNum, TQChar.GetSkillValue(TQChar.MasteryTwoSkillNum) + TQChar.SkillPoints, TQChar.locSkillPoints)
                    FileClose(iFileNum)
                End If

            Else
                If MsgBox("This will restore the current mastery to your character, you will also be given the option to restore all skills associated with this mastery.  After the restoration your character will be reloaded.  Are you sure you want to do this?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Restore Mastery?") = MsgBoxResult.No Then Exit Sub

                TQChar.BackupCharacter("mastery2restorebak")

                RestoreMastery(TQChar.MasteryTwoTree)
            End If

            'Reload character
            Dim sFile As String
            sFile = TQChar.File
            TQChar.Clear()
            TQChar.File = sFile
            TQChar.LoadChar(False)

        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while attempting to remove/restore mastery two." & vbNewLine & vbNewLine & "Mastery: " & TQChar.MasteryTwo, "(Mastery Two Remove/Restore Error)", Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Restores every skill of the given tree that carries the "0dbr" removal mark by writing "."
    ''' back through SetValue, then offers to subtract the restored points. It does not reload the
    ''' character; the caller reloads it afterwards.
    ''' </summary>
    Private Sub RestoreMastery(ByVal strMastery As String)
        Try
            'Restore All Skills
            Dim sSplit As Object
            Dim lSkillsPoints As Long

            ' The same tree test as the removal loop, so removal and restore pick the same skills.
            For x As Integer = 1 To TQChar.Skills()
                If InStr(TQChar.GetSkillName(x), Chr(92)) Then

                    sSplit = Split(TQChar.GetSkillName(x), Chr(92))

                    If LCase(sSplit(UBound(sSplit) - 1)) = LCase(strMastery) Then
                        ' Only skills carrying the removal mark are changed and counted, so skills
                        ' of this tree that were never removed add nothing to the subtraction.
                        If Strings.Right(TQChar.GetSkillName(x), 4) = "0dbr" Then
                            TQChar.SetValue(TQChar.GetSkillLocation(x) + TQChar.GetSkillLength(x), ".", "")
                            lSkillsPoints += TQChar.GetSkillValue(x)
                        End If
                    End If

                End If
            Next x

            If MsgBox("The mastery skill and all associated skills has been re-added to your character.  Would you like to subtract their skill's points level (" & lSkillsPoints & ") from your character's available skill points (" & TQChar.SkillPoints & ")?  (If this would lower the available points below zero, the available skill points will be zero.)", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "Subtract Skill Points?") = MsgBoxResult.Yes Then

                ' The result is clamped at zero; e.g. 8 available minus 12 restored writes 0,
                ' while 20 minus 12 writes 8.
                If TQChar.SkillPoints - lSkillsPoints > 0 Then
                    TQChar.SetValue(TQChar.locSkillPoints, CInt(TQChar.SkillPoints - lSkillsPoints), "")
                Else
                    TQChar.SetValue(TQChar.locSkillPoints, 0, "")
                End If

            End If

        Catch ex As Exception
            ' A failure here is reported and swallowed, so the caller still goes on to reload the
            ' character.
            ErrorEvent(ex, "Error occurred while attempting to restore mastery." & vbNewLine & vbNewLine & "Mastery: " & strMastery, "(Restore Mastery Error)", Nothing)
        End Try

    End Sub

End Class
