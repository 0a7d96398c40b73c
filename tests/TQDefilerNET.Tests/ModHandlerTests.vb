Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports TQDefilerNET.My

''' <summary>
''' frmMods: the mod boxes' handlers switching the bytes of made game files as the status checks
''' read them back, and Clear TQ/IT Mods restoring every applied mod. The handlers' messages (a
''' version without bytes, the prompts of the value mods) are not reached: see the comments.
''' </summary>
<Collection("Forms")>
Public Class ModHandlerTests

    ''' <summary>A new game folder holding zero-filled files, given as (name, size) pairs.</summary>
    Private Shared Function NewGame(ParamArray files() As Object) As String
        Dim strDir As String = NewDir("tqd-handlers-")
        For i As Integer = 0 To files.Length - 1 Step 2
            File.WriteAllBytes(Path.Combine(strDir, files(i)), New Byte(CInt(files(i + 1)) - 1) {})
        Next
        Return strDir
    End Function

    ''' <summary>An expansion folder whose backups exist, so the status check shows no message.</summary>
    Private Shared Function NewIT() As String
        Return NewGame("Game.dll", &H190000, "Engine.dll", &H180000, "Game.bak", 0, "Engine.bak", 0, "Tqit.bak", 0)
    End Function

    Private Shared Sub Put(ByVal strFile As String, ByVal lngOffset As Long, ByVal strHex As String)
        Using fs As New FileStream(strFile, FileMode.Open)
            fs.Position = lngOffset
            For j As Integer = 0 To strHex.Length \ 2 - 1
                fs.WriteByte(Convert.ToByte(strHex.Substring(j * 2, 2), 16))
            Next
        End Using
    End Sub

    Private Shared Function Read(ByVal strFile As String, ByVal lngOffset As Long, ByVal intCount As Integer) As String
        Dim b(intCount - 1) As Byte
        Using fs As New FileStream(strFile, FileMode.Open, FileAccess.Read)
            fs.Position = lngOffset
            fs.Read(b, 0, intCount)
        End Using
        Return BitConverter.ToString(b).Replace("-", "")
    End Function

    ''' <summary>A click on the box as the program receives it: the new Checked state, then MouseUp.</summary>
    Private Shared Sub Click(ByVal chk As CheckBox, ByVal blnChecked As Boolean, Optional ByVal btn As MouseButtons = MouseButtons.Left)
        chk.Checked = blnChecked
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(chk, {New MouseEventArgs(btn, 1, 5, 5, 0)})
    End Sub

    <Fact>
    Public Sub ExpansionModsSwitchTheBytesTheStatusCheckReads()
        Dim strIT As String = NewIT(), frm As TQDefilerNET.frmMods = MyProject.Forms.frmMods
        ' box, file, offset, bytes without and with the mod (Relics In All: two sites, the visible twin)
        Dim mods As Object()() = {New Object() {frm.chkITSSRemoveDeathPenalty, "Game.dll", &H8E81C, "D91C24E8", "909090E8"},
                                  New Object() {frm.chkITSSRemoveReclaimCost, "Game.dll", &H1151B3, "7E", "EB"},
                                  New Object() {frm.chkITEJFuddRNGFix, "Engine.dll", &H17751B, "00", "CC"},
                                  New Object() {frm.chkITBmanRelicsInAll, "Game.dll", &HAA71E, "0F95C0EB0032C0", "B00190EB00EBF9"}}
        For Each m As Object() In mods
            Put(Path.Combine(strIT, m(1)), m(2), m(3))
        Next
        SetGames("", "N/A", strIT, "1.10")
        Try
            For Each m As Object() In mods
                Dim chk As CheckBox = m(0), strFile As String = Path.Combine(strIT, m(1))
                Click(chk, False, MouseButtons.Right)           ' a right-click changes neither box nor file
                Assert.Equal(m(3), Read(strFile, m(2), Len(m(3)) \ 2))
                Click(chk, True)                                ' Patcher's refresh reads the status back
                Assert.Equal(m(4), Read(strFile, m(2), Len(m(4)) \ 2))
                Assert.True(chk.Checked)
                Assert.Equal(Color.Blue, chk.ForeColor)
                Click(chk, False)
                Assert.Equal(m(3), Read(strFile, m(2), Len(m(3)) \ 2))
                Assert.True(Not chk.Checked And chk.Enabled)
            Next
            ' A version without bytes: the status check disables the boxes, so no click reaches the
            ' handlers' unsupported-version message (a message box, not reached here).
            SetGames("", "N/A", strIT, "1.11")
            TQDefilerNET.modModsIT.CheckITMods()
            Assert.False(frm.chkITSSRemoveReclaimCost.Enabled Or frm.chkITEJFuddRNGFix.Enabled Or frm.chkITBmanRelicsInAll.Enabled)
        Finally
            frm.tmrRefresh.Enabled = False
        End Try
    End Sub

    <Fact>
    Public Sub PetDamageBoxesSwitchTheirBytesBesideTheVisibleShowDamageBoxes()
        Dim strIT As String = NewIT(), strTQ As String = NewGame("Game.dll", &H130000), frm As TQDefilerNET.frmMods = MyProject.Forms.frmMods
        Dim strITDll As String = Path.Combine(strIT, "Game.dll"), strTQDll As String = Path.Combine(strTQ, "Game.dll")
        ' Show Damage in, pet damage out: a handler looking at any other Show Damage box would ask
        ' for it with a message box.
        Put(strITDll, &H38EAB, "0F8537000000") : Put(strITDll, &H38EEA, "3C") : Put(strITDll, &H38F3B, "3C") : Put(strITDll, &H38FD6, "757C8D4D")
        Put(strTQDll, &H38A34, "909090909090") : Put(strTQDll, &H38A6F, "3C") : Put(strTQDll, &H38AB8, "3C") : Put(strTQDll, &H38B46, "0F8592000000")
        SetGames(strTQ, "1.30", strIT, "1.10")
        Try
            frm.CheckTQMods()
            TQDefilerNET.modModsIT.CheckITMods()
            For Each p As Object() In {New Object() {frm.chkITBmanShowPetDamage, strITDll, &H38FD6, "757C", "9090"},
                                       New Object() {frm.chkBmanShowPetDamage, strTQDll, &H38B46, "0F8592000000", "909090909090"}}
                Click(p(0), True)
                Assert.Equal(p(4), Read(p(1), p(2), Len(p(4)) \ 2))
                Assert.True(p(0).Checked)
                Click(p(0), False)
                Assert.Equal(p(3), Read(p(1), p(2), Len(p(3)) \ 2))
            Next
            Assert.Equal("0F8537000000", Read(strITDll, &H38EAB, 6))
            Assert.Equal("909090909090", Read(strTQDll, &H38A34, 6))
        Finally
            frm.tmrRefresh.Enabled = False
        End Try
    End Sub

    ''' <summary>A file holding neither state of the first entry gets the original bytes of every entry, past an empty one.</summary>
    <Fact>
    Public Sub PatcherRestoresEachEntryPastAnEmptyAddress()
        Dim strDir As String = NewGame("Game.dll", &H30), frm As TQDefilerNET.frmMods = MyProject.Forms.frmMods
        SetGames("", "N/A", "", "N/A")
        Try
            Using tmr = AnswerDialogs()
                Assert.Equal(0L, TQDefilerNET.modPatcher.Patcher(Path.Combine(strDir, "Game.dll"), {"&H10", "", "&H20"}, {"AA", "", "BB"}, {"CC", "", "DD"}))
            End Using
            Assert.Equal("BB", Read(Path.Combine(strDir, "Game.dll"), &H20, 1))
        Finally
            frm.tmrRefresh.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' The value mods ask their value with an input box when checked, so they go in here through
    ''' the made files; clearing takes them out without one (Raven chest items through the click
    ''' path, not the old-mod update path with its message).
    ''' </summary>
    <Fact>
    Public Sub ClearITModsRestoresEveryAppliedMod()
        Dim strIT As String = NewIT(), frm As TQDefilerNET.frmMods = MyProject.Forms.frmMods
        Dim strDll As String = Path.Combine(strIT, "Game.dll"), strEngine As String = Path.Combine(strIT, "Engine.dll")
        Put(strDll, &H8E81C, "909090E8") : Put(strDll, &HAA71E, "B00190EB00EBF9") : Put(strDll, &H14D2FF, "04")
        Put(strDll, &H14D36E, "03") : Put(strDll, &H14D37C, "9A00") : Put(strDll, &H14D391, "4D")  ' Raven: 3 items, multiplier 3
        Put(strEngine, &H17751B, "CC") : Put(strEngine, &HE9E2, "B900004841")                        ' freeze time at 12.5
        SetGames("", "N/A", strIT, "1.10")
        Dim chks As CheckBox() = {frm.chkITSSRemoveDeathPenalty, frm.chkITBmanRelicsInAll, frm.chkITRavenExperienceMultiplier, frm.chkITRavenChanceMultiplier,
                                  frm.chkITRavenChestItems, frm.chkITEJFuddRNGFix, frm.chkITMaxSoundFreezeTime}
        Try
            TQDefilerNET.modModsIT.CheckITMods()
            Assert.All(chks, Sub(c) Assert.True(c.Checked, c.Name))

            frm.mnuMainClearITMods.PerformClick()

            Assert.Equal("D91C24E8", Read(strDll, &H8E81C, 4))
            Assert.Equal("0F95C0EB0032C0", Read(strDll, &HAA71E, 7))
            Assert.Equal("00", Read(strDll, &H14D2FF, 1))
            Assert.Equal(New String("0"c, 190), Read(strDll, &H14D36C, 95))
            Assert.Equal("00", Read(strEngine, &H17751B, 1))
            Assert.Equal("8B", Read(strEngine, &HE9E2, 1))      ' the time's own bytes are not known to the code
            Assert.All(chks, Sub(c) Assert.True(Not c.Checked And c.Enabled, c.Name))
        Finally
            frm.tmrRefresh.Enabled = False
        End Try
    End Sub

    <Fact>
    Public Sub ClearTQModsRemovesTheRavenCodeOfBothBoxes()
        Dim strTQ As String = NewGame("Game.dll", &H130000), frm As TQDefilerNET.frmMods = MyProject.Forms.frmMods
        Dim strDll As String = Path.Combine(strTQ, "Game.dll")
        Put(strDll, &H7AF6D, "E89F5F0A0090909090") : Put(strDll, &H7AF9A, "E88F5F0A009075")     ' 1.30 call sites
        Put(strDll, &H120F13, "02") : Put(strDll, &H120F1C, "02") : Put(strDll, &H120F21, "9A00")    ' 2 items, multiplier 3
        Put(strDll, &H752C9, "EB")
        SetGames(strTQ, "1.30", "", "N/A")
        Try
            frm.CheckTQMods()
            Assert.True(frm.chkRavenChanceMultiplier.Checked And frm.chkRavenChestItems.Checked And frm.chkSSDisableZeusSpeech.Checked)

            frm.mnuMainClearTQMods.PerformClick()

            Assert.Equal("8945688B4570894570", Read(strDll, &H7AF6D, 9))
            Assert.Equal("8B45F83B45FC74", Read(strDll, &H7AF9A, 7))
            Assert.Equal(New String("0"c, 190), Read(strDll, &H120F11, 95))
            Assert.Equal("74", Read(strDll, &H752C9, 1))
            Assert.True(Not frm.chkRavenChanceMultiplier.Checked And frm.chkRavenChanceMultiplier.Enabled)
            Assert.True(Not frm.chkRavenChestItems.Checked And frm.chkRavenChestItems.Enabled)
        Finally
            frm.tmrRefresh.Enabled = False
        End Try
    End Sub

End Class
