Imports System.Drawing
Imports System.Windows.Forms
Imports TQDefilerNET.My

''' <summary>
''' frmMods: the mod status read from made game files, the game-file backups, restore, the
''' game-running lock and the mod profiles.
''' </summary>
<Collection("Forms")>
Public Class ModsTests

    ''' <summary>
    ''' Each call makes a fresh folder under the temp path, named by a GUID in "N" form (32 hex
    ''' digits), so the tests never see each other's game files; strName only names the inner
    ''' folder.
    ''' </summary>
    Private Shared Function NewDir(ByVal strName As String) As String
        Dim strDir As String = Path.Combine(Path.GetTempPath(), "tqd-mods-" & Guid.NewGuid().ToString("N"), strName)
        Directory.CreateDirectory(strDir)
        Return strDir
    End Function

    ''' <summary>Writes a zero-filled file of intSize bytes holding the given (offset, hex bytes) pairs.</summary>
    Private Shared Sub MakeFile(ByVal strFile As String, ByVal intSize As Integer, ParamArray patches() As Object)
        ' With intSize 0 the array is empty. Any patch that runs past intSize - 1 throws
        ' IndexOutOfRangeException; the file is never grown to fit.
        Dim b(intSize - 1) As Byte
        ' The patches array alternates an offset and a hex string, so it is walked two entries at
        ' a time. For example, (&H10, "0A0B") writes &H0A at byte 16 and &H0B at byte 17. An odd
        ' last digit is dropped by the integer division.
        For i As Integer = 0 To patches.Length - 1 Step 2
            Dim strHex As String = patches(i + 1)
            For j As Integer = 0 To strHex.Length \ 2 - 1
                b(CInt(patches(i)) + j) = Convert.ToByte(strHex.Substring(j * 2, 2), 16)
            Next
        Next
        File.WriteAllBytes(strFile, b)
    End Sub

    ''' <summary>A 1.30 game folder: Potion Stacking in, Relics Are Relative out, the Raven code in with multiplier 3.</summary>
    Private Shared Function MakeTQ() As String
        Dim strDir As String = NewDir("TQ")
        ' Only Game.dll and Titan Quest.exe get patch bytes, and Engine.dll is a short text file.
        ' No .bak file is written here, so a check of this folder has every backup to make unless
        ' a test adds one first.
        MakeFile(Path.Combine(strDir, "Game.dll"), &H140000, &HB4264, "909090909090", &HB42CE, "33C090", &H9707C, "32DB",
                 &H7AF6D, "E89F5F0A0090909090", &H7AF9A, "E88F5F0A009075", &H120F11 + 16, "9A00")
        MakeFile(Path.Combine(strDir, "Titan Quest.exe"), &H4000, &H3CB0, "00B3FFFF")
        File.WriteAllText(Path.Combine(strDir, "Engine.dll"), "engine")
        Return strDir
    End Function

    ''' <summary>A 1.10 expansion folder with no mod in its files, already backed up.</summary>
    Private Shared Function MakeIT() As String
        ' Both .bak files are empty. Only their presence backs the summary's "already backed up";
        ' their contents are never compared.
        Dim strIT As String = NewDir("IT")
        MakeFile(Path.Combine(strIT, "Game.dll"), &H190000)
        MakeFile(Path.Combine(strIT, "Engine.dll"), &H180000)
        File.WriteAllText(Path.Combine(strIT, "Game.bak"), "")
        File.WriteAllText(Path.Combine(strIT, "Engine.bak"), "")
        Return strIT
    End Function

    <Fact>
    Public Sub CheckTQModsShowsEachModFromTheFilesAndBacksUpMissingFiles()
        Dim strTQ As String = MakeTQ()
        ' A backup that already exists must survive the check with its own contents. The "old"
        ' assertion below shows that backups are made only where none exists.
        File.WriteAllText(Path.Combine(strTQ, "Engine.bak"), "old")
        ' SetGames takes the base-game folder and version, then the expansion folder and version,
        ' as every call in this file shows.
        SetGames(strTQ, "1.30", "", "N/A")
        ' MyProject.Forms returns the program's default instance, so CheckTQMods writes into the
        ' same boxes that the assertions below read.
        Dim frm As TQDefilerNET.frmMods = MyProject.Forms.frmMods

        frm.CheckTQMods()

        ' A mod found in the file shows checked, enabled and blue. A mod whose bytes are in their
        ' unmodded state shows unchecked, enabled and black.
        Assert.True(frm.chkBmanPotionStacking.Checked And frm.chkBmanPotionStacking.Enabled)
        Assert.Equal(Color.Blue, frm.chkBmanPotionStacking.ForeColor)
        Assert.True(Not frm.chkBmanRelicsAreRelative.Checked And frm.chkBmanRelicsAreRelative.Enabled)
        Assert.Equal(Color.Black, frm.chkBmanRelicsAreRelative.ForeColor)
        Assert.False(frm.chkBmanRelicsInAll.Enabled)            ' neither bytes
        Assert.False(frm.chkSSUndoMasteryAnytime.Enabled)       ' no bytes in the code
        ' The Raven boxes carry the value read from the file in their Tag: 3 for the multiplier
        ' written by MakeTQ, and 0 for chest items.
        Assert.True(frm.chkRavenChanceMultiplier.Checked)
        Assert.Equal(3.0, CDbl(frm.chkRavenChanceMultiplier.Tag))
        Assert.True(Not frm.chkRavenChestItems.Checked And frm.chkRavenChestItems.Enabled)
        Assert.Equal(0, CInt(frm.chkRavenChestItems.Tag))
        Assert.True(frm.chkSSPermanentPatchGame.Checked)
        ' Game.bak must be a byte-for-byte copy of Game.dll, and the executable gets its own Titan
        ' Quest.bak.
        Assert.Equal(File.ReadAllBytes(Path.Combine(strTQ, "Game.dll")), File.ReadAllBytes(Path.Combine(strTQ, "Game.bak")))
        Assert.True(File.Exists(Path.Combine(strTQ, "Titan Quest.bak")))
        Assert.False(File.Exists(Path.Combine(strTQ, "Titan QuestD.bak")))
        Assert.Equal("old", File.ReadAllText(Path.Combine(strTQ, "Engine.bak")))

        ' A version the handlers hold no offsets for (Raven, Permanent Patch) disables those boxes.
        SetGames(strTQ, "1.15", "", "N/A")
        ' The files are the same and only the version changes, so every difference asserted below
        ' comes from the version alone.
        frm.CheckTQMods()
        Assert.False(frm.chkRavenChanceMultiplier.Enabled)
        Assert.False(frm.chkSSPermanentPatchGame.Enabled)
        Assert.False(frm.chkBmanPotionStacking.Checked)
    End Sub

    <Fact>
    Public Sub CheckITModsReadsGameAndEngineDllOfTheExpansion()
        ' Game.dll and Engine.dll each carry patch bytes, and both .bak files exist, so the check
        ' has nothing to back up.
        Dim strIT As String = NewDir("IT")
        MakeFile(Path.Combine(strIT, "Game.dll"), &H200000, &HA49E9, "9090D805", &H8E81C, "D91C24E8")
        MakeFile(Path.Combine(strIT, "Engine.dll"), &H180000, &H164A0F, "11")
        File.WriteAllText(Path.Combine(strIT, "Game.bak"), "")
        File.WriteAllText(Path.Combine(strIT, "Engine.bak"), "")
        SetGames("", "N/A", strIT, "1.10")
        Dim frm As TQDefilerNET.frmMods = MyProject.Forms.frmMods

        ' CheckITMods is a module routine, yet it fills the boxes of the default frmMods instance
        ' fetched above.
        TQDefilerNET.modModsIT.CheckITMods()

        Assert.True(frm.chkITSSIgnoreItemRequirements.Checked)
        Assert.Equal(Color.Blue, frm.chkITSSIgnoreItemRequirements.ForeColor)
        Assert.True(Not frm.chkITSSRemoveDeathPenalty.Checked And frm.chkITSSRemoveDeathPenalty.Enabled)
        Assert.False(frm.chkITSSDisableZeusSpeech.Enabled)
        Assert.True(frm.chkITRickSocketFix.Checked)
    End Sub

    ''' <summary>The outdated Ignore Item Requirements byte is put back, its neighbours kept.</summary>
    <Fact>
    Public Sub CheckITModsRemovesTheOutdatedModInTwoBytes()
        Dim strIT As String = MakeIT()
        ' The offset is given in decimal and read back below at the same value. The three trailing
        ' bytes are the neighbours that must still read 55-66-77 afterwards.
        MakeFile(Path.Combine(strIT, "Game.dll"), &H190000, 514687, "EB00556677")
        SetGames("", "N/A", strIT, "1.10")
        ' CheckITMods runs inside the Using block, so the object AnswerDialogs returns is disposed
        ' as soon as the call returns.
        Using tmr = AnswerDialogs()
            TQDefilerNET.modModsIT.CheckITMods()
        End Using
        Assert.Equal("74-04-55-66-77", BitConverter.ToString(File.ReadAllBytes(Path.Combine(strIT, "Game.dll")), 514687, 5))
    End Sub

    ''' <summary>No base-game version: a refresh leaves its folder alone.</summary>
    <Fact>
    Public Sub ARefreshChecksNoBaseGameWithoutItsVersion()
        Dim strTQ As String = MakeTQ()
        ' The base folder is real and holds mod bytes, but its version is "N/A"; the expansion
        ' folder is complete.
        SetGames(strTQ, "N/A", MakeIT(), "1.10")
        Dim frm As TQDefilerNET.frmMods = MyProject.Forms.frmMods
        Try
            ' A check of the base folder would have written Game.bak, as the first test shows. Its
            ' absence proves that the refresh skipped that folder.
            frm.RefreshTimer()
            Assert.False(File.Exists(Path.Combine(strTQ, "Game.bak")))
        Finally
            ' The refresh timer is stopped whatever happens, so it cannot tick into later tests
            ' that use the same default form.
            frm.tmrRefresh.Enabled = False
        End Try
    End Sub

    <Fact>
    Public Sub RestoreListsTheBackupsAndCopiesTheChosenOnesOverTheGameFiles()
        Dim strTQ As String = NewDir("TQ"), strIT As String = NewDir("IT")
        ' Each triple is a folder, a game file and its backup. Every game file starts as "modded"
        ' and every backup as "original", so the text after the restore tells which files were
        ' copied.
        For Each s As String() In {New String() {strTQ, "Game.dll", "Game.bak"}, New String() {strTQ, "Engine.dll", "Engine.bak"}, New String() {strIT, "Tqit.exe", "Tqit.bak"}}
            File.WriteAllText(Path.Combine(s(0), s(1)), "modded")
            File.WriteAllText(Path.Combine(s(0), s(2)), "original")
        Next
        SetGames(strTQ, "1.30", strIT, "1.10")
        ' This is a new frmRestore, not the default instance. After Show runs its load, pnlFiles
        ' holds one checkbox per backup found.
        Dim frm As New TQDefilerNET.frmRestore()
        frm.Show()

        Dim chks As CheckBox() = frm.pnlFiles.Controls.Cast(Of CheckBox)().ToArray()
        ' Each box reads "game: backup --> file", with the base-game files first, in this order.
        Assert.Equal({"Titan Quest: Game.bak --> Game.dll", "Titan Quest: Engine.bak --> Engine.dll", "Immortal Throne: Tqit.bak --> Tqit.exe"}, chks.Select(Function(c) c.Text).ToArray())
        chks(0).Checked = True
        chks(2).Checked = True
        ' RestoreChecked returns how many ticked boxes it copied: boxes 0 and 2, so 2. The
        ' unticked Engine.dll stays "modded".
        Assert.Equal(2, frm.RestoreChecked())
        Assert.Equal("original", File.ReadAllText(Path.Combine(strTQ, "Game.dll")))
        Assert.Equal("modded", File.ReadAllText(Path.Combine(strTQ, "Engine.dll")))
        Assert.Equal("original", File.ReadAllText(Path.Combine(strIT, "Tqit.exe")))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub TheRunningGameLocksThePagesUntilItsWindowCloses()
        SetGames(MakeTQ(), "1.30", "", "N/A")
        Dim strGame As String = Path.Combine(Environment.GetEnvironmentVariable("LD_LIBRARY_PATH").Split(":"c)(0), "..", "bin", "tqgame")
        Dim prcGame As Process = Process.Start(strGame, """Titan Quest""")
        Dim frm As TQDefilerNET.frmMods = MyProject.Forms.frmMods
        Try
            Dim t As Date = Now.AddSeconds(10)
            ' The wait lasts at most 10 seconds, in 50 ms steps. If the window never appears, the
            ' loop simply ends and the assertions below fail.
            While TQDefilerNET.modDeclarations.FindWindow("Titan Quest", "Titan Quest") = 0 And Now < t
                Threading.Thread.Sleep(50)
            End While
            frm.Show()                                          ' Load runs a refresh
            ' The warning timer's tick is raised by hand. While the window exists, the TQ page is
            ' locked, the warning is shown and the refresh is stopped.
            RaiseTick(frm.tmrWarning)
            Assert.False(frm.TQ.Enabled)
            Assert.True(frm.lblWarning.Visible)
            Assert.False(frm.tmrRefresh.Enabled)

            prcGame.Kill()
            prcGame.WaitForExit()
            t = Now.AddSeconds(10)
            ' Killing the process does not remove the window at once, so this waits again, up to
            ' 10 seconds, until FindWindow returns 0.
            While TQDefilerNET.modDeclarations.FindWindow("Titan Quest", "Titan Quest") <> 0 And Now < t
                Threading.Thread.Sleep(50)
            End While
            RaiseTick(frm.tmrWarning)
            Assert.False(frm.lblWarning.Visible)
            Assert.False(frm.tmrWarning.Enabled)
            Assert.True(frm.TQ.Enabled)
            Assert.True(frm.tmrRefresh.Enabled)
        Finally
            If Not prcGame.HasExited Then prcGame.Kill()
            frm.tmrRefresh.Enabled = False
            frm.tmrWarning.Enabled = False
            frm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A box the user has just ticked, its handler asking for the value with the refresh stopped:
    ''' the closed form's refresh must not set it back from the file meanwhile.
    ''' </summary>
    <Fact>
    Public Sub AClosedFormsTimersLeaveTheReopenedFormAlone()
        SetGames(MakeTQ(), "1.30", MakeIT(), "1.10")
        QuietMainForm()
        ' Show and then cmdClose leave the default instance closed and disposed. The next
        ' MyProject.Forms.frmMods access therefore gives a new form, while a timer of the closed
        ' one could still tick.
        MyProject.Forms.frmMods.Show()
        MyProject.Forms.frmMods.cmdClose.PerformClick()
        Dim frm As TQDefilerNET.frmMods = MyProject.Forms.frmMods
        Try
            frm.Show()
            frm.chkITRavenExperienceMultiplier.Checked = True
            ' The refresh is stopped as a handler would stop it while waiting for a value, so only
            ' a leftover timer could now undo the tick.
            frm.tmrRefresh.Enabled = False
            Dim t As Date = Now.AddSeconds(1.5)
            ' Pumping messages for 1.5 seconds gives any such leftover timer time to fire.
            While Now < t
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            End While
            Assert.True(frm.chkITRavenExperienceMultiplier.Checked)
        Finally
            MyProject.Forms.frmMain.Hide()
            frm.Dispose()
        End Try
    End Sub

    ''' <summary>No base-game path: after the Game Version notice the expansion page alone is shown.</summary>
    <Fact>
    Public Sub WithTheExpansionAloneItsPageIsShown()
        SetGames("", "N/A", MakeIT(), "1.10")
        Dim frm As TQDefilerNET.frmMods = MyProject.Forms.frmMods
        ' Showing the form raises a modal "Game Version" notice. This timer ticks inside that
        ' modal loop every 100 ms and closes the notice, so that Show can return.
        Dim tmrNotice As New Timer With {.Interval = 100}
        AddHandler tmrNotice.Tick, Sub()
                                       ' OpenForms is copied with ToArray first, because closing a
                                       ' form while enumerating the live collection would change
                                       ' that collection.
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                           If f.Text = "Game Version" Then f.Close()
                                       Next
                                   End Sub
        Try
            tmrNotice.Start()
            frm.Show()
            tmrNotice.Stop()
            frm.tmrRefresh.Enabled = False
            ' DoEvents handles the pending messages so that the selected page is in place before
            ' the assertions.
            Application.DoEvents()
            Assert.Same(frm.IT, frm.tabMain.SelectedTab)
            Assert.True(frm.IT.Visible)
        Finally
            tmrNotice.Dispose()
            frm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ProfilesAreLoadedChosenRemovedAndSavedOnClose()
        Dim strDir As String = NewDir("Profiles"), strOldDir As String = Environment.CurrentDirectory
        ' Settings.dat holds quoted "[key]=value" lines, the same form SettingsTests writes and
        ' reads back.
        File.WriteAllLines(Path.Combine(strDir, "Settings.dat"), {"""[disableinternet]=True""", """[disablequote]=True""", """[hidelistrefreshmsg]=True"""})
        ' Each ModProfiles.dat line is "game$name$box", and the menu lists it as "name (game)".
        File.WriteAllText(Path.Combine(strDir, "ModProfiles.dat"), "TQ$A$chkBmanPotionStacking" & vbCrLf & "TQ$B$chkBmanRelicsInAll" & vbCrLf)
        MyProject.Forms.frmMain.strSettingsDir = strDir
        SetGames(MakeTQ(), "1.30", "", "N/A")
        ' The current directory is pointed at the same folder and put back in Finally, so later
        ' tests resolve relative paths as before.
        Environment.CurrentDirectory = strDir
        Dim frm As TQDefilerNET.frmMods = MyProject.Forms.frmMods
        Try
            frm.Show()
            frm.tmrRefresh.Enabled = False
            Assert.Equal({"A (TQ)", "B (TQ)"}, frm.mnuProfile.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())

            ' Choosing profile B applies it: its one box is ticked, and the box that only profile
            ' A holds is cleared.
            frm.mnuProfile.SelectedIndex = 1
            Assert.True(frm.chkBmanRelicsInAll.Checked)
            Assert.False(frm.chkBmanPotionStacking.Checked)

            frm.mnuProfile.SelectedIndex = 0
            frm.mnuMainProfilesRemove.PerformClick()
            frm.mnuProfile.SelectedIndex = 0                    ' B is now first in the list and in the array
            Assert.True(frm.chkBmanRelicsInAll.Checked)

            ' Close writes the remaining profiles back with CRLF endings and disposes the form.
            frm.cmdClose.PerformClick()
            Assert.Equal("TQ$B$chkBmanRelicsInAll" & vbCrLf, File.ReadAllText(Path.Combine(strDir, "ModProfiles.dat")))
            Assert.True(frm.IsDisposed)
        Finally
            Environment.CurrentDirectory = strOldDir
            MyProject.Forms.frmMain.Hide()
            If Not frm.IsDisposed Then frm.Dispose()
        End Try
    End Sub

End Class
