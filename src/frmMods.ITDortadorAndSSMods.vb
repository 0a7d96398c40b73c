Partial Public Class frmMods
    Inherits System.Windows.Forms.Form

    #Region "Initial Tab - Super Secret Cheats"

    ''' <summary>
    ''' Every patch handler has the same shape. It picks offsets for the selected game version,
    ''' where only "1.10" is known and any other value shows a warning and returns before any file
    ''' is touched. It then passes parallel arrays to Patcher, where index i of strOffset, strCheck
    ''' and strPatch describes one site. Here a single two-byte site at &amp;H45A41 in Game.dll is
    ''' checked and patched.
    ''' </summary>
    Private Sub chkITSSDisplayAnger_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITSSDisplayAnger.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strOffset As String()
        Dim strPatch As String()
        Dim strCheck As String()
        ' ReDim to upper bound 0 gives one slot per array, so one site. The check and patch
        ' strings at the same index have the same byte length: "740B" and "9090" are both two
        ' bytes.
        ReDim strOffset(0), strCheck(0), strPatch(0)
        ' ITVersion is compared as text, so a value such as "1.1" or "1.10 " falls through to the
        ' Case Else warning and nothing is patched.
        Select Case frmMain.TQChar.ITVersion
            Case "1.10"
                strOffset(0) = "&H45A41"
            Case Else
                MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
                Exit Sub
        End Select
        strCheck(0) = "740B"
        strPatch(0) = "9090"
        Patcher(frmMain.strITGameDir & "\Game.dll", strOffset, strCheck, strPatch)
    End Sub

    #End Region

    #Region "Initial Tab - Dortador Removed Content Mod"

    ''' <summary>
    ''' CheckedChanged handlers act only when blnClearing is set and the box has just become
    ''' unchecked. That sends a programmatic uncheck through the same MouseUp code a click uses.
    ''' </summary>
    Private Sub chkITDortadorRelicsInUniques_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITDortadorRelicsInUniques.CheckedChanged, chkITBmanRelicsInUniques.CheckedChanged
        If blnClearing And sender.Checked = False Then chkITDortadorRelicsInUniques_MouseUp(Nothing, Nothing)
    End Sub

    Private Sub chkITDortadorRelicsInUniques_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITDortadorRelicsInUniques.MouseUp, chkITBmanRelicsInUniques.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strOffset As String()
        Dim strPatch As String()
        Dim strCheck As String()
        ' There are two sites five bytes apart, at &HAAA43 and &HAAA48. Each has its own two-byte
        ' check and patch, and Patcher receives both in one call.
        ReDim strOffset(1), strCheck(1), strPatch(1)
        Select Case frmMain.TQChar.ITVersion
            Case "1.10"
                strOffset(0) = "&HAAA43"
                strOffset(1) = "&HAAA48"
            Case Else
                MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
                Exit Sub
        End Select
        strCheck(0) = "7412"
        strCheck(1) = "740D"
        strPatch(0) = "9090"
        strPatch(1) = "9090"
        Patcher(frmMain.strITGameDir & "\Game.dll", strOffset, strCheck, strPatch)
    End Sub

    Private Sub chkITDortadorShowDamage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITDortadorShowDamage.CheckedChanged, chkITBmanShowDamage.CheckedChanged
        If blnClearing And sender.checked = False Then chkITDortadorShowDamage_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' There are three sites: six bytes at &amp;H38EAB and single bytes at &amp;H38EEA and
    ''' &amp;H38F3B. Patcher's result also drives the link with the pet damage mod below.
    ''' </summary>
    Private Sub chkITDortadorShowDamage_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITDortadorShowDamage.MouseUp, chkITBmanShowDamage.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strOffset As String()
        Dim strPatch As String()
        Dim strCheck As String()
        ReDim strOffset(2), strCheck(2), strPatch(2)
        ' Receives Patcher's numeric result, which selects the follow-up message and the action on
        ' the pet damage box.
        Dim lngResult As Long
        Select Case frmMain.TQChar.ITVersion
            Case "1.10"
                strOffset(0) = "&H38EAB"
                strOffset(1) = "&H38EEA"
                strOffset(2) = "&H38F3B"
            Case Else
                MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
                Exit Sub
        End Select

        ' The check and patch at index 0 are both six bytes and share their first two, so only the
        ' last four differ.
        strCheck(0) = "0F85AC010000"
        strCheck(1) = "4C"
        strCheck(2) = "4C"

        strPatch(0) = "0F8537000000"
        strPatch(1) = "3C"
        strPatch(2) = "3C"

        lngResult = Patcher(frmMain.strITGameDir & "\Game.dll", strOffset, strCheck, strPatch)
        ' Judging by the messages, the code treats 1 as the mod switched on and 2 as the mod
        ' switched off. Any other result, such as 0, skips both follow-ups.
        If lngResult <= 2 AndAlso lngResult >= 1 Then
            Select Case lngResult
                Case 1
                    MsgBox("Remember that you must have the 'Show Criticals' feature active in-game for this mod to do anything!", MsgBoxStyle.Information, "Mod Requirements")
                Case 2
                    ' When this mod is switched off while pet damage is checked, the pet damage
                    ' box is unchecked and its MouseUp runs, so its bytes go through Patcher too.
                    ' That handler calls back here only on a result of 1 with this box unchecked.
                    If chkITBmanShowPetDamage.Checked = True Then
                        MsgBox("Dortador's 'Show Pet Damage' mod was active, the mod you disabled must be active in order for it to work.  Disabling Dortador's 'Show Pet Damage' mod for you.", MsgBoxStyle.Information, "Mod Requirements")
                        ' Setting Checked raises the pet damage box's CheckedChanged, which
                        ' patches only while blnClearing is set. Outside clearing, the explicit
                        ' MouseUp call on the next line does the patching, so the pet damage bytes
                        ' are switched once either way.
                        chkITBmanShowPetDamage.Checked = False
                        ' e is passed straight through and is Nothing when this handler was itself
                        ' entered from CheckedChanged.
                        If Not blnClearing Then chkITDortadorShowPetDamage_MouseUp(Me, e)
                    End If
            End Select
        End If
    End Sub

    Private Sub chkITDortadorShowPetDamage_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITDortadorShowPetDamage.CheckedChanged, chkITBmanShowPetDamage.CheckedChanged
        If blnClearing And sender.checked = False Then chkITDortadorShowPetDamage_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' This handler patches one two-byte site at &amp;H38FD6. Its message says the mod needs the
    ''' 'Show All Damage' mod, so a result of 1 with the damage box unchecked turns that box on and
    ''' runs its patch as well.
    ''' </summary>
    Private Sub chkITDortadorShowPetDamage_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITDortadorShowPetDamage.MouseUp, chkITBmanShowPetDamage.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strOffset As String()
        Dim strPatch As String()
        Dim strCheck As String()
        ReDim strOffset(0), strCheck(0), strPatch(0)
        Dim lngResult As Long
        Select Case frmMain.TQChar.ITVersion
            Case "1.10"
                strOffset(0) = "&H38FD6"
            Case Else
                MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
                Exit Sub
        End Select
        strCheck(0) = "757C"
        strPatch(0) = "9090"
        lngResult = Patcher(frmMain.strITGameDir & "\Game.dll", strOffset, strCheck, strPatch)
        ' Only a result of 1 triggers the dependency; any other result leaves the damage box
        ' untouched.
        If lngResult = 1 Then
            If chkITBmanShowDamage.Checked = False Then
                MsgBox("In order for this mod to work, you must have the 'Show Criticals' option in-game enabled, and have Dortador's 'Show All Damage' mod enabled.  Dortador's 'Show All Damage' mod will now be activated for you.", MsgBoxStyle.Information, "Mod Requirements")
                chkITBmanShowDamage.Checked = True
                ' The damage handler then gets its own result and shows its in-game option
                ' reminder on 1. So enabling pet damage here can show two messages in a row.
                chkITDortadorShowDamage_MouseUp(Me, e)
            End If
        End If
    End Sub

    Private Sub chkITDortadorRelicsInAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITDortadorRelicsInAll.CheckedChanged, chkITBmanRelicsInAll.CheckedChanged
        If blnClearing And sender.checked = False Then chkITDortadorRelicsInAll_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' There are two sites. The first covers the three bytes &amp;HAA71E to &amp;HAA720, and the
    ''' second starts at &amp;HAA723, so they do not overlap. The check and patch stay equal in
    ''' length at each index: three bytes at the first site, two at the second.
    ''' </summary>
    Private Sub chkITDortadorRelicsInAll_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITDortadorRelicsInAll.MouseUp, chkITBmanRelicsInAll.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strOffset As String()
        Dim strPatch As String()
        Dim strCheck As String()
        ReDim strOffset(1), strCheck(1), strPatch(1)
        Select Case frmMain.TQChar.ITVersion
            Case "1.10"
                strOffset(0) = "&HAA71E"
                strOffset(1) = "&HAA723"
            Case Else
                MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
                Exit Sub
        End Select
        strCheck(0) = "0F95C0"
        strCheck(1) = "32C0"
        strPatch(0) = "B00190"
        strPatch(1) = "EBF9"
        Patcher(frmMain.strITGameDir & "\Game.dll", strOffset, strCheck, strPatch)
    End Sub

    Private Sub chkITDortadorRelicsAreRelative_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITDortadorRelicsAreRelative.CheckedChanged, chkITBmanRelicsAreRelative.CheckedChanged
        If blnClearing And sender.checked = False Then chkITDortadorRelicsAreRelative_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' One two-byte site at &amp;HAA52E, with a check and patch of equal length.
    ''' </summary>
    Private Sub chkITDortadorRelicsAreRelative_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITDortadorRelicsAreRelative.MouseUp, chkITBmanRelicsAreRelative.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strOffset As String()
        Dim strPatch As String()
        Dim strCheck As String()
        ReDim strOffset(0), strCheck(0), strPatch(0)
        Select Case frmMain.TQChar.ITVersion
            Case "1.10"
                strOffset(0) = "&HAA52E"
            Case Else
                MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
                Exit Sub
        End Select
        strCheck(0) = "32DB"
        strPatch(0) = "B301"
        Patcher(frmMain.strITGameDir & "\Game.dll", strOffset, strCheck, strPatch)
    End Sub

    Private Sub chkITDortadorFlyingBodies_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITDortadorFlyingBodies.CheckedChanged, chkITBmanFlyingBodies.CheckedChanged
        If blnClearing And sender.checked = False Then chkITDortadorFlyingBodies_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' One three-byte site at &amp;H38C44. Two different expected sequences are tried before the
    ''' same patch is written.
    ''' </summary>
    Private Sub chkITDortadorFlyingBodies_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITDortadorFlyingBodies.MouseUp, chkITBmanFlyingBodies.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strOffset As String()
        Dim strPatch As String()
        Dim strCheck As String()
        ReDim strOffset(0), strCheck(0), strPatch(0)
        Select Case frmMain.TQChar.ITVersion
            Case "1.10"
                strOffset(0) = "&H38C44"
            Case Else
                MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
                Exit Sub
        End Select
        strCheck(0) = "A0F016"
        strPatch(0) = "20D61A"
        ' The first call passes Nothing as the fill and True as the last optional argument. If it
        ' returns 0, the handler swaps in a second check sequence and calls Patcher again with the
        ' same offset and patch, this time without the extra arguments.
        If Patcher(frmMain.strITGameDir & "\Game.dll", strOffset, strCheck, strPatch, Nothing, , True) = 0 Then
            strCheck(0) = "081A18"
            Patcher(frmMain.strITGameDir & "\Game.dll", strOffset, strCheck, strPatch)
        End If
    End Sub

    Private Sub chkITDortadorRockinCriticals_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITDortadorRockinCriticals.CheckedChanged, chkITBmanRockinCriticals.CheckedChanged
        If blnClearing And sender.checked = False Then chkITDortadorRockinCriticals_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' There are three sites: a long block at &amp;H4F419, six bytes at &amp;H38F2F, and 14 bytes
    ''' at &amp;H2E5A20.
    ''' </summary>
    Private Sub chkITDortadorRockinCriticals_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITDortadorRockinCriticals.MouseUp, chkITBmanRockinCriticals.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strOffset As String()
        Dim strPatch As String()
        Dim strCheck As String()
        ReDim strOffset(2), strCheck(2), strPatch(2)
        Select Case frmMain.TQChar.ITVersion
            Case "1.10"
                strOffset(0) = "&H4F419"
                strOffset(1) = "&H38F2F"
                ' &H2E5A20 plus 14 bytes ends at &H2E5A2D. The multiplier mod's two bytes start at
                ' &H2E5A2E and the common items mod's two bytes at &H2E5A30, so these three
                ' regions sit back to back without overlapping.
                strOffset(2) = "&H2E5A20"
            Case Else
                MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
                Exit Sub
        End Select
        strCheck(0) = "558BEC83EC1056578BF9E890A6FEFF8D4DFFFF1560F014108B3564F014105068903017108D4DF0FFD68D45F0508BCFE888C3FEFF8D4DF0FF159CF014108D4DFFFF1568F014108D4DFFFF1560F014105068402117108D4DF0FFD68D"
        ' These six bytes, the ones checked at &H38F2F, appear verbatim near the end of
        ' strPatch(0). Sites 0 and 1 are therefore a matched set and have to be edited together.
        strCheck(1) = "508B0683EC10"
        strCheck(2) = "2D343334393452345B3464346A34"
        strPatch(0) = "C9C350DC1568F40410DFE09E9090762ED9E8D8E9D80D70F404105168010000005151D91C2468F4010000518B0DEC2D2E10E874B703008BC8E8309203005958508B0683EC10E9D19AFEFF9090909090295C8FC2F528F03F0000A040"
        strPatch(1) = "E9E764010090"
        strPatch(2) = "1E342F34463452045B0464046A04"
        Patcher(frmMain.strITGameDir & "\Game.dll", strOffset, strCheck, strPatch)
    End Sub

    Private Sub chkITDortadorNoArtifactIngredients_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITDortadorNoArtifactIngredients.CheckedChanged, chkITBmanNoArtifactIngredients.CheckedChanged
        If blnClearing And sender.checked = False Then chkITDortadorNoArtifactIngredients_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' One long site at &amp;H187E40. The patch has exactly the check's length and differs from it
    ''' only where single bytes 33, 32 or 31 become 39.
    ''' </summary>
    Private Sub chkITDortadorNoArtifactIngredients_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITDortadorNoArtifactIngredients.MouseUp, chkITBmanNoArtifactIngredients.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strOffset As String()
        Dim strPatch As String()
        Dim strCheck As String()
        ReDim strOffset(0), strCheck(0), strPatch(0)
        Select Case frmMain.TQChar.ITVersion
            Case "1.10"
                strOffset(0) = "&H187E40"
            Case Else
                MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
                Exit Sub
        End Select
        strCheck(0) = "72656167656E74335375666669784E616D65000072656167656E74335072656669784E616D65000072656167656E7433426173654E616D650000000072656167656E74325375666669784E616D65000072656167656E74325072656669784E616D65000072656167656E7432426173654E616D650000000072656167656E74315375666669784E616D65000072656167656E74315072656669784E616D65000072656167656E7431426173654E616D65"
        strPatch(0) = "72656167656E74395375666669784E616D65000072656167656E74395072656669784E616D65000072656167656E7439426173654E616D650000000072656167656E74395375666669784E616D65000072656167656E74395072656669784E616D65000072656167656E7439426173654E616D650000000072656167656E74395375666669784E616D65000072656167656E74395072656669784E616D65000072656167656E7439426173654E616D65"
        Patcher(frmMain.strITGameDir & "\Game.dll", strOffset, strCheck, strPatch)
    End Sub

    Private Sub chkITDortadorRemoveCommonItems_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITDortadorRemoveCommonItems.CheckedChanged, chkITBmanRemoveCommonItems.CheckedChanged
        If blnClearing And sender.checked = False Then chkITDortadorRemoveCommonItems_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' There are three sites: six bytes at &amp;HAF422, 26 bytes at &amp;H4F48E, and two bytes at
    ''' &amp;H2E5A30.
    ''' </summary>
    Private Sub chkITDortadorRemoveCommonItems_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITDortadorRemoveCommonItems.MouseUp, chkITBmanRemoveCommonItems.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strOffset As String()
        Dim strPatch As String()
        Dim strCheck As String()
        ReDim strOffset(2), strCheck(2), strPatch(2)
        Select Case frmMain.TQChar.ITVersion
            Case "1.10"
                strOffset(0) = "&HAF422"
                strOffset(1) = "&H4F48E"
                strOffset(2) = "&H2E5A30"
            Case Else
                MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
                Exit Sub
        End Select
        strCheck(0) = "8B4E70034E7C"
        ' The 26-byte check here matches the 26-byte strPatch(1) in length. The six bytes checked
        ' at &HAF422 reappear inside strPatch(1) starting at its fifteenth byte, tying sites 0 and
        ' 1 together.
        strCheck(1) = "68F0141085F674128BCFE88BA3FEFF3BF074078B068BCEFF5004"
        strCheck(2) = "8E34"
        strPatch(0) = "E96700FAFF90"
        strPatch(1) = "C7467000000000C7467C000000008B4E70034E7CE980FF050090"
        strPatch(2) = "8E04"
        Patcher(frmMain.strITGameDir & "\Game.dll", strOffset, strCheck, strPatch)
    End Sub

    Private Sub chkITDortadorRemoveBrokenItems_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITDortadorRemoveBrokenItems.CheckedChanged, chkITBmanRemoveBrokenItems.CheckedChanged
        If blnClearing And sender.checked = False Then chkITDortadorRemoveBrokenItems_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' One two-byte site at &amp;HE18D, where "7408" is checked and "9090" written.
    ''' </summary>
    Private Sub chkITDortadorRemoveBrokenItems_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITDortadorRemoveBrokenItems.MouseUp, chkITBmanRemoveBrokenItems.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strOffset As String()
        Dim strPatch As String()
        Dim strCheck As String()
        ReDim strOffset(0), strCheck(0), strPatch(0)
        Select Case frmMain.TQChar.ITVersion
            Case "1.10"
                strOffset(0) = "&HE18D"
            Case Else
                MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
                Exit Sub
        End Select
        strCheck(0) = "7408"
        strPatch(0) = "9090"
        Patcher(frmMain.strITGameDir & "\Game.dll", strOffset, strCheck, strPatch)
    End Sub

    Private Sub chkITDortadorRemoveUncommonItems_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITDortadorRemoveUncommonItems.CheckedChanged, chkITBmanRemoveUncommonItems.CheckedChanged
        If blnClearing And sender.checked = False Then chkITDortadorRemoveUncommonItems_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' There are three sites: five bytes at &amp;HAFF0C, a long block at &amp;H2C6E, and eight
    ''' bytes at &amp;H2E1144.
    ''' </summary>
    Private Sub chkITDortadorRemoveUncommonItems_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITDortadorRemoveUncommonItems.MouseUp, chkITBmanRemoveUncommonItems.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strOffset As String()
        Dim strPatch As String()
        Dim strCheck As String()
        ReDim strOffset(2), strCheck(2), strPatch(2)
        Select Case frmMain.TQChar.ITVersion
            Case "1.10"
                strOffset(0) = "&HAFF0C"
                strOffset(1) = "&H2C6E"
                strOffset(2) = "&H2E1144"
            Case Else
                MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
                Exit Sub
        End Select
        strCheck(0) = "8BF1FF7618"
        strCheck(1) = "558BEC83EC6453568B354CE11410578BF9FF37FFD68BC8E864FAFFFFFF77148BD8FFD68BC8E856FAFFFF85DB8945F80F849100000085C00F84890000008BCBFF15C0E114108945FC8D459C8BCB8B1DBCE1141050FFD38B"
        strCheck(2) = "783CAF3CBD3CC83C" '"x<¯<½<È<"
        strPatch(0) = "E95D2DF5FF"
        ' This patch begins with 8BF1 and later contains FF7618, the same bytes as strCheck(0) at
        ' &HAFF0C. Sites 0 and 1 therefore belong together.
        strPatch(1) = "8BF150525733D28B442444EB338B38817F2F526172657422817F2F726172657419817F34526172657410817F34726172657407C7400C0000000003500C83C0103B4424487402EBC5895424405F5A58FF7618E94CD20A00"
        ' Every 3C byte in strCheck(2) becomes 0C here, and the other four bytes are unchanged.
        strPatch(2) = "780CAF0CBD0CC80C" '"x.¯.½.È."
        Patcher(frmMain.strITGameDir & "\Game.dll", strOffset, strCheck, strPatch)
    End Sub

    Private Sub chkITDortadorUniqueChanceMultiplier_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITDortadorUniqueChanceMultiplier.CheckedChanged, chkITBmanUniqueChanceMultiplier.CheckedChanged
        If blnClearing And sender.checked = False Then chkITDortadorUniqueChanceMultiplier_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' After the version check, this handler gets a multiplier: from a validated prompt when the
    ''' box is checked, or 1 when it is unchecked. It then builds a three-entry fill array next to
    ''' the usual offset, check and patch arrays and hands all four to Patcher.
    ''' </summary>
    Private Sub chkITDortadorUniqueChanceMultiplier_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITDortadorUniqueChanceMultiplier.MouseUp, chkITBmanUniqueChanceMultiplier.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strOffset As String()
        Dim strPatch As String()
        Dim strCheck As String()
        Dim strFill As String()
        ReDim strOffset(2), strCheck(2), strPatch(2)
        Select Case frmMain.TQChar.ITVersion
            Case "1.10"
                strOffset(0) = "&HAFBB0"
                strOffset(1) = "&H4F474"
                strOffset(2) = "&H2E5A2E"
            Case Else
                MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
                Exit Sub
        End Select
        tmrRefresh.Enabled = False

        ' Prompt for a multiplier value.
        Dim sInput As String
        If chkITBmanUniqueChanceMultiplier.Checked Then
            ' IsNumeric accepts decimals and the range checks compare them as they are, so "1.5"
            ' and "30000.5" are refused; CInt then rounds an accepted one half to even, "2.5"
            ' giving 2.
            sInput = InputBox("Please enter the unique chance multiplier below (2 to 30,000 are the only allowed values):", "IT Unique Chance Multiplier (Monsters)")
            ' If the return is blank the user probably hit cancel.
            If sInput = "" Then
                ' Unchecking raises CheckedChanged, which patches only while blnClearing is set.
                ' So a cancelled prompt normally returns without writing anything, and each
                ' rejection below behaves the same way.
                chkITBmanUniqueChanceMultiplier.Checked = False
                tmrRefresh.Enabled = True
                Exit Sub
            End If
            ' If the value entered is not numerical, reject the input.
            If IsNumeric(sInput) = False Then
                MsgBox("Input must be a valid number!")
                chkITBmanUniqueChanceMultiplier.Checked = False
                tmrRefresh.Enabled = True
                Exit Sub
            End If
            ' If the value is too low, reject the input.
            If CDbl(sInput) < 2 Then
                MsgBox("Multiplier must be 2 to 30,000 and cannot be less than 2!", MsgBoxStyle.Exclamation, "Error!")
                chkITBmanUniqueChanceMultiplier.Checked = False
                tmrRefresh.Enabled = True
                Exit Sub
            End If
            ' If the value is too high, reject the input.
            If CDbl(sInput) > 30000 Then
                MsgBox("Multiplier must be 2 to 30,000 and cannot be greater than 30,000!", MsgBoxStyle.Exclamation, "Error!")
                chkITBmanUniqueChanceMultiplier.Checked = False
                tmrRefresh.Enabled = True
                Exit Sub
            End If
        Else
            ' Unchecking sends a multiplier of 1. Because sInput is a String, the literal is
            ' stored as "1".
            sInput = 1
        End If

        strCheck(0) = "85C0894510"
        ' strCheck(1) and strPatch(1) are both 26 bytes, so the region replaced at &H4F474 keeps
        ' its size.
        strCheck(1) = "45F0508BCFE8A2A6FEFF8D4DF08BF0FF159CF014108D4DFFFF15"
        strCheck(2) = "8534"
        strPatch(0) = "E9BFF8F9FF"
        strPatch(1) = "85C0740B83F819770669C00000000089451085C0E92807060090"
        strPatch(2) = "8504"

        ReDim strFill(2)
        ' &H4F474 + 11 = &H4F47F, which is the twelfth byte of strPatch(1), the first of its four
        ' zero bytes. Hex returns digits without a prefix, so "&H" is added to match the format of
        ' strOffset.
        strFill(0) = "&H" & Hex(CLng(strOffset(1)) + 11)
        ' For the input "500" this stores "500"; when the box is unchecked it stores "1".
        strFill(1) = CInt(sInput)
        strFill(2) = "2"

        Patcher(frmMain.strITGameDir & "\Game.dll", strOffset, strCheck, strPatch, strFill)
    End Sub

    Private Sub chkITDortadorShowItemsToggle_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITDortadorShowItemsToggle.CheckedChanged, chkITBmanShowItemsToggle.CheckedChanged
        If blnClearing And sender.checked = False Then chkITDortadorShowItemsToggle_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' One site at &amp;HB8D10 in Tqit.exe rather than Game.dll. The check and patch are both 41
    ''' bytes and share their first six bytes.
    ''' </summary>
    Private Sub chkITDortadorShowItemsToggle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITDortadorShowItemsToggle.MouseUp, chkITBmanShowItemsToggle.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strOffset As String()
        Dim strPatch As String()
        Dim strCheck As String()
        ReDim strOffset(0), strCheck(0), strPatch(0)
        Select Case frmMain.TQChar.ITVersion
            Case "1.10"
                strOffset(0) = "&HB8D10"
            Case Else
                MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
                Exit Sub
        End Select
        strCheck(0) = "8B44240432D283E82053B301885124885125742648741648741032DB885926E84CFFFFFF8AC35BC210"
        strPatch(0) = "8B44240432D253B3012A592683F822773183F820722C83E8208851248851257419487409487403EB19"
        Patcher(frmMain.strITGameDir & "\Tqit.exe", strOffset, strCheck, strPatch)
    End Sub

    #End Region

    #Region "Initial Tab - Super Secret Cheats"

    Private Sub chkITSSDisableZeusSpeech_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITSSDisableZeusSpeech.CheckedChanged
        If blnClearing And sender.checked = False Then chkITSSDisableZeusSpeech_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' One single-byte site at &amp;H7C3F6, checking "74" and writing "EB".
    ''' </summary>
    Private Sub chkITSSDisableZeusSpeech_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITSSDisableZeusSpeech.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        Dim strOffset As String()
        Dim strPatch As String()
        Dim strCheck As String()
        ReDim strOffset(0), strCheck(0), strPatch(0)
        Select Case frmMain.TQChar.ITVersion
            Case "1.10"
                strOffset(0) = "&H7C3F6"
            Case Else
                MsgBox("Your game version has not been set or you are using an unsupported version, please make sure you have the correct version selected for this game.", MsgBoxStyle.Exclamation, "Error!")
                Exit Sub
        End Select
        strCheck(0) = "74"
        strPatch(0) = "EB"
        Patcher(frmMain.strITGameDir & "\Game.dll", strOffset, strCheck, strPatch)
    End Sub

    ''' <summary>
    ''' Same clearing rule as the other boxes: an uncheck while blnClearing is set runs
    ''' chkITSSRemoveDeathPenalty_MouseUp with Nothing arguments.
    ''' </summary>
    Private Sub chkITSSRemoveDeathPenalty_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkITSSRemoveDeathPenalty.CheckedChanged
        If blnClearing And sender.checked = False Then chkITSSRemoveDeathPenalty_MouseUp(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The three bytes at &amp;H8E81C that CheckITMods reads (D91C24 without the mod, 909090 with
    ''' it), through ITPatch.
    ''' </summary>
    Private Sub chkITSSRemoveDeathPenalty_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkITSSRemoveDeathPenalty.MouseUp
        If Not e Is Nothing AndAlso e.Button <> MouseButtons.Left Then Exit Sub
        ITPatch("Game.dll", "&H8E81C", "D91C24", "909090")
    End Sub

    #End Region

End Class
