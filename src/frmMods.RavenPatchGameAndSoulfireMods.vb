Imports System.IO
Imports TQDefilerNET.modDeclarations
Imports TQDefilerNET.modOther
Imports TQDefilerNET.modPatcher
Imports TQDefilerNET.modChecksum

Partial Public Class frmMods
    Inherits System.Windows.Forms.Form

#Region "Form Variables"
#End Region

#Region "Titan Quest Mods"

    ''' <summary>
    ''' Handles the chance multiplier box together with chkRavenChestItems. Both mods live in the
    ''' same three regions of Game.dll, so this handler writes both values at once: the multiplier
    ''' from the prompt and the chest item count from chkRavenChestItems.Tag. Checked is read as the
    ''' state the user has just set.
    ''' </summary>
    Private Sub chkRavenChanceMultiplier_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkRavenChanceMultiplier.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim offset(2) As String, originalData(2) As String, patchData(2) As String, wildCards(8) As String, modifier As String

        ' offset(i) pairs with originalData(i) and patchData(i). offset(2) is also the base from
        ' which the value addresses in wildCards are derived. Only 1.30 and 1.20 have addresses, so
        ' any other version stops here before anything is touched.
        If frmMain.TQChar.Version = "1.30" Then
            offset(0) = "&H7AF6D"
            offset(1) = "&H7AF9A"
            offset(2) = "&H120F11"
        ElseIf frmMain.TQChar.Version = "1.20" Then
            offset(0) = "&H7AF19"
            offset(1) = "&H7AF46"
            offset(2) = "&H120E11"
        Else
            MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error!")
            Exit Sub
        End If
        tmrRefresh.Enabled = False
        If chkRavenChanceMultiplier.Checked = True Then
            ' InputBox returns an empty string when cancelled or left blank, which unchecks the
            ' box and leaves the file unchanged.
            modifier = InputBox("Please enter the unique chance multiplier below (2 to 50 are the only allowed values, a range of 2 to 5 is recommended):", "Unique Chance Multiplier (Chests)")
            If modifier = "" Then
                chkRavenChanceMultiplier.Checked = False
                tmrRefresh.Enabled = True
                Exit Sub
            End If

            ' The checks run in order: not numeric, then below 2, then above 50. Each failure
            ' unchecks the box and exits before Patcher is called.
            If IsNumeric(modifier) = False Then
                MsgBox("Input must be a valid number!")
                chkRavenChanceMultiplier.Checked = False
                tmrRefresh.Enabled = True
                Exit Sub
            End If

            If CDbl(modifier) < 2 Then
                MsgBox("Multiplier must be 2 to 50 and cannot be less than 2!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "Error!")
                chkRavenChanceMultiplier.Checked = False
                tmrRefresh.Enabled = True
                Exit Sub
            End If

            If CDbl(modifier) > 50 Then
                MsgBox("Multiplier must be 2 to 50 and cannot be greater than 50!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "Error!")
                chkRavenChanceMultiplier.Checked = False
                tmrRefresh.Enabled = True
                Exit Sub
            End If

            ' Only an accepted value reaches Tag. The chest items handler later reads it back as
            ' the multiplier.
            chkRavenChanceMultiplier.Tag = modifier
        Else
            ' The unchecked case uses 1 locally, so wildCards(1) becomes (1 - 1) * 77 = 0. Tag is not
            ' touched and keeps the last accepted multiplier.
            modifier = 1
        End If

        ' These search strings, and patchData(2) below, are repeated exactly in
        ' chkRavenChestItems_MouseUp. Any change has to be made in both handlers or the two will
        ' write different data to the same regions.
        originalData(0) = "8945688B4570894570"
        originalData(1) = "8B45F83B45FC74"
        originalData(2) = "0000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000"

        ' patchData(0) and patchData(1) depend on the version, while patchData(2) is shared. The
        ' version check above means only these two cases can reach this point.
        Select Case frmMain.TQChar.Version
            Case "1.30"
                patchData(0) = "E89F5F0A0090909090"
                patchData(1) = "E88F5F0A009075"
            Case "1.20"
                patchData(0) = "E8F35E0A0090909090"
                patchData(1) = "E8D75E0A009075"
        End Select

        ' The two parts are joined into one hex string that is written at offset(2).
        patchData(2) = "83C0008945688B457083C000518BC8B800000000F7E103C159894570"
        patchData(2) &= "C38B45F850535152B94D0000008B55703BD17C24294D7083C00C408A10B32E38D3740AB35C38D375F18BC8EBED418A11B05583457001EB04B0018AD038D05A595B58C3"

        ' wildCards is read in triples of address, value and a third entry: 2 for the multiplier
        ' and 1 for each item count. For 1.30 the base &H120F11 gives the addresses &H120F21,
        ' &H120F13 and &H120F1C.
        wildCards(0) = "&H" & Hex(CLng(offset(2)) + 16)
        ' The value is stored as a decimal string. A multiplier of 3 gives (3 - 1) * 77 = 154, and
        ' the upper limit 50 gives 49 * 77 = 3773.
        wildCards(1) = CLng((CInt(modifier) - 1) * 77)
        wildCards(2) = "2"
        wildCards(3) = "&H" & Hex(CLng(offset(2)) + 2)
        ' CInt of an unset Tag gives 0, so until the chest items box has accepted a value, both
        ' item-count entries are 0. The same count is written at base+2 and base+11.
        wildCards(4) = CByte(CInt(chkRavenChestItems.Tag))
        wildCards(5) = "1"
        wildCards(6) = "&H" & Hex(CLng(offset(2)) + 11)
        wildCards(7) = CByte(CInt(chkRavenChestItems.Tag))
        wildCards(8) = "1"

        ' Mode 0 is passed while either Raven box is checked, and mode 1 only when both are clear,
        ' because the shared regions serve both mods.
        If chkRavenChanceMultiplier.Checked = True Or chkRavenChestItems.Checked = True Then
            Call Patcher(frmMain.strGameDir & "\Game.dll", offset, originalData, patchData, wildCards, 0, False)
        Else
            Call Patcher(frmMain.strGameDir & "\Game.dll", offset, originalData, patchData, wildCards, 1, False)
        End If
    End Sub

    Private Sub chkRavenChanceMultiplier_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRavenChanceMultiplier.CheckedChanged
        If blnClearing = True And sender.checked = False Then Call chkRavenChanceMultiplier_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' sender.checked is late-bound. The box is passed on as sender, so the unchecked box takes the
    ''' click path of the MouseUp handler (no prompt, the files restored once both Raven boxes are
    ''' clear); Nothing would take its old-mod update path, which always writes the code.
    ''' </summary>
    Private Sub chkRavenChestItems_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRavenChestItems.CheckedChanged
        If blnClearing = True And sender.checked = False Then Call chkRavenChestItems_MouseUp(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Mirrors the multiplier handler for the chest item increase. It writes the same three
    ''' regions, but lists the wildCards triples in the opposite order: item counts first, multiplier
    ''' last. With a real sender it prompts for a value from 1 to 50. With Nothing it reuses Tag,
    ''' always patches in mode 0, and then shows the update message.
    ''' </summary>
    Sub chkRavenChestItems_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles chkRavenChestItems.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim offset(2) As String, originalData(2) As String, patchData(2) As String, wildCards(8) As String, modifier As String = ""

        If frmMain.TQChar.Version = "1.30" Then
            offset(0) = "&H7AF6D"
            offset(1) = "&H7AF9A"
            offset(2) = "&H120F11"
        ElseIf frmMain.TQChar.Version = "1.20" Then
            offset(0) = "&H7AF19"
            offset(1) = "&H7AF46"
            offset(2) = "&H120E11"
        Else
            MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error!")
            Exit Sub
        End If
        tmrRefresh.Enabled = False
        If chkRavenChestItems.Checked = True Then
            ' A Nothing sender marks a call from code rather than a click. No prompt is shown and
            ' the count already in Tag is written again.
            If Not sender Is Nothing Then
                modifier = InputBox("Please enter the increase in chest items below (1 to 50 are the only allowed values, a range of 1 to 5 is recommended):", "Increase Chest Items")
                If modifier = "" Then
                    chkRavenChestItems.Checked = False
                    tmrRefresh.Enabled = True
                    Exit Sub
                End If

                If IsNumeric(modifier) = False Then
                    MsgBox("Input must be a valid number!")
                    chkRavenChestItems.Checked = False
                    tmrRefresh.Enabled = True
                    Exit Sub
                End If

                ' As in the multiplier handler, each failed check unchecks the box and exits
                ' without patching.
                If CDbl(modifier) < 1 Then
                    MsgBox("Increase must be 1 to 50 and cannot be less than 1!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "Error!")
                    chkRavenChestItems.Checked = False
                    tmrRefresh.Enabled = True
                    Exit Sub
                End If

                If CDbl(modifier) > 50 Then
                    MsgBox("Increase must be 1 to 50 and cannot be greater than 50!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "Error!")
                    chkRavenChestItems.Checked = False
                    tmrRefresh.Enabled = True
                    Exit Sub
                End If

                ' Values from 11 to 50 are still accepted; this only shows a notice before
                ' patching continues.
                If CInt(modifier) > 10 Then
                    MsgBox("You have chosen to increase the number of items generated from a chest.  Please make sure that your computer can handle this increase in item generation, if you set this too high and kill Typhon for example, you may cause slowdown from the massive amount of calculation the game uses to generate all of the items that will drop from his essence.  Keep this in mind.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Fair Warning!")
                End If
            Else
                modifier = chkRavenChestItems.Tag
            End If

            chkRavenChestItems.Tag = modifier
        Else
            ' The unchecked case writes 0 to both item-count entries. Tag is not updated and keeps
            ' the last accepted count.
            modifier = "0"
        End If

        originalData(0) = "8945688B4570894570"
        originalData(1) = "8B45F83B45FC74"
        originalData(2) = "0000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000"

        Select Case frmMain.TQChar.Version
            Case "1.30"
                patchData(0) = "E89F5F0A0090909090"
                patchData(1) = "E88F5F0A009075"
            Case "1.20"
                patchData(0) = "E8F35E0A0090909090"
                patchData(1) = "E8D75E0A009075"
        End Select

        patchData(2) = "83C0008945688B457083C000518BC8B800000000F7E103C159894570"
        patchData(2) &= "C38B45F850535152B94D0000008B55703BD17C24294D7083C00C408A10B32E38D3740AB35C38D375F18BC8EBED418A11B05583457001EB04B0018AD038D05A595B58C3"

        ' These are the same addresses the multiplier handler uses. For 1.20 the base &H120E11
        ' gives &H120E13, &H120E1C and &H120E21. A count of 4 puts 4 in both wildCards(1) and
        ' wildCards(4).
        wildCards(0) = "&H" & Hex(CLng(offset(2)) + 2)
        wildCards(1) = CByte(CInt(modifier))
        wildCards(2) = "1"
        wildCards(3) = "&H" & Hex(CLng(offset(2)) + 11)
        wildCards(4) = CByte(CInt(modifier))
        wildCards(5) = "1"
        wildCards(6) = "&H" & Hex(CLng(offset(2)) + 16)
        ' The multiplier comes from chkRavenChanceMultiplier.Tag. For example, a Tag of 5 gives (5
        ' - 1) * 77 = 308.
        wildCards(7) = CLng((CInt(chkRavenChanceMultiplier.Tag) - 1) * 77)
        wildCards(8) = "2"

        ' After a mouse release, the mode follows both boxes exactly as in the multiplier handler.
        ' A Nothing sender skips that choice, always uses mode 0, and then reports the old mod as
        ' updated.
        If Not sender Is Nothing Then
            If chkRavenChestItems.Checked = True Or chkRavenChanceMultiplier.Checked = True Then
                Call Patcher(frmMain.strGameDir & "\Game.dll", offset, originalData, patchData, wildCards, 0, False)
            Else
                Call Patcher(frmMain.strGameDir & "\Game.dll", offset, originalData, patchData, wildCards, 1, False)
            End If
        Else
            Call Patcher(frmMain.strGameDir & "\Game.dll", offset, originalData, patchData, wildCards, 0, False)
            MsgBox("Old version of [Corvin's Unique Chance Multiplier/Increase Chest Items] mod was detected, update with new code complete.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Old Mod Detected")
        End If
    End Sub

    Private Sub chkITRavenChanceMultiplier_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITRavenChanceMultiplier.CheckedChanged
        If blnClearing = True And sender.checked = False Then Call chkITRavenChanceMultiplier_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The expansion's chance multiplier, as chkRavenChanceMultiplier_MouseUp: a checked box asks
    ''' the multiplier (2 to 50) and keeps it in Tag, an unchecked one writes 1; ITRavenPatch writes
    ''' it with the chest items' count, and removes the code once both boxes are clear.
    ''' </summary>
    Private Sub chkITRavenChanceMultiplier_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITRavenChanceMultiplier.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim modifier As String = "1"
        If frmMain.TQChar.ITVersion <> "1.10" Then
            MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error!")
            Exit Sub
        End If
        tmrRefresh.Enabled = False
        If chkITRavenChanceMultiplier.Checked = True Then
            modifier = InputBox("Please enter the unique chance multiplier below (2 to 50 are the only allowed values, a range of 2 to 5 is recommended):", "IT Unique Chance Multiplier (Chests)")
            If Not ITRavenValue(chkITRavenChanceMultiplier, modifier, 2, 50) Then Exit Sub
            chkITRavenChanceMultiplier.Tag = modifier
        End If
        ITRavenPatch(CInt(chkITRavenChestItems.Tag), CInt(modifier), chkITRavenChanceMultiplier.Checked Or chkITRavenChestItems.Checked)
    End Sub

    ''' <summary>
    ''' As for the base game, the box is passed on so that clearing takes the click path.
    ''' </summary>
    Private Sub chkITRavenChestItems_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITRavenChestItems.CheckedChanged
        If blnClearing = True And sender.checked = False Then Call chkITRavenChestItems_MouseUp(sender, Nothing)
    End Sub

    ''' <summary>
    ''' The expansion's chest items, as chkRavenChestItems_MouseUp: a click on a checked box asks
    ''' the count (1 to 50), an unchecked box writes 0. With Nothing as sender (CheckITMods, on
    ''' finding an old version of the code) the count in Tag is written with the new code and the
    ''' update is reported.
    ''' </summary>
    Public Sub chkITRavenChestItems_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITRavenChestItems.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim modifier As String = "0"
        If frmMain.TQChar.ITVersion <> "1.10" Then
            MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error!")
            Exit Sub
        End If
        tmrRefresh.Enabled = False
        If chkITRavenChestItems.Checked = True Then
            If Not sender Is Nothing Then
                modifier = InputBox("Please enter the increase in chest items below (1 to 50 are the only allowed values, a range of 1 to 5 is recommended):", "IT Increase Chest Items")
                If Not ITRavenValue(chkITRavenChestItems, modifier, 1, 50) Then Exit Sub
                If CInt(modifier) > 10 Then
                    MsgBox("You have chosen to increase the number of items generated from a chest.  Please make sure that your computer can handle this increase in item generation, if you set this too high and kill Typhon for example, you may cause slowdown from the massive amount of calculation the game uses to generate all of the items that will drop from his essence.  Keep this in mind.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Fair Warning!")
                End If
            Else
                modifier = chkITRavenChestItems.Tag
            End If
            chkITRavenChestItems.Tag = modifier
        End If
        If Not sender Is Nothing Then
            ITRavenPatch(CInt(modifier), CInt(chkITRavenChanceMultiplier.Tag), chkITRavenChestItems.Checked Or chkITRavenChanceMultiplier.Checked)
        Else
            ITRavenPatch(CInt(modifier), CInt(chkITRavenChanceMultiplier.Tag), True)
            MsgBox("Old version of [Corvin's Unique Chance Multiplier/Increase Chest Items] mod was detected, update with new code complete.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Old Mod Detected")
        End If
    End Sub

    ''' <summary>
    ''' Writes (blnOn) or removes the Raven code of the base-game handlers above in the expansion's
    ''' Game.dll, as the block at &amp;H14D36C whose item count (+2), multiplier (+16) and divisor 77
    ''' (+37) CheckITMods reads. The count also goes to +11, the multiplier as (x - 1) * 77. The code
    ''' holds no call sites for the expansion, so the block alone is written.
    ''' </summary>
    Private Sub ITRavenPatch(ByVal intItems As Integer, ByVal intMultiplier As Integer, ByVal blnOn As Boolean)
        ' Mode 0 writes the code, mode 1 the zeros.
        Dim intMode As Integer = 1
        If blnOn = True Then intMode = 0
        Call Patcher(frmMain.strITGameDir & "\Game.dll", New String() {"&H14D36C"}, New String() {"0000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000"}, _
                     New String() {"83C0008945688B457083C000518BC8B800000000F7E103C159894570" & "C38B45F850535152B94D0000008B55703BD17C24294D7083C00C408A10B32E38D3740AB35C38D375F18BC8EBED418A11B05583457001EB04B0018AD038D05A595B58C3"}, _
                     New String() {"&H14D36E", CByte(intItems), "1", "&H14D377", CByte(intItems), "1", "&H14D37C", CLng((intMultiplier - 1) * 77), "2"}, intMode, False)
    End Sub

    Private Sub chkITRavenExperienceMultiplier_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITRavenExperienceMultiplier.CheckedChanged, chkITRavenStatsPerLevel.CheckedChanged, chkITRavenSkillsPerLevel.CheckedChanged
        If blnClearing = True And sender.checked = False Then Call chkITRavenExperienceMultiplier_MouseUp(sender, Nothing)
    End Sub

    ''' <summary>
    ''' The expansion's experience multiplier, stat points and skill points per level: one value
    ''' byte each, at the offset CheckITMods reads (0 without the mod, 1 to 250 with it). A checked
    ''' box asks the value and writes it, an unchecked one writes 0.
    ''' </summary>
    Private Sub chkITRavenExperienceMultiplier_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITRavenExperienceMultiplier.MouseUp, chkITRavenStatsPerLevel.MouseUp, chkITRavenSkillsPerLevel.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim chk As CheckBox = sender, modifier As String = "1", strValue As String = "", strOffset As String = "", intMode As Integer = 1
        Select Case chk.Name
            Case "chkITRavenExperienceMultiplier"
                strValue = "experience multiplier"
                strOffset = "&H14D2FF"
            Case "chkITRavenStatsPerLevel"
                strValue = "stat points gained per level"
                strOffset = "&H14D331"
            Case "chkITRavenSkillsPerLevel"
                strValue = "skill points gained per level"
                strOffset = "&H14D361"
        End Select
        If frmMain.TQChar.ITVersion <> "1.10" Then
            MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error!")
            Exit Sub
        End If
        tmrRefresh.Enabled = False
        If chk.Checked = True Then
            modifier = InputBox("Please enter the " & strValue & " below (1 to 250 are the only allowed values):", "IT " & chk.Text)
            If Not ITRavenValue(chk, modifier, 1, 250) Then Exit Sub
            intMode = 0
        End If
        Call Patcher(frmMain.strITGameDir & "\Game.dll", New String() {strOffset}, New String() {"00"}, New String() {Strings.Right("0" & Hex(CInt(modifier)), 2)}, Nothing, intMode, False)
    End Sub

    ''' <summary>
    ''' True when strValue, entered for the IT Raven box chk, is a number from intMin to intMax. Else
    ''' (with a message unless the prompt was cancelled) the box is unchecked and the refresh timer
    ''' restarted, and the handler stops.
    ''' </summary>
    Private Function ITRavenValue(ByVal chk As CheckBox, ByVal strValue As String, ByVal intMin As Integer, ByVal intMax As Integer) As Boolean
        If IsNumeric(strValue) AndAlso CDbl(strValue) >= intMin AndAlso CDbl(strValue) <= intMax Then Return True
        If strValue <> "" Then MsgBox("Input must be a number from " & intMin & " to " & intMax & "!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "Error!")
        chk.Checked = False
        tmrRefresh.Enabled = True
        Return False
    End Function

#End Region

#Region "Titan Quest BYMS Priestess Mods"
    ''' <summary>
    ''' Like the other CheckedChanged handlers, this only acts while blnClearing is set and the box
    ''' has just been unchecked.
    ''' </summary>
    Private Sub chkSSPermanentPatchGame_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSSPermanentPatchGame.CheckedChanged
        If blnClearing = True And sender.checked = False Then Call chkSSPermanentPatchGame_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Toggles a five-byte edit in the game executable directly with VB file I/O instead of
    ''' Patcher. It refuses while the game window exists, identifies the version with
    ''' CreateGameChecksum, and reads four bytes at &amp;H3CB1 to choose between patch and unpatch.
    ''' After confirmation it writes one byte at each of five fixed positions. Any exception is
    ''' passed to ErrorEvent.
    ''' The refresh stops while it asks and writes, as in the other handlers, so the status check
    ''' neither opens the file held here nor sets the box again meanwhile.
    ''' </summary>
    Private Sub chkSSPermanentPatchGame_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkSSPermanentPatchGame.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Try
            tmrRefresh.Enabled = False
            Dim tqhWindow As Long, intCheckBytes As Integer, patchname As String, tQVersion As String, pBytes(4) As Byte
            ' FindWindow matches both the window class and the title. A nonzero handle means the
            ' game is running, so the file is left alone.
            tqhWindow = FindWindow("Titan Quest", "Titan Quest")
            If tqhWindow <> 0 Then
                Call MsgBox("Titan Quest cannot be running to apply this patch, this is a file patch not a memory patch!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "BelsaRia's TQ Defiler")
                Exit Sub
            End If

            If MsgBox("The first step in this process is to make sure that the game file(s) appear to be correct before patching, this may take a few minutes, continue?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "File Check") = MsgBoxResult.No Then Exit Sub

            ' The checksum string is compared against fixed values. Two values map to each
            ' supported version, each older listed version is refused with its own message, and
            ' anything else is rejected as unknown.
            Select Case CreateGameChecksum()
                Case "¥s[" & vbNullChar, "§sYð"
                    tQVersion = "1.30"
                Case ChrW(30) & "5Ü¤", "û4Þ´"
                    tQVersion = "1.20"
                Case "Õþàr"
                    Call MsgBox("Version 1.15 of Titan Quest cannot be patched by this feature!", MsgBoxStyle.OkOnly, "Game Version Error!")
                    Exit Sub
                Case "ç‡" & ChrW(17) & "6"
                    Call MsgBox("Version 1.11 of Titan Quest cannot be patched by this feature!", MsgBoxStyle.OkOnly, "Game Version Error!")
                    Exit Sub
                Case "‚xiÕ"
                    Call MsgBox("Version 1.08 of Titan Quest cannot be patched by this feature!", MsgBoxStyle.OkOnly, "Game Version Error!")
                    Exit Sub
                Case "ÿÉ" & ChrW(25) & "\"
                    Call MsgBox("Version 1.01 of Titan Quest cannot be patched by this feature!", MsgBoxStyle.OkOnly, "Game Version Error!")
                    Exit Sub
                Case Else
                    Call MsgBox("Your game version is unknown, cannot continue!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Game Version Error!")
                    Exit Sub
            End Select

            Dim FN As Integer
            ' Titan Quest.exe is tried before Titan QuestD.exe. If neither exists, the handler
            ' exits silently with no file open.
            FN = FreeFile()
            If Exists(frmMain.strGameDir & "\Titan Quest.exe") = True Then
                FileOpen(FN, CleanStr(frmMain.strGameDir & "\Titan Quest.exe"), OpenMode.Binary)
            ElseIf Exists(frmMain.strGameDir & "\Titan QuestD.exe") = True Then
                FileOpen(FN, CleanStr(frmMain.strGameDir & "\Titan QuestD.exe"), OpenMode.Binary)
            Else
                Exit Sub
            End If

            If tQVersion = "1.30" Then
                ' FileGet into an Integer reads four bytes starting at the 1-based byte position
                ' &H3CB1, in little-endian order. The first byte at that position is therefore the
                ' lowest byte of intCheckBytes.
                FileGet(FN, intCheckBytes, &H3CB1)
            ElseIf tQVersion = "1.20" Then
                FileGet(FN, intCheckBytes, &H3CB1)
            End If

            ' The two accepted values differ only in their lowest byte: -19708 is &HFFFFB304 and
            ' -19712 is &HFFFFB300. Patching writes &H0 there, so the next run reads -19712 and
            ' offers to unpatch, which writes &H4 back. Any other value means the file matches
            ' neither state, and nothing is written.
            Select Case intCheckBytes
                Case -19708
                    patchname = "patch"
                    pBytes(0) = &H0
                    pBytes(1) = &HE9
                    pBytes(2) = &H7D
                    pBytes(3) = &H0
                    pBytes(4) = &H90
                Case -19712
                    patchname = "unpatch"
                    pBytes(0) = &H4
                    pBytes(1) = &HF
                    pBytes(2) = &H84
                    pBytes(3) = &H7C
                    pBytes(4) = &H0
                Case Else
                    Call MsgBox("File check failed, bytes do not match for either enabling or disabling this feature, cancelling operation!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Critical Error!")
                    FileClose(FN)
                    Exit Sub
            End Select

            If MsgBox("Are you sure you want to " & patchname & " Titan Quest version " & tQVersion & " to bypass any character checks?  Make sure the version displayed in this message is correct before continuing!  The changes made to the game can be undone later by selecting this feature again.", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Are You Sure?") = MsgBoxResult.No Then
                FileClose(FN)
                Exit Sub
            End If

            ' pBytes(0) overwrites only the first of the four bytes read above. The other four
            ' bytes go to &H85C6, &H85C7, &H85C8 and &H85CB.
            If tQVersion = "1.20" Or tQVersion = "1.30" Then
                FilePut(FN, pBytes(0), &H3CB1)
                FilePut(FN, pBytes(1), &H85C6)
                FilePut(FN, pBytes(2), &H85C7)
                FilePut(FN, pBytes(3), &H85C8)
                FilePut(FN, pBytes(4), &H85CB)
            End If

            ' The file is closed before the success message, so the message appears only after
            ' every write has been done.
            FileClose(FN)
            Call MsgBox("Game was successfully " & patchname & "ed!", MsgBoxStyle.OkOnly, "Success!")
        Catch ex As Exception
            Call ErrorEvent(ex, "Failed to patch game.", "(Permanently Patch Game Error)", Nothing)
        Finally
            tmrRefresh.Enabled = True
        End Try
    End Sub

#End Region

#Region "Titan Quest Inferno: Soulfire Edition Mods"
#Region "Soulfire: Super Mods"
    Private Sub lblITSSDisplayAnger_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblITSSDisplayAnger.Click
        MsgBox("Mod Type: DLL" & vbCrLf & "Description: Displays the anger (or ""agro"") graphs of monsters that are aware of you.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub chkITSSIgnoreItemRequirements_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITSSIgnoreItemRequirements.CheckedChanged
        If blnClearing = True And sender.checked = False Then Call chkITSSIgnoreItemRequirements_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Makes two two-byte edits in the expansion's Game.dll. Each originalData string has the
    ''' same hex length as its patchData entry. Patcher receives offset, originalData and patchData
    ''' in its first three slots, followed by Nothing, mode -1 and False.
    ''' </summary>
    Private Sub chkITSSIgnoreItemRequirements_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles chkITSSIgnoreItemRequirements.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim offset(1) As String, originalData(1) As String, patchData(1) As String

        ' Only ITVersion 1.10 has addresses; every other value stops with the version message.
        If frmMain.TQChar.ITVersion = "1.10" Then
            offset(0) = "&HA49E9"
            offset(1) = "&HA46E6"
        Else
            MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error!")
            Exit Sub
        End If

        originalData(0) = "7D06"
        originalData(1) = "7A04"
        patchData(0) = "9090"
        patchData(1) = "9090"

        Call Patcher(frmMain.strITGameDir & "\Game.dll", offset, originalData, patchData, Nothing, -1, False)
    End Sub

    Private Sub chkITSSLesserFlyingBodies_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITSSLesserFlyingBodies.CheckedChanged
        If blnClearing = True And sender.checked = False Then Call chkITSSLesserFlyingBodies_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Patcher is called first with True as the last argument. If that returns 0, it is called
    ''' again with a second value in originalData(0) and False, keeping the same offset and
    ''' patchData.
    ''' </summary>
    Private Sub chkITSSLesserFlyingBodies_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITSSLesserFlyingBodies.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim offset(0) As String, originalData(0) As String, patchData(0) As String

        If frmMain.TQChar.ITVersion = "1.10" Then
            offset(0) = "&H38C44"
        Else
            MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error!")
            Exit Sub
        End If

        originalData(0) = "A0F016"
        patchData(0) = "081A18"

        If Patcher(frmMain.strITGameDir & "\Game.dll", offset, originalData, patchData, Nothing, -1, True) = 0 Then
            originalData(0) = "20D61A"
            Call Patcher(frmMain.strITGameDir & "\Game.dll", offset, originalData, patchData, Nothing, -1, False)
        End If
    End Sub

    Private Sub lblITSSLesserFlyingBodies_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblITSSLesserFlyingBodies.Click
        MsgBox("Mod Type: DLL" & vbCrLf & "Description: This does the opposite of Kellan's Super Flying Bodies mod.  Makes guys more or less fall when you hit them, useful for not having that loot fly over the edge!" & vbCrLf & vbCrLf & "NOTE: This mod is a modified version of Kellan's Super Flying Bodies mod.  As such only one mod can be active at any given time.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub chkITSSAllBags_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITSSAllBags.CheckedChanged
        If blnClearing = True And sender.checked = False Then Call chkITSSAllBags_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Uses the same two-offset pattern as the other expansion mods: a six-byte pair at offset(0)
    ''' and a four-byte pair at offset(1), each with matching hex lengths.
    ''' </summary>
    Private Sub chkITSSAllBags_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITSSAllBags.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim offset(1) As String, originalData(1) As String, patchData(1) As String

        If frmMain.TQChar.ITVersion = "1.10" Then
            offset(0) = "&HD8AF8"
            offset(1) = "&HD82D2"
        Else
            MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error!")
            Exit Sub
        End If

        originalData(0) = "85C07E10760E"
        originalData(1) = "3BC2720D"
        patchData(0) = "83C003909090"
        patchData(1) = "90909090"

        Call Patcher(frmMain.strITGameDir & "\Game.dll", offset, originalData, patchData, Nothing, -1, False)
    End Sub

    Private Sub lblITSSAllBags_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblITSSAllBags.Click
        MsgBox("Mod Type: DLL" & vbCrLf & "Description: This mod will allow any of your characters to receive all 3 extra inventory bags.  To use follow these directions:" & vbCrLf & "1)Enable the mod." & vbCrLf & "2)Run the game, enter the game with the character(s) you wish to gain the extra bags with.  The bags will not be visible...yet." & vbCrLf & "3)You can either click where the bags would be at this point to make them visible, or exit to the main menu and re-enter the game with that character again to set focus to the new bags." & vbCrLf & "4)Repeat with each character you want to do this with, then close the game and disable the mod.  If you do not disable the mod you will not be able to select any other bag until you do.", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Mod Information")
    End Sub

    ''' <summary>
    ''' Shows the same directions as the All Bags label by calling that handler directly.
    ''' </summary>
    Private Sub lblAllBagsDirections_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAllBagsDirections.Click
        Call lblITSSAllBags_Click(Me, e)
    End Sub

    ''' <summary>
    ''' Unlike the other CheckedChanged handlers, this one calls its MouseUp handler without Call.
    ''' The behaviour is the same: it runs only while blnClearing is set and the box has just been
    ''' unchecked.
    ''' </summary>
    Private Sub chkITRickSocketFix_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITRickSocketFix.CheckedChanged
        If blnClearing = True And sender.checked = False Then chkITRickSocketFix_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Changes one byte at each of two positions two bytes apart, in Engine.dll rather than
    ''' Game.dll.
    ''' </summary>
    Private Sub chkITRickSocketFix_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITRickSocketFix.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim offset(1) As String, originalData(1) As String, patchData(1) As String

        If frmMain.TQChar.ITVersion = "1.10" Then
            offset(0) = "&H164A0F"
            offset(1) = "&H164A11"
        Else
            MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error!")
            Exit Sub
        End If

        originalData(0) = "01"
        originalData(1) = "03"
        patchData(0) = "11"
        patchData(1) = "02"

        Call Patcher(frmMain.strITGameDir & "\Engine.dll", offset, originalData, patchData, Nothing, -1, False)
    End Sub
    ''' <summary>
    ''' Replays the RNG fix's MouseUp handler with Nothing arguments, but only while clearing and
    ''' only when the box has just been unchecked.
    ''' </summary>
    Private Sub chkITEJFuddRNGFix_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITEJFuddRNGFix.CheckedChanged
        If blnClearing = True And sender.checked = False Then chkITEJFuddRNGFix_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The pattern of the expansion handlers above for the mods of one site whose bytes are those
    ''' CheckITMods reads (its absent and installed values): version 1.10 only, else the
    ''' unsupported-version message; Patcher switches the bytes at strOffset of the game file.
    ''' </summary>
    Private Sub ITPatch(ByVal strFile As String, ByVal strOffset As String, ByVal strOld As String, ByVal strNew As String)
        If frmMain.TQChar.ITVersion = "1.10" Then
            Call Patcher(frmMain.strITGameDir & "\" & strFile, New String() {strOffset}, New String() {strOld}, New String() {strNew}, Nothing, -1, False)
        Else
            MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error!")
        End If
    End Sub

    Private Sub chkITSSRemoveSkillCooldown_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITSSRemoveSkillCooldown.CheckedChanged
        If blnClearing = True And sender.checked = False Then Call chkITSSRemoveSkillCooldown_MouseUp(Nothing, Nothing)
    End Sub

    Private Sub chkITSSRemoveSkillCooldown_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITSSRemoveSkillCooldown.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        ITPatch("Game.dll", "&HF9003", "E8BFF0FF", "90909090")
    End Sub

    Private Sub chkITSSMoneyNeverGoesDown_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITSSMoneyNeverGoesDown.CheckedChanged
        If blnClearing = True And sender.checked = False Then Call chkITSSMoneyNeverGoesDown_MouseUp(Nothing, Nothing)
    End Sub

    Private Sub chkITSSMoneyNeverGoesDown_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITSSMoneyNeverGoesDown.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        ITPatch("Game.dll", "&HC19C", "2B442404", "90909090")
    End Sub

    Private Sub chkITSSUnlimitedHealthPlayerMonsters_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITSSUnlimitedHealthPlayerMonsters.CheckedChanged
        If blnClearing = True And sender.checked = False Then Call chkITSSUnlimitedHealthPlayerMonsters_MouseUp(Nothing, Nothing)
    End Sub

    Private Sub chkITSSUnlimitedHealthPlayerMonsters_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITSSUnlimitedHealthPlayerMonsters.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        ITPatch("Game.dll", "&H1A996", "D8642404", "90909090")
    End Sub

    Private Sub chkITSSUnlimitedEnergyPlayerMonsters_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITSSUnlimitedEnergyPlayerMonsters.CheckedChanged
        If blnClearing = True And sender.checked = False Then Call chkITSSUnlimitedEnergyPlayerMonsters_MouseUp(Nothing, Nothing)
    End Sub

    Private Sub chkITSSUnlimitedEnergyPlayerMonsters_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITSSUnlimitedEnergyPlayerMonsters.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        ITPatch("Game.dll", "&H1A96E", "D9442404", "90909090")
    End Sub

    Private Sub chkITSSUndoMasteryAnytime_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITSSUndoMasteryAnytime.CheckedChanged
        If blnClearing = True And sender.checked = False Then Call chkITSSUndoMasteryAnytime_MouseUp(Nothing, Nothing)
    End Sub

    Private Sub chkITSSUndoMasteryAnytime_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITSSUndoMasteryAnytime.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        ITPatch("Tqit.exe", "&H93C2B", "74", "EB")
    End Sub

    Private Sub chkITSSNoArtifactIngredients_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITSSNoArtifactIngredients.CheckedChanged
        If blnClearing = True And sender.checked = False Then Call chkITSSNoArtifactIngredients_MouseUp(Nothing, Nothing)
    End Sub

    Private Sub chkITSSNoArtifactIngredients_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITSSNoArtifactIngredients.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        ITPatch("Tqit.exe", "&H684D9", "74", "90")
    End Sub

    Private Sub chkITSSRemoveReclaimCost_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITSSRemoveReclaimCost.CheckedChanged
        If blnClearing = True And sender.checked = False Then Call chkITSSRemoveReclaimCost_MouseUp(Nothing, Nothing)
    End Sub

    Private Sub chkITSSRemoveReclaimCost_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITSSRemoveReclaimCost.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        ITPatch("Game.dll", "&H1151B3", "7E", "EB")
    End Sub

    Private Sub chkITNoGoldDrops_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITNoGoldDrops.CheckedChanged
        If blnClearing = True And sender.checked = False Then Call chkITNoGoldDrops_MouseUp(Nothing, Nothing)
    End Sub

    Private Sub chkITNoGoldDrops_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITNoGoldDrops.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        ITPatch("Game.dll", "&H8245D", "0F84", "90E9")
    End Sub

    Private Sub chkITLoSSlowCastFix_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITLoSSlowCastFix.CheckedChanged
        If blnClearing = True And sender.checked = False Then Call chkITLoSSlowCastFix_MouseUp(Nothing, Nothing)
    End Sub

    Private Sub chkITLoSSlowCastFix_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITLoSSlowCastFix.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        ITPatch("Game.dll", "&H188", "B04A1A", "26B031")
    End Sub

    Private Sub chkITEJFuddRNGFix_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITEJFuddRNGFix.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        ITPatch("Engine.dll", "&H17751B", "00", "CC")
    End Sub

    Private Sub chkITMaxSoundFreezeTime_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITMaxSoundFreezeTime.CheckedChanged
        If blnClearing = True And sender.checked = False Then Call chkITMaxSoundFreezeTime_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Freeze time of day in the expansion's Engine.dll: the marker byte CheckITMods reads at
    ''' &amp;HE9E2 (8B without the mod, B9 with it) and, as the mod goes in, the entered time as the
    ''' Single it reads at &amp;HE9E3. The code holds no original bytes for the time, so removing the
    ''' mod writes the marker back alone.
    ''' </summary>
    Private Sub chkITMaxSoundFreezeTime_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITMaxSoundFreezeTime.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strTime As String = "0", intMode As Integer = 1
        If frmMain.TQChar.ITVersion <> "1.10" Then
            MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Error!")
            Exit Sub
        End If
        tmrRefresh.Enabled = False
        If chkITMaxSoundFreezeTime.Checked = True Then
            strTime = InputBox("Please enter the time of day to freeze below:", "IT Freeze Time Of Day")
            If IsNumeric(strTime) = False Then
                If strTime <> "" Then MsgBox("Input must be a valid number!")
                chkITMaxSoundFreezeTime.Checked = False
                tmrRefresh.Enabled = True
                Exit Sub
            End If
            intMode = 0
        End If
        Call Patcher(frmMain.strITGameDir & "\Engine.dll", New String() {"&HE9E2"}, New String() {"8B"}, New String() {"B9"}, New String() {"&HE9E3", strTime, "4"}, intMode, False)
    End Sub

    Private Sub lblITSSRemoveReclaimCost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblITSSRemoveReclaimCost.Click
        MsgBox("Mod Type: DLL" & vbCrLf & "Description: Removes the gold cost of reclaiming.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITEJFuddRNGFix_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblITEJFuddRNGFix.Click
        MsgBox("Mod Type: DLL (Engine.dll)" & vbCrLf & "Description: Fixes the game's random number generator (RNG).", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITRickSocketFix_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblITRickSocketFix.Click
        MsgBox("Mod Type: DLL (Engine.dll)" & vbCrLf & "Description: A socket fix that fixes magic efficiency.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITLoSSlowCastFix_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblITLoSSlowCastFix.Click
        MsgBox("Mod Type: DLL" & vbCrLf & "Description: Fixes slow casting.  Needs Patch.dll in the game folder.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Mod Information")
    End Sub

#End Region

#End Region

End Class
