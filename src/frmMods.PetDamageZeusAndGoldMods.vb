Partial Public Class frmMods
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on a mouse click rather than on CheckedChanged, so only a user click or an explicit
    ''' call applies this patch; it also pulls in the required show-damage mod when needed.
    ''' </summary>
    Private Sub chkBmanShowPetDamage_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkBmanShowPetDamage.MouseUp, chkDortadorShowPetDamage.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        ' Offset, expected bytes and replacement bytes are parallel arrays matched by index; here
        ' every array holds a single entry at index 0.
        Dim strOffset(0) As String
        Dim strNewBytes(0) As String
        Dim strOldBytes(0) As String
        ' Receives the value Patcher returns, which decides below whether the dependency mod gets
        ' turned on.
        Dim lngResult As Long

        ' Each supported version has its own offset into Game.dll, kept as a hex-literal string
        ' such as "&H38B46" for version 1.30; any version not listed here is rejected.
        If frmMain.TQChar.Version = "1.30" Then
            strOffset(0) = "&H38B46"
        ElseIf frmMain.TQChar.Version = "1.20" Then
            strOffset(0) = "&H38B38"
        ElseIf frmMain.TQChar.Version = "1.15" Then
            strOffset(0) = "&H38AA1"
        ElseIf frmMain.TQChar.Version = "1.11" Then
            strOffset(0) = "&H3869E"
        ElseIf frmMain.TQChar.Version = "1.08" Then
            strOffset(0) = "&H38751"
        ElseIf frmMain.TQChar.Version = "1.01" Then
            strOffset(0) = "&H388BE"
        Else
            ' Unknown versions exit before Patcher is called, so Game.dll is left untouched.
            MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
            Exit Sub
        End If
        ' The expected and replacement strings are both 12 hex digits, so the same count of bytes
        ' is checked and written at the offset.
        strOldBytes(0) = "0F8592000000"
        strNewBytes(0) = "909090909090"
        lngResult = Patcher(frmMain.strGameDir & "\Game.dll", strOffset, strOldBytes, strNewBytes, Nothing, -1, False)
        ' Only a Patcher result of 1 leads to the dependency check; any other result leaves the
        ' show-damage box alone.
        If lngResult = 1 Then
            If chkBmanShowDamage.Checked = False Then
                MsgBox("In order for this mod to work, you must have the 'Show Criticals' option in-game enabled, and have Dortador's 'Show All Damage' mod enabled.  Dortador's 'Show All Damage' mod will now be activated for you.", MsgBoxStyle.Information, "Mod Requirements")
                ' Checking the box does not apply that mod by itself, so its MouseUp handler is
                ' called next with the same mouse arguments to patch it in.
                chkBmanShowDamage.Checked = True
                chkBmanShowDamage_MouseUp(Me, e)
            End If
        End If
    End Sub

    Private Sub chkSSDisableZeusSpeech_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSSDisableZeusSpeech.CheckedChanged
        ' A programmatic uncheck during clearing is routed through the MouseUp routine, so the
        ' same Patcher call runs as for a click.
        If blnClearing = True And sender.checked = False Then
            ' Nothing is passed for both arguments because the MouseUp routine never reads sender
            ' or e.
            chkSSDisableZeusSpeech_MouseUp(Nothing, Nothing)
        End If
    End Sub

    Private Sub chkSSDisableZeusSpeech_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkSSDisableZeusSpeech.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strOffset(0) As String
        Dim strNewBytes(0) As String
        Dim strOldBytes(0) As String
        If frmMain.TQChar.Version = "1.30" Then
            strOffset(0) = "&H752C9"
        ElseIf frmMain.TQChar.Version = "1.20" Then
            strOffset(0) = "&H75275"
        ElseIf frmMain.TQChar.Version = "1.15" Then
            strOffset(0) = "&H7494C"
        ElseIf frmMain.TQChar.Version = "1.11" Then
            strOffset(0) = "&H74216"
        ElseIf frmMain.TQChar.Version = "1.08" Then
            strOffset(0) = "&H745E4"
        ElseIf frmMain.TQChar.Version = "1.01" Then
            strOffset(0) = "&H749B3"
        Else
            MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
            Exit Sub
        End If
        ' This mod checks and replaces a single byte at the chosen offset.
        strOldBytes(0) = "74"
        strNewBytes(0) = "EB"
        Patcher(frmMain.strGameDir & "\Game.dll", strOffset, strOldBytes, strNewBytes, Nothing, -1, False)
    End Sub

    Private Sub chkNoGoldDrops_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNoGoldDrops.CheckedChanged
        If blnClearing = True And sender.checked = False Then
            chkNoGoldDrops_MouseUp(Nothing, Nothing)
        End If
    End Sub

    Private Sub chkNoGoldDrops_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkNoGoldDrops.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        ' Gold drops take two independent patch sites, so every array has two slots and each
        ' version supplies both offsets.
        Dim strOffset(1) As String
        Dim strNewBytes(1) As String
        Dim strOldBytes(1) As String

        If frmMain.TQChar.Version = "1.30" Then
            strOffset(0) = "&H7AA64"
            strOffset(1) = "&H3C966"
        ElseIf frmMain.TQChar.Version = "1.20" Then
            strOffset(0) = "&H7AA10"
            strOffset(1) = "&H3C947"
        ElseIf frmMain.TQChar.Version = "1.15" Then
            strOffset(0) = "&H7A137"
            strOffset(1) = "&H3C88D"
        ElseIf frmMain.TQChar.Version = "1.11" Then
            strOffset(0) = "&H79A1D"
            strOffset(1) = "&H3BEC2"
        ElseIf frmMain.TQChar.Version = "1.08" Then
            strOffset(0) = "&H79D8D"
            strOffset(1) = "&H3C0A3"
        ElseIf frmMain.TQChar.Version = "1.01" Then
            strOffset(0) = "&H7A0EF"
            strOffset(1) = "&H3C5A2"
        Else
            MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
            Exit Sub
        End If
        strOldBytes(0) = "0F84"
        strOldBytes(1) = "0F"
        ' The second site's expected bytes differ by version: 1.20 expects "0F84" and every other
        ' version expects "0F85", while the replacement "90E9" is the same for both sites.
        If frmMain.TQChar.Version = "1.20" Then
            strOldBytes(1) &= "84"
        Else
            strOldBytes(1) &= "85"
        End If
        strNewBytes(0) = "90E9"
        strNewBytes(1) = "90E9"
        Patcher(frmMain.strGameDir & "\Game.dll", strOffset, strOldBytes, strNewBytes, Nothing, -1, False)
    End Sub

    ''' <summary>
    ''' The flying-bodies pair serves every base-game mod for which the code holds no bytes in any
    ''' version (flying bodies, rockin criticals, the BelsaRia mods without bytes, freeze time and
    ''' the Raven experience, stat and skill mods); CheckTQMods keeps their boxes disabled.
    ''' </summary>
    Private Sub chkDortadorFlyingBodies_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDortadorFlyingBodies.CheckedChanged, chkBmanFlyingBodies.CheckedChanged, chkBmanRockinCriticals.CheckedChanged, chkSSIgnoreItemRequirements.CheckedChanged, chkSSMoneyNeverGoesDown.CheckedChanged, chkSSRemoveDeathPenalty.CheckedChanged, chkSSRemoveSkillCooldown.CheckedChanged, chkSSUndoMasteryAnytime.CheckedChanged, chkSSUnlimitedEnergyPlayerMonsters.CheckedChanged, chkSSUnlimitedHealthPlayerMonsters.CheckedChanged, chkMaxSoundFreezeTime.CheckedChanged, chkRavenExperienceMultiplier.CheckedChanged, chkRavenStatsPerLevel.CheckedChanged, chkRavenSkillsPerLevel.CheckedChanged
        ' Same clearing rule as the other mods: the flying-bodies MouseUp routine runs only when
        ' clearing and the box has become unchecked.
        If blnClearing = True And sender.checked = False Then
            chkDortadorFlyingBodies_MouseUp(Nothing, Nothing)
        End If
    End Sub

    Private Sub chkDortadorFlyingBodies_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkDortadorFlyingBodies.MouseUp, chkBmanFlyingBodies.MouseUp, chkBmanRockinCriticals.MouseUp, chkSSIgnoreItemRequirements.MouseUp, chkSSMoneyNeverGoesDown.MouseUp, chkSSRemoveDeathPenalty.MouseUp, chkSSRemoveSkillCooldown.MouseUp, chkSSUndoMasteryAnytime.MouseUp, chkSSUnlimitedEnergyPlayerMonsters.MouseUp, chkSSUnlimitedHealthPlayerMonsters.MouseUp, chkMaxSoundFreezeTime.MouseUp, chkRavenExperienceMultiplier.MouseUp, chkRavenStatsPerLevel.MouseUp, chkRavenSkillsPerLevel.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
    End Sub

End Class
