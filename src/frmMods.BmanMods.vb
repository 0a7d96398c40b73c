Partial Public Class frmMods
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fires on every Checked change, whether it comes from a click or from code, but acts only
    ''' when blnClearing is set and the box has just become unchecked. The late-bound sender.checked
    ''' needs Option Strict Off. Passing Nothing for sender and e works because the routine below
    ''' reads neither.
    ''' </summary>
    Private Sub chkBmanPotionStacking_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBmanPotionStacking.CheckedChanged
        If blnClearing And sender.checked = False Then chkBmanPotionStacking_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' User clicks land here rather than in CheckedChanged, so the patch runs once per click.
    ''' strValues, strOldBytes and strNewBytes are parallel arrays. Entry i gives an offset in
    ''' Game.dll as a hex literal string, the bytes expected there, and the bytes that replace them,
    ''' each byte written as two hex digits.
    ''' </summary>
    Private Sub chkBmanPotionStacking_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkBmanPotionStacking.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strValues(1), strNewBytes(1), strOldBytes(1) As String

        ' Version is compared as an exact string, so only the six listed versions get offsets.
        ' Anything else, including an unset version, shows a warning and returns before Game.dll
        ' is touched. For 1.30 the two offsets are &HB42CE - &HB4264 = &H6A (106) bytes apart, and
        ' every listed version keeps that same gap.
        If frmMain.TQChar.Version = "1.30" Then
            strValues(0) = "&HB4264"
            strValues(1) = "&HB42CE"
        ElseIf frmMain.TQChar.Version = "1.20" Then
            strValues(0) = "&HB4200"
            strValues(1) = "&HB426A"
        ElseIf frmMain.TQChar.Version = "1.15" Then
            strValues(0) = "&HB3B1B"
            strValues(1) = "&HB3B85"
        ElseIf frmMain.TQChar.Version = "1.11" Then
            strValues(0) = "&HB4AC1"
            strValues(1) = "&HB4B2B"
        ElseIf frmMain.TQChar.Version = "1.08" Then
            strValues(0) = "&HB4E51"
            strValues(1) = "&HB4EBB"
        ElseIf frmMain.TQChar.Version = "1.01" Then
            strValues(0) = "&HB5062"
            strValues(1) = "&HB50CC"
        Else
            MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
            Exit Sub
        End If

        ' Each old and new pair has the same length, 12 hex digits (6 bytes) for the first pair
        ' and 6 digits (3 bytes) for the second. The replacement therefore never changes the
        ' file's length or shifts later bytes.
        strOldBytes(0) = "898678030000"
        strOldBytes(1) = "1BC040"

        strNewBytes(0) = "909090909090"
        strNewBytes(1) = "33C090"

        ' Only a result of 1 shows the stacking note; any other result returns silently.
        If Patcher(frmMain.strGameDir & "\Game.dll", strValues, strOldBytes, strNewBytes, Nothing, -1, False) = 1 Then MsgBox("Please note that large stacks of potions may cause your game to lag and various character functions to take longer as the game keeps track of each potion individually.  This effect will be more drastic on low-end computers!", MsgBoxStyle.Information, "Large Potion Quantities")
    End Sub

    ''' <summary>
    ''' Same clearing guard as the stacking box, routed to the relics-in-uniques routine.
    ''' </summary>
    Private Sub chkBmanRelicsInUniques_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBmanRelicsInUniques.CheckedChanged
        If blnClearing And sender.checked = False Then chkBmanRelicsInUniques_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Same shape as the stacking routine. It uses two 2-byte pairs whose offsets sit 5 bytes apart
    ''' in every version, for example &amp;H9755F - &amp;H9755A for 1.30.
    ''' </summary>
    Private Sub chkBmanRelicsInUniques_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkBmanRelicsInUniques.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strValues(1), strNewBytes(1), strOldBytes(1) As String

        If frmMain.TQChar.Version = "1.30" Then
            strValues(0) = "&H9755A"
            strValues(1) = "&H9755F"
        ElseIf frmMain.TQChar.Version = "1.20" Then
            strValues(0) = "&H974F6"
            strValues(1) = "&H974FB"
        ElseIf frmMain.TQChar.Version = "1.15" Then
            strValues(0) = "&H96E18"
            strValues(1) = "&H96E1D"
        ElseIf frmMain.TQChar.Version = "1.11" Then
            strValues(0) = "&H98113"
            strValues(1) = "&H98118"
        ElseIf frmMain.TQChar.Version = "1.08" Then
            strValues(0) = "&H983E5"
            strValues(1) = "&H983EA"
        ElseIf frmMain.TQChar.Version = "1.01" Then
            strValues(0) = "&H986F3"
            strValues(1) = "&H986F8"
        Else
            MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
            Exit Sub
        End If

        strOldBytes(0) = "7412"
        strOldBytes(1) = "740D"

        strNewBytes(0) = "9090"
        strNewBytes(1) = "9090"

        ' The result of Patcher is discarded, so this tweak shows no note in either direction.
        Patcher(frmMain.strGameDir & "\Game.dll", strValues, strOldBytes, strNewBytes, Nothing, -1, False)
    End Sub

    Private Sub chkBmanShowDamage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBmanShowDamage.CheckedChanged
        If blnClearing And sender.checked = False Then chkBmanShowDamage_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Patches three sites: one 6-byte pair and two 1-byte pairs. For 1.30 the offsets step by
    ''' &amp;H3B (59) and then &amp;H49 (73) bytes, and the same gaps hold for every listed version.
    ''' </summary>
    Private Sub chkBmanShowDamage_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkBmanShowDamage.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strValues(2), strNewBytes(2), strOldBytes(2) As String

        ' Holds Patcher's result so the follow-up, either a note or the pet-damage cleanup, can be
        ' chosen afterwards.
        Dim lngResult As Long

        If frmMain.TQChar.Version = "1.30" Then
            strValues(0) = "&H38A34"
            strValues(1) = "&H38A6F"
            strValues(2) = "&H38AB8"
        ElseIf frmMain.TQChar.Version = "1.20" Then
            strValues(0) = "&H38A26"
            strValues(1) = "&H38A61"
            strValues(2) = "&H38AAA"
        ElseIf frmMain.TQChar.Version = "1.15" Then
            strValues(0) = "&H3898F"
            strValues(1) = "&H389CA"
            strValues(2) = "&H38A13"
        ElseIf frmMain.TQChar.Version = "1.11" Then
            strValues(0) = "&H3858C"
            strValues(1) = "&H385C7"
            strValues(2) = "&H38610"
        ElseIf frmMain.TQChar.Version = "1.08" Then
            strValues(0) = "&H3863F"
            strValues(1) = "&H3867A"
            strValues(2) = "&H386C3"
        ElseIf frmMain.TQChar.Version = "1.01" Then
            strValues(0) = "&H387AC"
            strValues(1) = "&H387E7"
            strValues(2) = "&H38830"
        Else
            MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
            Exit Sub
        End If

        strOldBytes(0) = "0F85AD010000"
        strOldBytes(1) = "4C"
        strOldBytes(2) = "4C"

        strNewBytes(0) = "909090909090"
        strNewBytes(1) = "3C"
        strNewBytes(2) = "3C"

        lngResult = Patcher(frmMain.strGameDir & "\Game.dll", strValues, strOldBytes, strNewBytes, Nothing, -1, False)

        ' Results outside 1 to 2 skip both branches and show nothing. The messages treat 1 as the
        ' tweak having been switched on and 2 as it having been switched off.
        If lngResult <= 2 And lngResult >= 1 Then
            Select Case lngResult
                Case 1
                    MsgBox("Remember that you must have the 'Show Criticals' feature active in-game for this mod to do anything!", MsgBoxStyle.Information, "Mod Requirements")
                Case 2
                    ' The pet damage tweak relies on this one. When this tweak is removed while
                    ' that box is still checked, the box is cleared first so its state reads
                    ' unchecked, and then its own routine is run with Me as sender to undo that
                    ' patch as well; while clearing, unchecking the box has already run it.
                    If chkBmanShowPetDamage.Checked = True Then
                        MsgBox("Zed's 'Show Pet Damage' mod was active, the mod you disabled must be active in order for it to work.  Disabling Zed's 'Show Pet Damage' mod for you.", MsgBoxStyle.Information, "Mod Requirements")
                        chkBmanShowPetDamage.Checked = False
                        If Not blnClearing Then chkBmanShowPetDamage_MouseUp(Me, e)
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same clearing guard, routed to the relics-are-relative routine.
    ''' </summary>
    Private Sub chkBmanRelicsAreRelative_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBmanRelicsAreRelative.CheckedChanged
        If blnClearing And sender.checked = False Then chkBmanRelicsAreRelative_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Writes a single 2-byte pair at an offset chosen by version. Like the others, it returns
    ''' early with a warning on any unlisted version.
    ''' </summary>
    Private Sub chkBmanRelicsAreRelative_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkBmanRelicsAreRelative.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strValues(0), strNewBytes(0), strOldBytes(0) As String

        If frmMain.TQChar.Version = "1.30" Then
            strValues(0) = "&H9707C"
        ElseIf frmMain.TQChar.Version = "1.20" Then
            strValues(0) = "&H97018"
        ElseIf frmMain.TQChar.Version = "1.15" Then
            strValues(0) = "&H9693A"
        ElseIf frmMain.TQChar.Version = "1.11" Then
            strValues(0) = "&H97C35"
        ElseIf frmMain.TQChar.Version = "1.08" Then
            strValues(0) = "&H97F07"
        ElseIf frmMain.TQChar.Version = "1.01" Then
            strValues(0) = "&H98221"
        Else
            MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
            Exit Sub
        End If

        strOldBytes(0) = "32DB"

        strNewBytes(0) = "B301"

        ' The result is discarded, so no note follows either direction of this patch.
        Patcher(frmMain.strGameDir & "\Game.dll", strValues, strOldBytes, strNewBytes, Nothing, -1, False)
    End Sub

    ''' <summary>
    ''' Same clearing guard, routed to the relics-in-all routine.
    ''' </summary>
    Private Sub chkBmanRelicsInAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBmanRelicsInAll.CheckedChanged
        If blnClearing And sender.checked = False Then chkBmanRelicsInAll_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Uses two pairs whose offsets are 5 bytes apart in each version, for example &amp;H97271 -
    ''' &amp;H9726C for 1.30. The first pair is 3 bytes long and the second 2, and old and new
    ''' lengths match within each pair.
    ''' </summary>
    Private Sub chkBmanRelicsInAll_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkBmanRelicsInAll.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strValues(1), strNewBytes(1), strOldBytes(1) As String

        If frmMain.TQChar.Version = "1.30" Then
            strValues(0) = "&H9726C"
            strValues(1) = "&H97271"
        ElseIf frmMain.TQChar.Version = "1.20" Then
            strValues(0) = "&H97208"
            strValues(1) = "&H9720D"
        ElseIf frmMain.TQChar.Version = "1.15" Then
            strValues(0) = "&H96B2A"
            strValues(1) = "&H96B2F"
        ElseIf frmMain.TQChar.Version = "1.11" Then
            strValues(0) = "&H97E25"
            strValues(1) = "&H97E2A"
        ElseIf frmMain.TQChar.Version = "1.08" Then
            strValues(0) = "&H980F7"
            strValues(1) = "&H980FC"
        ElseIf frmMain.TQChar.Version = "1.01" Then
            strValues(0) = "&H98411"
            strValues(1) = "&H98416"
        Else
            MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
            Exit Sub
        End If

        strOldBytes(0) = "0F95C0"
        strOldBytes(1) = "32C0"

        strNewBytes(0) = "B00190"
        strNewBytes(1) = "EBF9"

        Patcher(frmMain.strGameDir & "\Game.dll", strValues, strOldBytes, strNewBytes, Nothing, -1, False)
    End Sub

    ''' <summary>
    ''' Same clearing guard, routed to the broken-items routine.
    ''' </summary>
    Private Sub chkBmanRemoveBrokenItems_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBmanRemoveBrokenItems.CheckedChanged
        If blnClearing And sender.checked = False Then chkBmanRemoveBrokenItems_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Writes one 2-byte pair at a version-specific offset and discards Patcher's result.
    ''' </summary>
    Private Sub chkBmanRemoveBrokenItems_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkBmanRemoveBrokenItems.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strValues(0), strNewBytes(0), strOldBytes(0) As String

        ' Versions 1.30 and 1.20 use the same offset &H1A55E, but they sit in separate branches.
        ' Editing one branch does not carry over to the other.
        If frmMain.TQChar.Version = "1.30" Then
            strValues(0) = "&H1A55E"
        ElseIf frmMain.TQChar.Version = "1.20" Then
            strValues(0) = "&H1A55E"
        ElseIf frmMain.TQChar.Version = "1.15" Then
            strValues(0) = "&H1A20A"
        ElseIf frmMain.TQChar.Version = "1.11" Then
            strValues(0) = "&H1A4DD"
        ElseIf frmMain.TQChar.Version = "1.08" Then
            strValues(0) = "&H1A27C"
        ElseIf frmMain.TQChar.Version = "1.01" Then
            strValues(0) = "&H1A2AA"
        Else
            MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
            Exit Sub
        End If

        strOldBytes(0) = "7408"

        strNewBytes(0) = "9090"

        Patcher(frmMain.strGameDir & "\Game.dll", strValues, strOldBytes, strNewBytes, Nothing, -1, False)
    End Sub

    ''' <summary>
    ''' Same clearing guard as the other boxes. The pet damage routine it calls is also run directly
    ''' by the show-damage routine when that tweak is removed, so it can be reached from a click,
    ''' from a reset, or from that dependency.
    ''' </summary>
    Private Sub chkBmanShowPetDamage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBmanShowPetDamage.CheckedChanged
        If blnClearing And sender.checked = False Then chkBmanShowPetDamage_MouseUp(Nothing, Nothing)
    End Sub
End Class
