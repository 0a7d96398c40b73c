Imports System.Collections.Generic
Imports System.Linq
Imports System.Windows.Forms
Imports TQDefilerNET.My

''' <summary>
''' The character list and the Character tab, on player.chr files made by MakeChr.
''' </summary>
<Collection("Forms")>
Public Class CharacterTests

    ' Test-made waypoint ids (not game data): the boxes' Tags are set to them for a test.
    Private Const WP1 As String = "1:2:3:4:5:6:7:8:9:10:11:12:13:14:15:16"
    ''' <summary>
    ''' WP2 goes on chkCity1 in the waypoint test, while WP3 never goes on any box, so WP3 shows
    ''' which file record a save keeps untouched.
    ''' </summary>
    Private Const WP2 As String = "21:22:23:24:25:26:27:28:29:30:31:32:33:34:35:36"
    Private Const WP3 As String = "41:42:43:44:45:46:47:48:49:50:51:52:53:54:55:56"

    ''' <summary>
    ''' Writes the smallest player.chr clsCharacter.LoadChar accepts, field by field at the offsets
    ''' LoadChar computes, and returns where each field sits (1-based, as FilePut counts).
    ''' </summary>
    Private Shared Function MakeChr(strFile As String, blnIT As Boolean, bteGender As Byte, strTexture As String,
                                    strNormalWPs As String()) As Dictionary(Of String, Integer)
        ' b grows as fields are put. loc keeps the 1-based position of each field a test later
        ' reads or patches.
        Dim b As New List(Of Byte)
        Dim loc As New Dictionary(Of String, Integer)
        ' put pads b with zeros until data fits, then overwrites from q-1. For example,
        ' put(18,{2}) on an empty list gives 18 bytes with index 17 set. A later put at a smaller
        ' q overwrites in place without growing the file.
        Dim put = Sub(q As Integer, data As Byte())
                      While b.Count < q - 1 + data.Length : b.Add(0) : End While
                      For i As Integer = 0 To data.Length - 1 : b(q - 1 + i) = data(i) : Next
                  End Sub
        ' BitConverter writes the 4 bytes in the machine's byte order. The tests read them back
        ' with BitConverter too.
        Dim int = Sub(q As Integer, v As Integer) put(q, BitConverter.GetBytes(v))
        Dim sng = Sub(q As Integer, v As Single) put(q, BitConverter.GetBytes(v))
        ' A string is a 4-byte length at q with the ASCII text from q+4. So str(46,"Warrior") puts
        ' 7 at 46..49 and the letters at 50..56.
        Dim str = Sub(q As Integer, s As String)
                      int(q, s.Length)
                      put(q + 4, Text.Encoding.ASCII.GetBytes(s))
                  End Sub
        ' Turns "1:2:...:16" into 16 bytes. CByte throws on any part above 255 or not numeric.
        Dim id = Function(s As String) s.Split(":"c).Select(Function(x) CByte(x)).ToArray()

        int(5, 1684104552)
        ' Byte 18 is 2 for blnIT and 1 otherwise. Several later offsets branch on the same flag.
        put(18, {If(blnIT, 2, 1)})
        ' The gender position is the class string's length field. The length of "Warrior" is 7 and
        ' of "Sorceress" is 9, the same as the bteGender values the tests use, and OtherGender
        ' reads this byte back as 9.
        loc("gender") = 46
        str(46, If(bteGender = 9, "Sorceress", "Warrior"))
        Dim p As Integer
        ' The class string's length shifts everything after it, so p depends on bteGender. For IT
        ' with gender 7, the 5 goes at 181 and p becomes 223. Otherwise the 5 goes at 140 and p
        ' becomes 182.
        If blnIT Then
            p = 134 + bteGender + 40 : put(p, {5}) : p += 42
        Else
            put(133 + bteGender, {5}) : p = 175 + bteGender
        End If
        ' The name is a 4-byte character count at p-3, then UTF-16 text from p+1, so "Hero" takes
        ' 8 bytes.
        int(p - 3, 4)
        put(p + 1, Text.Encoding.Unicode.GetBytes("Hero"))
        ' CopyToMainQuest clears this byte in the User copy.
        p += 8 + 18 : loc("mainquest") = p : put(p, {1})
        put(p + If(blnIT, 943, 838), {1})
        p += If(blnIT, 967, 862)
        ' The waypoint list is a 4-byte count, then 31-byte records: a 4-byte length and
        ' "teleportUID" (11 bytes) at +4, then a 16-byte id at +19. SavedWPs reads the same
        ' layout.
        loc("wpnormal") = p
        int(p, strNormalWPs.Length)
        For i As Integer = 0 To strNormalWPs.Length - 1
            str(p + 4 + i * 31, "teleportUID") : put(p + 19 + i * 31, id(strNormalWPs(i)))
        Next
        ' Skips the records plus 24 bytes on each side. With no waypoints this is a fixed 48.
        p += 24 + strNormalWPs.Length * 31 + 24
        put(p + 32, {1}) : p += 54 + 22 + 22
        put(p + 31, {1}) : p += 54 + 23 + 23
        put(p + 27, {1}) : p += 67
        put(p, id("17:199:172:201:149:106:16:188:149:65:110:251:86:184:239:81"))
        ' spepic marks the second of two 16-byte ids. The rebirth test reads it after cmdSetRF.
        loc("spepic") = p + 52 : put(p + 52, id("237:185:115:59:54:117:228:186:150:70:248:133:3:130:107:65"))
        p += 104 + 25
        ' Gold. The tab shows it grouped as "4,321".
        int(p, 4321)
        p += 20 + 101
        ' The texture is a length-prefixed string, so a longer path moves every later field.
        ' "Plain" and "White" have the same length, which is why the tunic test expects no change
        ' in size.
        str(p, strTexture)
        p += strTexture.Length + If(blnIT, 98, 12)
        ' The test treats the difficulty as a 4-byte field. The 1 here is the index the load test
        ' expects in cboHighestDifficulty.
        loc("difficulty") = p : put(p, {1})
        ' Three skill paths. The load test expects the list to show them as EarthMastery, Skill1
        ' and StormMastery, with Earth and Storm as the two masteries.
        Dim strSkills As String() = {"Records\Skills\Earth\EarthMastery.dbr", "Records\Skills\Earth\Skill1.dbr", "Records\Skills\Storm\StormMastery0dbr"}
        ' Skill count, written ahead of the records it counts.
        put(p + 68, {CByte(strSkills.Length)})
        p += 104
        For Each s As String In strSkills
            ' Each skill record is the string, a 7 at len+18 past its start, and a stride of
            ' len+154 bytes.
            str(p, s) : put(p + s.Length + 18, {7}) : p += s.Length + 154
        Next
        put(p - 12, {2}) : p += 22
        put(p, {3}) : p += 537
        ' 12, 5000, 6 and 9 are what the load test expects as level, experience, stat points and
        ' skill points.
        int(p, 12) : p += 37
        int(p, 5000) : p += 22
        int(p, 6) : p += 19
        int(p, 9) : p += 48
        ' Five singles, 12 bytes apart, that the tab shows as strength, dexterity, intelligence,
        ' health and energy.
        For Each v As Single In {110, 120, 130, 340, 350} : sng(p, v) : p += 12 : Next
        p += 49
        int(p, 77) : p += 22
        ' Deaths is an Int32 and greatest damage is a Single. The reset test reads both at loc-1.
        loc("deaths") = p : int(p, 3) : p += 21 + 27 + 25 + 23 + 16 + 23 + 24 + 31
        loc("damage") = p : sng(p, 987) : p += 39 + 125 + 125 + 115 + 28 + 121
        put(p, {1, 0}) : p += 69 + 47
        ' One item record follows. The inventory list shows its path.
        int(p, 1) : p += 54
        str(p, "Records\Item\Sword.dbr") : p += 22 + 18 + 18 + 17 + 18 + 12 + 12 + 31 + 14 + 71
        int(p, 1668506980) : put(p + 34, {0})
        ' Overwrites any file already at strFile.
        IO.File.WriteAllBytes(strFile, b.ToArray())
        ' Positions are 1-based, so callers subtract 1 to index a byte array.
        Return loc
    End Function

    ''' <summary>The main form, loaded once and quiet, with the list's message hidden and the
    ''' inventory on.</summary>
    Private Shared Function MainForm() As TQDefilerNET.frmMain
        Dim frm As TQDefilerNET.frmMain = QuietMainForm()
        ' ListFollowsTheSaveFolders clears this box, and the form is shared, so every test sets
        ' both settings again.
        MyProject.Forms.frmSettings.chkHideRefreshMsg.Checked = True
        MyProject.Forms.frmSettings.chkDisableInventory.Checked = False
        Return frm
    End Function

    ''' <summary>Clicks a button of the Character tab as a user does, on its page shown.</summary>
    Private Shared Sub ClickOn(frm As TQDefilerNET.frmMain, pagPage As TabPage, cmdButton As Button)
        ' Both tabs are selected first so that the click happens with the button's page shown, as
        ' a user would see it.
        frm.tabMain.SelectedTab = frm.Character
        frm.tabStats.SelectedTab = pagPage
        cmdButton.PerformClick()
    End Sub

    ''' <summary>Makes root\Main\_Name\player.chr, lists the root and loads it as the list does.</summary>
    Private Shared Function LoadMade(frm As TQDefilerNET.frmMain, blnIT As Boolean, bteGender As Byte, strTexture As String,
                                     Optional strNormalWPs As String() = Nothing) As Dictionary(Of String, Integer)
        Dim strRoot As String = NewDir("tqd-chr-")
        ' The folder "_Hero" lists as the name "Hero".
        Directory.CreateDirectory(Path.Combine(strRoot, "Main", "_Hero"))
        Dim loc = MakeChr(Path.Combine(strRoot, "Main", "_Hero", "player.chr"), blnIT, bteGender, strTexture, If(strNormalWPs, {}))
        ListRoot(frm, strRoot)
        frm.FixMe()
        ' Going through -1 makes selecting 0 a real change, so the load runs even when the shared
        ' form already had index 0 selected.
        frm.lstCharList.SelectedIndex = -1
        frm.lstCharList.SelectedIndex = 0
        Return loc
    End Function

    ''' <summary>Points the save path at strRoot with an empty list, as a new save path does.</summary>
    Private Shared Sub ListRoot(frm As TQDefilerNET.frmMain, strRoot As String)
        ' An empty IT path leaves only strRoot to scan.
        frm.TQChar.TQCharPath = strRoot
        frm.TQChar.ITCharPath = ""
        ' Both lists are cleared together because they run in step: an index in lstCharFiles names
        ' the file for the same index in lstCharList.
        frm.lstCharList.Items.Clear()
        frm.lstCharFiles.Items.Clear()
    End Sub

    <Fact>
    Public Sub LoadShowsTheCharacterOnTheTab()
        Dim frm = MainForm()
        ' An IT file with gender 7, which the tab should show as male with a white tunic.
        LoadMade(frm, True, 7, "Creatures\PC\Male\MalePC01_White.tex")

        Assert.Equal("Hero", frm.txtName.Text)
        Assert.Equal("4,321", frm.txtGold.Text)
        Assert.Equal("12", frm.lblLevel.Text)
        Assert.Equal("5,000", frm.txtExperience.Text)
        Assert.Equal("6", frm.lblStatPoints.Text)
        Assert.Equal("9", frm.lblSkillPoints.Text)
        Assert.Equal("3", frm.lblReclamationPoints.Text)
        Assert.Equal({"110", "120", "130", "340", "350"}, {frm.lblStrength.Text, frm.lblDexterity.Text, frm.lblIntelligence.Text, frm.lblHealth.Text, frm.lblEnergy.Text})
        Assert.Equal("3", frm.txtNumberOfDeaths.Text)
        Assert.Equal("987", frm.txtGreatestDamage.Text)
        Assert.Equal(1, frm.cboHighestDifficulty.SelectedIndex)
        Assert.Equal(2, frm.cboMasteriesAvailable.SelectedIndex)
        Assert.True(frm.optMale.Checked)
        Assert.Equal("White", frm.cboTunicColor.Text)
        Assert.Equal("Earth", frm.lblMasteryOne.Text)
        Assert.Equal("Remove", frm.cmdResetMasteryOne.Text)
        Assert.Equal("Storm <Disabled>", frm.lblMasteryTwo.Text)
        Assert.Equal("Restore", frm.cmdResetMasteryTwo.Text)
        Assert.Equal({"EarthMastery", "Skill1", "StormMastery"}, frm.lstSkills.Items.Cast(Of String).ToArray())
        Assert.Equal({"Records\Item\Sword.dbr"}, frm.lstInventory.Items.Cast(Of String).ToArray())
    End Sub

    <Fact>
    Public Sub ListFollowsTheSaveFolders()
        Dim frm = MainForm()
        Dim strRoot As String = NewDir("tqd-list-")
        For Each strChar As String In {"Main\_Hero", "User\_Mage"}
            Directory.CreateDirectory(Path.Combine(strRoot, strChar))
        Next
        ' A one-byte player.chr is enough to be listed, because listing is not loading.
        File.WriteAllBytes(Path.Combine(strRoot, "Main\_Hero", "player.chr"), {0})
        ListRoot(frm, strRoot)
        MyProject.Forms.frmSettings.chkHideRefreshMsg.Checked = False
        frm.blnHideRefreshMSG = True

        frm.FixMe()
        Assert.False(frm.blnHideRefreshMSG)
        Assert.Equal({"Hero"}, Names(frm))
        Assert.EndsWith("\Main\_Hero\player.chr", CStr(frm.lstCharFiles.Items(0)))

        ' This is hidden again before the next refreshes.
        MyProject.Forms.frmSettings.chkHideRefreshMsg.Checked = True
        File.WriteAllBytes(Path.Combine(strRoot, "User\_Mage", "player.chr"), {0})
        frm.FixMe()
        Assert.Equal({"Hero", "Mage"}, Names(frm))
        ' With Main gone, only the User character is left in the file list.
        Directory.Delete(Path.Combine(strRoot, "Main"), True)
        frm.FixMe()
        Assert.Equal(1, frm.lstCharFiles.Items.Count)
        Assert.EndsWith("\User\_Mage\player.chr", CStr(frm.lstCharFiles.Items(0)))
    End Sub

    ''' <summary>The listed names without the tags the settings may add.</summary>
    Private Shared Function Names(frm As TQDefilerNET.frmMain) As String()
        ' Keeps the text before the first space, dropping any tag after the name.
        Return frm.lstCharList.Items.Cast(Of String).Select(Function(s) Split(s, " ")(0)).ToArray()
    End Function

    <Fact>
    Public Sub ResetButtonsZeroDeathsAndGreatestDamage()
        Dim frm = MainForm()
        Dim loc = LoadMade(frm, False, 7, "Creatures\PC\Male\MalePC01_White.tex")
        ' The resets must patch in place, so the length is kept for comparison.
        Dim intLength As Integer = File.ReadAllBytes(frm.TQChar.File).Length

        ClickOn(frm, frm.DeathsKills, frm.btnResetDeaths)
        ClickOn(frm, frm.DeathsKills, frm.cmdResetDamageDealt)

        Dim b As Byte() = File.ReadAllBytes(frm.TQChar.File)
        Assert.Equal(intLength, b.Length)
        Assert.Equal(0, BitConverter.ToInt32(b, loc("deaths") - 1))
        Assert.Equal(0F, BitConverter.ToSingle(b, loc("damage") - 1))
        ' The damage reset backs the file up first, and the backup still holds 987.
        Assert.Equal(987F, BitConverter.ToSingle(File.ReadAllBytes(Replace(frm.TQChar.File, ".chr", ".damageresetbak")), loc("damage") - 1))
        Assert.Equal({"0", "0"}, {frm.txtNumberOfDeaths.Text, frm.txtGreatestDamage.Text})
    End Sub

    <Fact>
    Public Sub OtherGenderRewritesClassAndTextureAndBackAgain()
        Dim frm = MainForm()
        Dim loc = LoadMade(frm, False, 7, "Creatures\PC\Male\MalePC01_White.tex")
        Dim strFile As String = frm.TQChar.File
        Dim bytMale As Byte() = File.ReadAllBytes(strFile)

        ' Changing the option rewrites the file at once, with no button.
        frm.optFemale.Checked = True

        Dim b As Byte() = File.ReadAllBytes(strFile)
        ' "Sorceress" is 2 letters longer than "Warrior", and "Female\FemalePC01" is 4 longer than
        ' "Male\MalePC01", so the file grows by 6.
        Assert.Equal(bytMale.Length + 6, b.Length)
        Assert.Equal(9, b(loc("gender") - 1))
        Assert.Equal("Sorceress", Text.Encoding.ASCII.GetString(b, loc("gender") + 3, 9))
        Assert.Equal(9, frm.TQChar.Gender)
        Assert.Equal("Creatures\PC\Female\FemalePC01_White.tex", frm.TQChar.CharacterTexture)
        Assert.Equal({"Hero", "4,321", "12", "987"}, {frm.txtName.Text, frm.txtGold.Text, frm.lblLevel.Text, frm.txtGreatestDamage.Text})
        ' The gender backup is the untouched male file, and switching back gives byte for byte the
        ' same file.
        Assert.Equal(bytMale, File.ReadAllBytes(Replace(strFile, ".chr", ".genderbak")))

        frm.optMale.Checked = True
        Assert.Equal(bytMale, File.ReadAllBytes(strFile))
        Assert.True(frm.optMale.Checked)
    End Sub

    <Fact>
    Public Sub TunicColorRewritesTheTexture()
        Dim frm = MainForm()
        LoadMade(frm, True, 9, "Creatures\PC\Female\FemalePC01_Plain.tex")
        Assert.Equal("Plain", frm.cboTunicColor.Text)
        Dim intLength As Integer = File.ReadAllBytes(frm.TQChar.File).Length

        ' The texture string stays the same length, so the later fields do not move.
        frm.cboTunicColor.SelectedIndex = frm.cboTunicColor.FindStringExact("White")

        Assert.Equal("Creatures\PC\Female\FemalePC01_White.tex", frm.TQChar.CharacterTexture)
        Assert.Equal("White", frm.TQChar.TunicColor)
        Assert.Equal(intLength, File.ReadAllBytes(frm.TQChar.File).Length)
        Assert.Equal({"Hero", "4,321", "12"}, {frm.txtName.Text, frm.txtGold.Text, frm.lblLevel.Text})
    End Sub

    <Fact>
    Public Sub RebirthOptionsShowAndSetTheStartingLocation()
        Dim frm = MainForm()
        Dim loc = LoadMade(frm, True, 7, "Creatures\PC\Male\MalePC01_White.tex")
        ' A fresh file is on Normal and shows the first town. Epic shows its own default.
        Assert.True(frm.optRFNormal.Checked)
        Assert.Equal("Village of Helos", frm.cboStartingLocation.Text)
        frm.optRFEpic.Checked = True
        Assert.Equal("City of Megara", frm.cboStartingLocation.Text)

        frm.cboRFShortcuts.SelectedIndex = frm.cboRFShortcuts.FindStringExact("City of Athens")
        Assert.Equal("City of Athens", frm.cboStartingLocation.Text)
        ' The file's 16 bytes at spepic must become the id the form writes for the chosen
        ' shortcut.
        ClickOn(frm, frm.Rebirth, frm.cmdSetRF)

        Dim b As Byte() = File.ReadAllBytes(frm.TQChar.File)
        Assert.Equal("58:209:130:249:192:209:19:189:166:76:7:168:6:173:205:227", String.Join(":", b.Skip(loc("spepic") - 1).Take(16)))
        ' After the save, Epic shows the stored location while Normal keeps its own.
        frm.optRFEpic.Checked = True
        Assert.Equal("City of Athens", frm.cboStartingLocation.Text)
        frm.optRFNormal.Checked = True
        Assert.Equal("Village of Helos", frm.cboStartingLocation.Text)
    End Sub

    <Fact>
    Public Sub WaypointsShowPerDifficultyAndSaveFromTheBoxes()
        Dim frm = MainForm()
        ' The Tags link the boxes to the test ids. The form is shared, so Finally clears them.
        frm.chkCity0.Tag = WP1
        frm.chkCity1.Tag = WP2
        Try
            Dim loc = LoadMade(frm, True, 7, "Creatures\PC\Male\MalePC01_White.tex", {WP1, WP3})
            Assert.Equal({True, False}, {frm.chkCity0.Checked, frm.chkCity1.Checked})
            ' The count is the normal list's two records.
            Assert.Equal("Normal (2)", frm.optWPsNormal.Text)
            frm.optWPsEpic.Checked = True
            ' The file's epic list is empty, so no box is checked.
            Assert.False(frm.chkCity0.Checked)
            frm.optWPsNormal.Checked = True

            ' Check-all for the first region, as its MouseUp does, then save: WP3 (no box) stays.
            frm.chkCheckAllGreece.Checked = True
            ' OnMouseUp is protected, so reflection calls it the way a real click's MouseUp would.
            GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.chkCheckAllGreece, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
            Assert.True(frm.chkCity6.Checked)
            ClickOn(frm, frm.DiffWPs, frm.cmdSaveWPData)
            ' Kept records stay first in file order, including WP3, which has no box. A newly
            ' checked box's id is added at the end.
            Assert.Equal({WP1, WP3, WP2}, SavedWPs(frm, loc))
            Assert.Equal({True, True}, {frm.chkCity0.Checked, frm.chkCity1.Checked})

            frm.chkCity0.Checked = False
            ClickOn(frm, frm.DiffWPs, frm.cmdSaveWPData)
            ' Unchecking removes only WP1's record. Gold shows the rest of the character was left
            ' alone.
            Assert.Equal({WP3, WP2}, SavedWPs(frm, loc))
            Assert.Equal({False, True}, {frm.chkCity0.Checked, frm.chkCity1.Checked})
            Assert.Equal("4,321", frm.txtGold.Text)
        Finally
            frm.chkCity0.Tag = Nothing
            frm.chkCity1.Tag = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' An out-of-range difficulty (4-byte field 5, 0, 0, 9): a refused value leaves the list
    ''' usable, and the repair writes the whole field.
    ''' </summary>
    <Fact>
    Public Sub DifficultyRepairWritesTheWholeFieldAndARefusedValueFreesTheList()
        Dim frm = MainForm()
        Dim loc = LoadMade(frm, False, 7, "Creatures\PC\Male\MalePC01_White.tex")
        Dim strFile As String = frm.TQChar.File
        ' Each round writes the bad value again, so both loads see it. "3" is refused and "2" is
        ' accepted.
        For Each strAnswer As String In {"3", "2"}
            Dim b As Byte() = File.ReadAllBytes(strFile)
            ' The first byte (5) and the fourth (9) are both outside the valid form.
            Call New Byte() {5, 0, 0, 9}.CopyTo(b, loc("difficulty") - 1)
            File.WriteAllBytes(strFile, b)
            Using tmr = AnswerDialogs(strAnswer)
                frm.lstCharList.SelectedIndex = -1
                frm.lstCharList.SelectedIndex = 0
            End Using
            ' The list is enabled after both rounds.
            Assert.True(frm.lstCharList.Enabled)
        Next
        ' All four bytes are written, so the stray 9 in the fourth byte is cleared too.
        Assert.Equal(New Byte() {2, 0, 0, 0}, File.ReadAllBytes(strFile).Skip(loc("difficulty") - 1).Take(4).ToArray())
    End Sub

    ''' <summary>Copying over a Main character of the same name renames its map folder away.</summary>
    <Fact>
    Public Sub CopyToMainQuestRenamesTheReplacedCharactersMap()
        Dim frm = MainForm()
        Dim strRoot As String = NewDir("tqd-copy-")
        ' The Main character's map folder, holding a file that marks it as the old one.
        Dim strMap As String = Path.Combine(strRoot, "Main", "_Hero", "Levels_World_World01.map")
        Directory.CreateDirectory(strMap)
        Directory.CreateDirectory(Path.Combine(strRoot, "User", "_Hero"))
        File.WriteAllText(Path.Combine(strMap, "map.dat"), "old")
        MakeChr(Path.Combine(strRoot, "Main", "_Hero", "player.chr"), False, 7, "Creatures\PC\Male\MalePC01_White.tex", {})
        Dim strUser As String = Path.Combine(strRoot, "User", "_Hero", "player.chr")
        Dim loc = MakeChr(strUser, False, 7, "Creatures\PC\Male\MalePC01_White.tex", {})
        Dim b As Byte() = File.ReadAllBytes(strUser)
        ' Only the User copy gets this byte cleared.
        b(loc("mainquest") - 1) = 0
        File.WriteAllBytes(strUser, b)
        ListRoot(frm, strRoot)
        frm.FixMe()
        frm.lstCharList.SelectedIndex = -1
        ' The position is found in lstCharFiles and used in lstCharList, because the two lists
        ' share indexes.
        frm.lstCharList.SelectedIndex = frm.lstCharFiles.Items.Cast(Of String).ToList().FindIndex(Function(s) s.EndsWith("\User\_Hero\player.chr"))

        Using tmr = AnswerDialogs()
            frm.mnuCharacterCopyToMainQuest.PerformClick()
        End Using
        Assert.False(Directory.Exists(strMap))
        ' The old map keeps its contents under the name with the added suffix.
        Assert.Equal("old", File.ReadAllText(Path.Combine(strMap & "-Renamed by Defiler", "map.dat")))
    End Sub

    ''' <summary>With only the second caravan file, Expand Caravan gives that one its first expansion.</summary>
    <Fact>
    Public Sub ExpandCaravanResizesTheOnlyCaravanFile()
        Dim frm = MainForm()
        LoadMade(frm, False, 7, "Creatures\PC\Male\MalePC01_White.tex")
        Dim strDxg As String = Replace(frm.TQChar.File, "player.chr", "winsys.dxg")
        ' 100 zero bytes, apart from the byte that sets where the sizes sit.
        Dim b(99) As Byte
        b(52) = 4                                               ' the sizes then sit at bytes 74 and 92
        File.WriteAllBytes(strDxg, b)

        Using tmr = AnswerDialogs()
            frm.mnuCharacterExpandCaravan.PerformClick()
        End Using
        b = File.ReadAllBytes(strDxg)
        ' Both sizes start at 0 and come out as 8 and 10, read as 0-based bytes 73 and 91.
        Assert.Equal(New Byte() {8, 10}, {b(73), b(91)})
        ' The expansion writes no .dxb file beside the caravan file.
        Assert.False(File.Exists(Replace(strDxg, ".dxg", ".dxb")))
    End Sub

    ''' <summary>The ids of the normal-difficulty waypoint records in the file.</summary>
    Private Shared Function SavedWPs(frm As TQDefilerNET.frmMain, loc As Dictionary(Of String, Integer)) As String()
        Dim b As Byte() = File.ReadAllBytes(frm.TQChar.File)
        ' loc is 1-based. p is the 0-based index of the count.
        Dim p As Integer = loc("wpnormal") - 1
        ' A record whose text is not "teleportUID" gives an empty string, so a bad layout shows up
        ' as a failed comparison rather than wrong ids.
        Return Enumerable.Range(0, BitConverter.ToInt32(b, p)).Select(
            Function(i) If(Text.Encoding.ASCII.GetString(b, p + 8 + i * 31, 11) = "teleportUID", String.Join(":", b.Skip(p + 19 + i * 31).Take(16)), "")).ToArray()
    End Function

End Class
