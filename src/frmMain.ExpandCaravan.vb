Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.IO
Imports TQDefilerNET.modDeclarations
Imports TQDefilerNET.modOther
Imports TQDefilerNET.clsCharacter
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resizes the per-character caravan. It runs only when a character is loaded, at least one
    ''' caravan file exists and no game window is found. The user then picks a size through a chain
    ''' of yes/no prompts. Each file is backed up, patched as a temporary copy, given a new checksum
    ''' and then moved over the original.
    ''' </summary>
    Private Sub mnuCharacterExpandCaravan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCharacterExpandCaravan.Click
        If TQChar.File = "" Then
            MsgBox("A character must be selected before using this option!", MsgBoxStyle.Information, "No Character Selected!")
            Exit Sub
        End If

        ' Uses And, so the handler goes on when at least one of the two caravan files exists.
        If Exists(TQChar.GetCaravanFile1()) = False And Exists(TQChar.GetCaravanFile2()) = False Then
            MsgBox("No caravan files exist for this character yet!  Please load the character into the game first before using this option!", MsgBoxStyle.Information, "No Caravan Files!")
            Exit Sub
        End If

        Dim hWND As Long
        ' FindWindow returns zero when no window matches both the class and the title, so any
        ' nonzero handle blocks the edit.
        hWND = FindWindow("Titan Quest: Immortal Throne", "Titan Quest: Immortal Throne")
        If hWND <> 0 Then
            MsgBox("Titan Quest: Immortal Throne is currently running, this feature cannot be run while the character may be active!", MsgBoxStyle.Exclamation, "Game Running!")
            Exit Sub
        End If

        Dim NewSize(3) As Byte
        Dim CheckSumValue As Integer
        Dim OldCheckSum As Integer
        Dim strTempFile As String
        Dim FileNum As Integer
        Dim intLoop As Short
        Dim WantedBuffer As Byte
        Dim ex As Exception

        ' The first figure defaults to 8, so both expansions keep that width; for example, the
        ' first expansion gives 8X10. Only the max-size and starting-size branches set it
        ' explicitly.
        NewSize(0) = 8
        ' One file number is reused for every open in the loop below, which works because each
        ' FileOpen is paired with a FileClose before the next one.
        FileNum = FreeFile()

        Dim intAnswer As Integer
        intAnswer = MsgBox("This feature will allow you to give your character it's first expansion, second expansion, or even max the size of the caravan which normally is not allowed within the game (equivalent to the second expansion plus two extra columns on the right side of the caravan).  It can also be used to ""remove"" the character's expansions to return the caravan to its starting size.  Keep in mind this is character-specific and will only affect this character (" & TQChar.Name & ").  Do you wish to continue?" & vbNewLine & vbNewLine & "Starting Caravan Size=8X5" & vbNewLine & "1st Expansion=8X10" & vbNewLine & "2nd Expansion=8X15" & vbNewLine & "Max Size=10X15", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Expand Caravan Feature")
        If intAnswer = MsgBoxResult.No Then Exit Sub

        Dim ask1 As MsgBoxResult = MsgBox("Would you like the character to be given its first expansion?  Select no to see more options.", MsgBoxStyle.YesNo, "First Expansion")
        If ask1 = MsgBoxResult.Yes Then NewSize(2) = 10
        ' NewSize(2) still being zero means no size has been chosen yet, so each later prompt
        ' appears only when every earlier one was answered No.
        If NewSize(2) = 0 Then
            Dim ask2 As MsgBoxResult = MsgBox("Would you like the character to be given its second expansion?  Select no to see more options.", MsgBoxStyle.YesNo, "Second Expansion")
            If ask2 = MsgBoxResult.Yes Then NewSize(2) = 15
        End If

        If NewSize(2) = 0 Then
            Dim ask3 As MsgBoxResult = MsgBox("Would you like the character to be maxed out in size?  Select no to see more options.", MsgBoxStyle.YesNo, "Max Size")
            If ask3 = MsgBoxResult.Yes Then
                NewSize(0) = 10
                NewSize(2) = 15
            End If
        End If

        ' This is the last choice; answering No here is the only way to leave without touching any
        ' file.
        If NewSize(2) = 0 Then
            Dim ask4 As MsgBoxResult = MsgBox("Would you like to return the character's caravan to its starting size?", MsgBoxStyle.YesNo, "Starting Size")
            If ask4 = MsgBoxResult.Yes Then
                NewSize(0) = 8
                NewSize(2) = 5
            Else
                MsgBox("You cancelled all actions, nothing was done to the character.", MsgBoxStyle.Information, "Cancelled!")
                Exit Sub
            End If
        End If

        ' Backups are written with a resizebak suffix and overwrite any earlier backup, so only
        ' the state from just before the latest resize is kept.
        If Exists(TQChar.GetCaravanFile1()) Then My.Computer.FileSystem.CopyFile(TQChar.GetCaravanFile1(), TQChar.GetCaravanFile1() & "resizebak", True)
        If Exists(TQChar.GetCaravanFile2()) Then My.Computer.FileSystem.CopyFile(TQChar.GetCaravanFile2(), TQChar.GetCaravanFile2() & "resizebak", True)

        Try
            For intLoop = 0 To 1
                If intLoop = 0 Then
                    strTempFile = TQChar.GetCaravanFile1()
                Else
                    strTempFile = TQChar.GetCaravanFile2()
                End If
                ' A caravan file that does not exist yet is left as it is.
                If Not Exists(strTempFile) Then Continue For

                ' Edits go to a tmp copy, and the original is replaced only after the checksum is
                ' rewritten. An exception part-way through therefore leaves the original file
                ' unchanged.
                My.Computer.FileSystem.CopyFile(strTempFile, strTempFile & "tmp", True)
                FileOpen(FileNum, strTempFile & "tmp", OpenMode.Binary, OpenAccess.Default)
                ' Reads one byte at one-based position 53 (8*6+5) and uses its value as a base
                ' offset. For example, a byte value of 10 puts the first size figure at position
                ' 80 and the second at position 98.
                FileGet(FileNum, WantedBuffer, 8 * 6 + 5)
                FilePut(FileNum, NewSize(0), WantedBuffer + 70)
                FilePut(FileNum, NewSize(2), WantedBuffer + 88)
                ' The stored checksum is a 4-byte Integer at position 1. The size writes start at
                ' position 70 or later, so they can never overwrite it before it is read.
                FileGet(FileNum, OldCheckSum, 1)
                FileClose(FileNum)

                ' The checksum is computed over the already-patched tmp file, so it reflects the
                ' new size bytes. It is written back only when it differs from the stored value.
                CheckSumValue = CreateCaravanCheck(strTempFile & "tmp")
                If OldCheckSum <> CheckSumValue Then
                    FileOpen(FileNum, strTempFile & "tmp", OpenMode.Binary, OpenAccess.Default)
                    FilePut(FileNum, CheckSumValue, 1)
                    FileClose(FileNum)
                End If

                ' MoveFile with overwrite set to True replaces the original with the patched copy
                ' in one step.
                My.Computer.FileSystem.MoveFile(strTempFile & "tmp", strTempFile, True)
            Next

            MsgBox("Operation completed successfully!  " & TQChar.Name & "'s new caravan size is now " & NewSize(0) & "X" & NewSize(2) & "!", MsgBoxStyle.Information, "Success!")
        Catch ex
            ErrorEvent(ex, "Error occurred while attempting to expand caravan!", "(Expand Caravan Error)", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Resizes the shared storage using the same backup, patch, checksum and replace sequence as
    ''' the caravan handler. It needs no loaded character file, only the two winsys files under
    ''' ITCharPath, and it offers just two choices: max (9X15) or starting size (6X12). The
    ''' game-window check and the prompts come before the file-existence check.
    ''' </summary>
    Private Sub mnuCharacterExpandSS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCharacterExpandSS.Click
        Dim hWND As Long
        hWND = FindWindow("Titan Quest: Immortal Throne", "Titan Quest: Immortal Throne")
        If hWND <> 0 Then
            MsgBox("Titan Quest: Immortal Throne is currently running, this feature cannot be run while the files needed for modification may be active!", MsgBoxStyle.Exclamation, "Game Running!")
            Exit Sub
        End If

        Dim NewSize(3) As Byte
        Dim CheckSumValue As Integer
        Dim OldCheckSum As Integer
        Dim strTempFile As String
        Dim FileNum As Integer
        Dim intLoop As Integer
        Dim WantedBuffer As Byte
        Dim ex As Exception

        NewSize(0) = 6
        FileNum = FreeFile()

        Dim intAnswer As Integer
        intAnswer = MsgBox("This feature will allow you to max the size of the shared caravan storage which normally is not allowed within the game (gives three extra columns on the right side of the shared storage and three extra rows on the bottom).  It can also be used to ""remove"" this expansion to return the shared caravan storage to its starting size.  Do you wish to continue?" & vbNewLine & vbNewLine & "Starting Shared Storage Size=6X12" & vbNewLine & "Max Size=9X15", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Expand Shared Storage Feature")
        If intAnswer = MsgBoxResult.No Then Exit Sub

        Dim ask3 As MsgBoxResult = MsgBox("Would you like the shared storage to be maxed out in size?  Select no to see more options.", MsgBoxStyle.YesNo, "Max Size")
        If ask3 = MsgBoxResult.Yes Then
            NewSize(0) = 9
            NewSize(2) = 15
        End If

        If NewSize(2) = 0 Then
            Dim ask4 As MsgBoxResult = MsgBox("Would you like to return the shared storage to its starting size?", MsgBoxStyle.YesNo, "Starting Size")
            If ask4 = MsgBoxResult.Yes Then
                NewSize(0) = 6
                NewSize(2) = 12
            Else
                MsgBox("You cancelled all actions, nothing was done to the shared storage files.", MsgBoxStyle.Information, "Cancelled!")
                Exit Sub
            End If
        End If

        ' Unlike the caravan handler, this uses Or, so both files must exist before anything is
        ' backed up or patched.
        If Exists(CleanStr(TQChar.ITCharPath & "\Sys\winsys.dxb")) = False Or Exists(CleanStr(TQChar.ITCharPath & "\Sys\winsys.dxg")) = False Then
            MsgBox("One or more shared caravan files were not found!  Cancelling operation!", MsgBoxStyle.Exclamation, "File(s) Not Found!")
            Exit Sub
        End If

        If Exists(CleanStr(TQChar.ITCharPath & "\Sys\winsys.dxb")) Then My.Computer.FileSystem.CopyFile(CleanStr(TQChar.ITCharPath & "\Sys\winsys.dxb"), CleanStr(TQChar.ITCharPath & "\Sys\winsys.dxbresizebak"), True)
        If Exists(CleanStr(TQChar.ITCharPath & "\Sys\winsys.dxg")) Then My.Computer.FileSystem.CopyFile(CleanStr(TQChar.ITCharPath & "\Sys\winsys.dxg"), CleanStr(TQChar.ITCharPath & "\Sys\winsys.dxgresizebak"), True)

        Try
            For intLoop = 0 To 1
                If intLoop = 0 Then
                    strTempFile = CleanStr(TQChar.ITCharPath & "\Sys\winsys.dxb")
                Else
                    strTempFile = CleanStr(TQChar.ITCharPath & "\Sys\winsys.dxg")
                End If

                My.Computer.FileSystem.CopyFile(strTempFile, strTempFile & "tmp", True)
                FileOpen(FileNum, strTempFile & "tmp", OpenMode.Binary, OpenAccess.Default)
                ' Uses the same offset scheme as the caravan files: a base read from position 53,
                ' with the two size bytes at base + 70 and base + 88.
                FileGet(FileNum, WantedBuffer, 8 * 6 + 5)
                FilePut(FileNum, NewSize(0), WantedBuffer + 70)
                FilePut(FileNum, NewSize(2), WantedBuffer + 88)
                FileGet(FileNum, OldCheckSum, 1)
                FileClose(FileNum)

                CheckSumValue = CreateCaravanCheck(strTempFile & "tmp")
                If OldCheckSum <> CheckSumValue Then
                    FileOpen(FileNum, strTempFile & "tmp", OpenMode.Binary, OpenAccess.Default)
                    FilePut(FileNum, CheckSumValue, 1)
                    FileClose(FileNum)
                End If

                My.Computer.FileSystem.MoveFile(strTempFile & "tmp", strTempFile, True)
            Next

            MsgBox("Operation completed successfully!  New shared storage size is now " & NewSize(0) & "X" & NewSize(2) & "!", MsgBoxStyle.Information, "Success!")
        Catch ex
            ErrorEvent(ex, "Error occurred while attempting to expand shared storage!", "(Expand Shared Storage Error)", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Copies a region's check-all state onto that region's waypoint boxes and saves each one to
    ''' the character for the difficulty stored in fraSelectDifficulty.Tag. The regions use
    ''' zero-based waypoint ranges: 0-6 and 7-13 have seven waypoints each, while 14-21 and 22-29
    ''' have eight each.
    ''' </summary>
    Private Sub chkCheckAll_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCheckAllGreece.MouseUp, chkCheckAllEgypt.MouseUp, chkCheckAllOrient.MouseUp, chkCheckAllHades.MouseUp
        Dim i, intStart, intEnd As Short

        ' The sender's name is resolved late-bound, and the four Case values must match the
        ' Handles clause exactly for the range to be set.
        Select Case sender.name
            Case "chkCheckAllGreece"
                intStart = 0
                intEnd = 6
            Case "chkCheckAllEgypt"
                intStart = 7
                intEnd = 13
            Case "chkCheckAllOrient"
                intStart = 14
                intEnd = 21
            Case "chkCheckAllHades"
                intStart = 22
                intEnd = 29
        End Select

        Try
            For i = intStart To intEnd
                ' The +1 converts the zero-based waypoint index into the one-based Collection
                ' position.
                colCity(i + 1).Checked = sender.Checked
                ' The value saved comes from the box just set, so the form and the character data
                ' stay in step for each waypoint.
                TQChar.SetWaypoint(fraSelectDifficulty.Tag, i, colCity(i + 1).Checked)
            Next
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while attempting to check all.", "(CheckAll Error)", Nothing)
        End Try

        ' The counts are refreshed after the Try block, so the radio-button labels are updated
        ' even when a waypoint write failed part-way.
        optWPsNormal.Text = "Normal (" & TQChar.NumWaypointsNormal & ")"
        optWPsEpic.Text = "Epic (" & TQChar.NumWaypointsEpic & ")"
        optWPsLegendary.Text = "Legendary (" & TQChar.NumWaypointsLegendary & ")"
    End Sub

    ''' <summary>
    ''' Opens the mod manager after checking, in order, that a game path is usable, a game version
    ''' is set and the game DLLs can be opened for writing. The main form is hidden rather than
    ''' closed while the mod form is shown.
    ''' </summary>
    Private Sub mnuModsBy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModsBy.Click
        ' Stops when both paths are blank or when neither path exists; one usable path is enough
        ' to go on.
        If (strGameDir = "" And strITGameDir = "") Or (Exists(strGameDir) = False And Exists(strITGameDir) = False) Then
            MsgBox("You either have no game paths set for both TQ and IT, or neither of them exist.  Please make sure you set your game paths under the 'Main'-->'Settings...' menu before attempting to apply mods!", MsgBoxStyle.Critical, "Game Paths Not Set!")
            Exit Sub
        End If

        If TQChar.Version = "N/A" And TQChar.ITVersion = "N/A" Then
            MsgBox("You have no game versions set for either TQ or IT.  Please make sure you set your game versions under the 'Main'-->'Settings...' menu before attempting to apply mods!", MsgBoxStyle.Critical, "Game Versions Not Set!")
            Exit Sub
        End If

        Dim hWND As Long

        ' These window checks only show a warning; execution continues to the file test either
        ' way.
        hWND = FindWindow("Titan Quest", "Titan Quest")
        If hWND <> 0 Then
            MsgBox("Titan Quest must not be loaded before you try to mod it!", MsgBoxStyle.Exclamation, "BelsaRia's TQ Defiler")
        End If

        hWND = FindWindow("Titan Quest: Immortal Throne", "Titan Quest: Immortal Throne")
        If hWND <> 0 Then
            MsgBox("Titan Quest: Immortal Throne must not be loaded before you try to mod it!", MsgBoxStyle.Exclamation, "BelsaRia's TQ Defiler")
        End If

        Dim intFile As Integer
        Dim ex As Exception
        intFile = FreeFile()

        ' Each existing game.dll is opened for appending, which writes nothing and keeps its bytes,
        ' and closed straight away as an access test.
        ' Any exception from either file ends the handler before frmMods is shown.
        Try
            If Exists(TQChar.TQCharPath & "\game.dll") Then
                FileOpen(intFile, TQChar.TQCharPath & "\game.dll", OpenMode.Append)
                FileClose(intFile)
            End If

            If Exists(TQChar.ITCharPath & "\game.dll") Then
                FileOpen(intFile, TQChar.ITCharPath & "\game.dll", OpenMode.Append)
                FileClose(intFile)
            End If
        Catch ex
            MsgBox("The Defiler.NET failed to open the files needed for modification successfully.  This occurs when Vista UAC or XP file protection has blocked this program from opening the file.  You must run the Defiler.NET with administrator privileges in order to apply/remove mods!", MsgBoxStyle.Critical, "File Check Failed!")
            Exit Sub
        End Try

        frmMods.Show()
        frmMods.Focus()
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the selected skill's record name and level. lstSkillsIndex is a hidden list kept
    ''' parallel to lstSkills, and its item at the same position is the key passed to the
    ''' character's skill getters.
    ''' </summary>
    Private Sub lstSkills_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSkills.SelectedIndexChanged
        ' A SelectedIndex of -1 (nothing selected, for example while the list is being cleared)
        ' would make the parallel lookup fail, so the handler returns first.
        If lstSkills.SelectedIndex = -1 Then Exit Sub

        lblSkillRecord.Text = TQChar.GetSkillName(lstSkillsIndex.Items(lstSkills.SelectedIndex))
        lblSkillLevel.Text = TQChar.GetSkillValue(lstSkillsIndex.Items(lstSkills.SelectedIndex))

        ' A record name ending in 0dbr switches the button to Re-Add and hides the level change.
        ' Any other suffix is treated as an active skill that can be deleted or re-levelled.
        If Strings.Right(lblSkillRecord.Text, 4) <> "0dbr" Then
            cmdDeleteSkill.Text = "Delete Skill"
            cmdChangeSkillLevel.Visible = True
        Else
            cmdDeleteSkill.Text = "Re-Add Skill"
            cmdChangeSkillLevel.Visible = False
        End If

        cmdDeleteSkill.Enabled = True
    End Sub

    Private Sub rtfLatestNews_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles rtfLatestNews.LinkClicked
        OpenWeb(e.LinkText)
    End Sub

    Private Sub sysIcon_BalloonTipClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sysIcon.BalloonTipClicked
        MsgBox("Don't touch me it tickles!", MsgBoxStyle.Critical, "Ahhhhh!")
    End Sub

    ''' <summary>
    ''' Writes a new character level after validating it against a cap of 75 when TQChar.IT is true
    ''' and 65 otherwise. The handler returns silently when the character file does not exist.
    ''' </summary>
    Private Sub cmdChangeLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeLevel.Click
        If Exists(TQChar.File) = False Then Exit Sub

        Dim intMaxLevel As Short
        Dim strAnswer As String

        Call CheckIsRunning()
        MsgBox("Please note that just changing the character's level does not affect the character's experience.  If you change from lvl 1 to lvl 30, you will have to gain 30 levels of experience to get to lvl 31.  Please use the 'Level Me Up...' button if this isn't the desired effect you want.", MsgBoxStyle.Information, "Character Level Change")

        If TQChar.IT Then intMaxLevel = 75 Else intMaxLevel = 65
        strAnswer = InputBox("Please enter the level you wish to have below (Min: 1  Max: " & intMaxLevel & "):" & vbNewLine & vbNewLine & "NOTE: If one does not exist already, a backup file will be created for you (player.bak).  This will delete the character's 'Backup' folder however!", "Level", lblLevel.Text)
        ' InputBox returns an empty string on Cancel, so cancelling and clearing the box both exit
        ' here.
        If strAnswer = "" Then Exit Sub

        ' The checks run in order: numeric, same as the current level, above the cap, then below
        ' 1. CInt rounds, so an entry of 12.6 is treated as level 13.
        If Not IsNumeric(strAnswer) Then
            MsgBox("Input must be a valid number!")
            Exit Sub
        ElseIf CInt(strAnswer) = CInt(lblLevel.Text) Then
            Exit Sub
        ElseIf CInt(strAnswer) > intMaxLevel Then
            MsgBox("Level cannot be greater than " & intMaxLevel & "!", MsgBoxStyle.OkOnly, "Maximum")
            Exit Sub
        ElseIf CInt(strAnswer) < 1 Then
            MsgBox("Level cannot be less than 1!", MsgBoxStyle.OkOnly, "Minimum")
            Exit Sub
        End If

        Try
            ' Only this first write passes levelbak as the third argument; the other writes pass
            ' an empty string.
            TQChar.SetValue(TQChar.locLevel, CInt(strAnswer), "levelbak")
            TQChar.SetValue(TQChar.locMaxLevel, CInt(strAnswer), "")
            ' locPlayerLevel is written only for IT characters, while the level and max-level
            ' locations are written for every character.
            If TQChar.IT = True Then TQChar.SetValue(TQChar.locPlayerLevel, CInt(strAnswer), "")

            ' The in-memory level and the label are updated only after all writes succeed, so a
            ' failed write leaves the displayed level unchanged.
            TQChar.Level = CInt(strAnswer)
            lblLevel.Text = Format(CInt(strAnswer), "#,##0")
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while attempting to change level.", "(Level Error)", Nothing)
        End Try
    End Sub

End Class
