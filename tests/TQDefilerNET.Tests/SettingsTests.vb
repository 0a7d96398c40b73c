Imports System.Linq
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports TQDefilerNET.My

''' <summary>
''' The settings form's jobs, on the default instances the program uses: Exit and the close box,
''' each tab's handlers, and the Settings.dat round trip. Each test gets its own save tree:
''' TQ\Main\_Hero, TQ\User\_Mage and Immortal Throne\Main\_Ares (each with a player.chr), and a
''' game folder holding the game's exe.
''' </summary>
<Collection("Forms")>
Public Class SettingsTests
    Implements IDisposable

    ''' <summary>
    ''' These are the program's default form instances, shared by every test in the "Forms"
    ''' collection. xUnit runs the tests of one collection one at a time and builds a new test-class
    ''' instance, with its own strRoot, for each test.
    ''' </summary>
    Private ReadOnly frmMain As TQDefilerNET.frmMain = MyProject.Forms.frmMain
    Private ReadOnly frm As TQDefilerNET.frmSettings = MyProject.Forms.frmSettings
    Private ReadOnly strRoot As String = Path.Combine(Path.GetTempPath(), "tqd-set-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly strGame As String = Path.Combine(strRoot, "Game")

    ''' <summary>
    ''' The constructor runs before each test. Each player.chr holds its own relative path, so a
    ''' test can tell that it was left alone. frmMain is pointed at this Settings.dat before Show,
    ''' so that its load reads it.
    ''' </summary>
    Public Sub New()
        For Each s In {"TQ/Main/_Hero", "TQ/User/_Mage", "Immortal Throne/Main/_Ares"}
            Directory.CreateDirectory(Path.Combine(strRoot, s))
            File.WriteAllText(Path.Combine(strRoot, s, "player.chr"), s)
        Next
        Directory.CreateDirectory(strGame)
        File.WriteAllText(Path.Combine(strGame, "Titan Quest.exe"), "")
        File.WriteAllLines(Path.Combine(strRoot, "Settings.dat"), {"""[disableinternet]=True""", """[disablequote]=True""", """[hidelistrefreshmsg]=True"""})
        frmMain.strSettingsDir = strRoot
        frmMain.Show()
        Application.DoEvents()
        ' The list is rebuilt by the tests themselves; the reload message stays off.
        frmMain.tmrFixMe.Enabled = False
        frmMain.TQChar.TQCharPath = Path.Combine(strRoot, "TQ")
        frmMain.TQChar.ITCharPath = Path.Combine(strRoot, "Immortal Throne")
        frmMain.strGameDir = strGame
        ' Main -> Settings...
        frmMain.mnuMainSettings.PerformClick()
        Application.DoEvents()
        frm.chkHideRefreshMsg.Checked = True
        ' A button works only on the page shown, as for a user.
        frm.tabSettings.SelectedTab = frm.General
        frm.cmdMainDefault.PerformClick()
        frm.cmdCustomDefault.PerformClick()
        ' The default tag texts are copied into frmMain, so the list built by Scan carries the
        ' default tags.
        frmMain.strMainTag = frm.txtMainTag.Text : frmMain.strCustomTag = frm.txtCustomTag.Text
        frmMain.strMainITTag = frm.txtMainITTag.Text : frmMain.strCustomITTag = frm.txtCustomITTag.Text
        ' Index 0 of the backup count is the one in force for the timed-backup test, which ends
        ' with five files per character.
        frm.cboNumberBackups.SelectedIndex = 0
        Scan()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The default forms outlive this test, so every box a test may flip is set back to its
        ' starting state before the tree is deleted.
        For Each chk In {frm.chkTQMain, frm.chkTQCustom, frm.chkITMain, frm.chkITCustom, frm.chkDisableInventory, frm.chkIgnoreInventoryErrors}
            chk.Checked = True
        Next
        frm.chkShowITOnly.Checked = False
        frm.chkAutoBackup.Checked = False
        frm.chkExplicitMode.Checked = False
        ' The default buttons act only on the page shown, so the form is shown with General
        ' selected and then hidden again.
        frm.Show()
        frm.tabSettings.SelectedTab = frm.General
        frm.cmdMainDefault.PerformClick()
        frm.cmdCustomDefault.PerformClick()
        frm.Hide()
        frmMain.Hide()
        Directory.Delete(strRoot, True)
    End Sub

    Private Sub Scan()
        ' Both lists are cleared first. ScanDirs then fills lstCharList and lstCharFiles from the
        ' TQ and expansion save folders, using "Main" and "User" as the folder names.
        frmMain.lstCharList.Items.Clear()
        frmMain.lstCharFiles.Items.Clear()
        TQDefilerNET.modScan.ScanDirs(frmMain.TQChar.TQCharPath, frmMain.TQChar.ITCharPath, "Main", "User", frmMain.lstCharList, frmMain.lstCharFiles)
    End Sub

    Private Function Names(lst As Object) As String()
        ' lst is late bound, so any control with an Items collection works; each item becomes its
        ' ToString text.
        Return CType(lst.Items, IEnumerable).Cast(Of Object).Select(Function(o) o.ToString()).ToArray()
    End Function

    ''' <summary>
    ''' Answers the next file or folder dialog as a user would: its result is set, then OK closes
    ''' it (Mono shows these dialogs in a form named DialogForm; the handlers read the path).
    ''' </summary>
    Private Sub AnswerDialog(setResult As Action)
        ' The click that opens the dialog blocks until the dialog closes, so this must be called
        ' before that click. The timer then ticks inside the dialog's modal loop every 100 ms.
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 Dim dlg As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "DialogForm")
                                 If dlg Is Nothing Then Return
                                 ' The timer is disposed as soon as the dialog is found, so it
                                 ' answers one dialog only. Setting DialogResult closes the modal
                                 ' dialog with OK.
                                 tmr.Dispose()
                                 setResult()
                                 dlg.DialogResult = DialogResult.OK
                             End Sub
        tmr.Start()
    End Sub

    Private Function SettingsDat() As String()
        Return File.ReadAllLines(Path.Combine(strRoot, "Settings.dat"))
    End Function

    <Fact>
    Public Sub ExitCopiesTagsRebuildsTheListSavesAndShowsMain()
        Assert.True(frm.Visible)
        frm.txtMainTag.Text = "(M)"
        frm.chkTQCustom.Checked = False

        ' Exit copies the tag into frmMain, rebuilds the list (with the custom tag box cleared,
        ' Mage is listed without a tag), saves Settings.dat, hides itself and shows frmMain.
        frm.cmdExit.PerformClick()

        Assert.Equal("(M)", frmMain.strMainTag)
        Assert.Equal({"Ares [Main IT Quest]", "Hero (M)", "Mage"}, Names(frmMain.lstCharList))
        Assert.Contains("""[maintag]=(M)""", SettingsDat())
        Assert.False(frm.Visible)
        Assert.True(frmMain.Visible)
    End Sub

    <Fact>
    Public Sub CloseBoxDoesWhatExitDoesAndKeepsTheForm()
        frm.txtCustomITTag.Text = "(CI)"
        frm.chkShowITOnly.Checked = True

        ' The close box hides the form without disposing it. With only-expansion on, just Ares is
        ' listed.
        frm.Close()

        Assert.False(frm.IsDisposed)
        Assert.False(frm.Visible)
        Assert.True(frmMain.Visible)
        Assert.Equal("(CI)", frmMain.strCustomITTag)
        Assert.Equal({"Ares [Main IT Quest]"}, Names(frmMain.lstCharList))
        Assert.Contains("""[showitonly]=True""", SettingsDat())
    End Sub

    ''' <summary>
    ''' The checksum rotates its sum left by a bit and adds each byte, skipping bytes 12-15 and the
    ''' last byte: after a zero header, 32 one-bit bytes build the sum bit by bit (&amp;H75C3F554
    ''' gives 84:245:195:117).
    ''' </summary>
    Private Sub WriteArchiveTool(ByVal uintSum As UInteger)
        ' bytFile(48) holds 49 bytes: a 16-byte zero header, 32 one-bit bytes from index 16, and a
        ' last byte that the checksum skips. Each step rotates the sum left and adds the next bit,
        ' so the bits 1, 0, 1 give 1, then 2, then 5 (binary 101). After 32 steps the sum is
        ' uintSum again.
        Dim bytFile(48) As Byte
        For i = 0 To 31
            ' The bits are written most significant first, so byte 16 holds bit 31.
            bytFile(16 + i) = CByte((uintSum >> (31 - i)) And 1UI)
        Next
        File.WriteAllBytes(Path.Combine(strGame, "ArchiveTool.exe"), bytFile)
    End Sub

    <Fact>
    Public Sub GameVersionComboAndAutoDetectByTheArchiveToolChecksum()
        ' With no ArchiveTool.exe in the game folder, detection gives "N/A".
        Assert.Equal("N/A", TQDefilerNET.modChecksum.CreateChecksum(strGame))
        WriteArchiveTool(&H75C3F554UI)
        Assert.Equal("1.30", TQDefilerNET.modChecksum.CreateChecksum(strGame))

        ' Index 0 is chosen first so that choosing 5 is a real change; index 5 is version 1.20.
        frm.cboTQ.SelectedIndex = 0
        frm.cboTQ.SelectedIndex = 5
        Assert.Equal("1.20", frmMain.TQChar.Version)
        frm.cboTQ.SelectedIndex = 6
        ' Tag "1" skips the notice; the detected version is the one chosen, so no message follows.
        frm.cmdTQAutoDetect.Tag = "1"
        ' The title is cleared so that EndsWith sees only what auto-detect writes: the base
        ' version, then the expansion version, in brackets.
        frmMain.Text = ""
        frm.cmdTQAutoDetect.PerformClick()
        Assert.EndsWith("[1.30][IT " & frmMain.TQChar.ITVersion & "]", frmMain.Text)
    End Sub

    <Fact>
    Public Sub TheChecksumsOfVersions115And108AreKnown()
        ' 143:166:212:57 and 143:34:220:57.
        WriteArchiveTool(&H39D4A68FUI)
        Assert.Equal("1.15", TQDefilerNET.modChecksum.CreateChecksum(strGame))
        WriteArchiveTool(&H39DC228FUI)
        Assert.Equal("1.08", TQDefilerNET.modChecksum.CreateChecksum(strGame))
    End Sub

    <Fact>
    Public Sub RecoverDetectReadsTheRegistry()
        ' Mono keeps its registry in files under MONO_REGISTRY_PATH, so the keys written here land
        ' in the test tree.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(strRoot, "registry"))
        Dim strIT As String = Path.Combine(strRoot, "ITGame")
        Directory.CreateDirectory(strIT)
        File.WriteAllText(Path.Combine(strIT, "Tqit.exe"), "")
        Dim strKey As String = "HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler"
        ' Recovery sets every box as stored: news and quote stay off for the other tests.
        Dim values = {"GameDirectory", strGame, "ITGameDirectory", strIT, "GameVersion", "1.20", "ITGameVersion", "1.10",
                      "CharPath", Path.Combine(strRoot, "TQ"), "ITCharPath", Path.Combine(strRoot, "Immortal Throne"),
                      "MainTag", "<M>", "ShowTQMain", "0", "ShowITOnly", "1", "BackupMinutes", "3", "BackupNumber", "1", "ExplicitMinutes", "1",
                      "CheckNewsVersion", "1", "DisableQuote", "1"}
        ' The key tree is deleted even if the button throws. The False argument means no error is
        ' raised when the tree is already gone.
        Try
            For i = 0 To values.Length - 1 Step 2
                TQDefilerNET.modOther.WriteKey(strKey, values(i), values(i + 1))
            Next
            frm.cmdRecoverDetect.PerformClick()
        Finally
            Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\DT\Defiler", False)
        End Try

        Assert.Equal(strIT, frm.lblITGame.Text)
        Assert.Equal("1.20", frm.cboTQ.Text)
        Assert.Equal("1.10", frmMain.TQChar.ITVersion)
        Assert.Equal(Path.Combine(strRoot, "TQ"), frm.lblSaveData.Text)
        Assert.Equal("<M>", frm.txtMainTag.Text)
        Assert.False(frm.chkTQMain.Checked)
        Assert.True(frm.chkShowITOnly.Checked)
        ' BackupMinutes, BackupNumber and ExplicitMinutes are stored as list indexes. "3" selects
        ' cboABMinutes item 3, "15", the same index the timed-backup test uses for 15 minutes, and
        ' "1" selects "10" in the other two lists.
        Assert.Equal({"15", "10", "10"}, {frm.cboABMinutes.Text, frm.cboNumberBackups.Text, frm.cboExplicitMinutes.Text})
    End Sub

    <Fact>
    Public Sub DirectoriesChangeTheSavePathsTheListAndTheRunMenus()
        Dim strNew As String = Path.Combine(strRoot, "TQ2")
        Directory.CreateDirectory(Path.Combine(strNew, "Main", "_Other"))
        Directory.CreateDirectory(Path.Combine(strNew, "Defiler Backups"))
        File.WriteAllText(Path.Combine(strNew, "Main", "_Other", "player.chr"), "")

        frm.tabSettings.SelectedTab = frm.Directories
        AnswerDialog(Sub() frm.fbDialog.SelectedPath = strNew)
        frm.cmdChangeSD.PerformClick()
        Assert.Equal(strNew, frm.lblSaveData.Text)
        Assert.Equal(strNew, frmMain.TQChar.TQCharPath)
        frmMain.FixMe()
        Assert.Equal({"Ares [Main IT Quest]", "Other [Main Quest]"}, Names(frmMain.lstCharList))

        AnswerDialog(Sub() frm.fbDialog.SelectedPath = strNew)
        ' TQ2 holds no game exe, so the run menus are disabled. Choosing the folder with Titan
        ' Quest.exe enables them again.
        frm.cmdChangeG.PerformClick()
        Assert.Equal(strNew, frmMain.strGameDir)
        Assert.False(frmMain.mnuMainRunTQ.Enabled)
        AnswerDialog(Sub() frm.fbDialog.SelectedPath = strGame)
        frm.cmdChangeG.PerformClick()
        Assert.True(frmMain.mnuMainRunTQPVP.Enabled)
    End Sub

    <Fact>
    Public Sub ExecutablesChosenClearedWithStartFolderAndArguments()
        Dim strExe As String = Path.Combine(strGame, "Titan Quest.exe")
        frm.tabSettings.SelectedTab = frm.Executables
        AnswerDialog(Sub() frm.ofDialog.FileName = strExe)
        ' A file dialog picks the exe and a folder dialog picks its start folder. Typing arguments
        ' ticks chkTQCL, and clearing them unticks it.
        frm.btnChangeTQE.PerformClick()
        AnswerDialog(Sub() frm.fbDialog.SelectedPath = strGame)
        frm.btnSetTQStartDir.PerformClick()
        frm.txtTQCLA.Text = "-applaunch 4540"

        Assert.Equal({strExe, strExe, strGame, "-applaunch 4540"}, {frm.lblTQExe.Text, frmMain.strTQExe, frmMain.strTQExeSD, frmMain.strTQCL})
        Assert.True(frm.chkTQCL.Checked)
        frm.txtTQCLA.Text = ""
        Assert.False(frm.chkTQCL.Checked)
        ' Clear empties the exe label, frmMain's exe path and its start folder.
        frm.btnClearTQE.PerformClick()
        Assert.Equal({"", "", ""}, {frm.lblTQExe.Text, frmMain.strTQExe, frmMain.strTQExeSD})
    End Sub

    <Fact>
    Public Sub TQVaultFolderIsChosen()
        frm.tabSettings.SelectedTab = frm.TQVault
        AnswerDialog(Sub() frm.fbDialog.SelectedPath = strGame)
        frm.cmdChangeTQV.PerformClick()
        Assert.Equal(strGame, frm.lblTQVaultPath.Text)
        Assert.Equal(strGame, frmMain.strTQVaultDir)
    End Sub

    <Fact>
    Public Sub DisableInventoryBoxRemovesAndPutsBackTheInventoryPage()
        ' Unticking puts Inventory back as the fifth page, index 4. Ticking removes it again,
        ' which is also the state Dispose leaves.
        frm.chkDisableInventory.Checked = False
        Assert.Same(frmMain.Inventory, frmMain.tabStats.TabPages(4))
        frm.chkDisableInventory.Checked = True
        Assert.False(frmMain.tabStats.TabPages.Contains(frmMain.Inventory))
    End Sub

    <Fact>
    Public Sub TimedBackupCountsPastMidnightAndKeepsTheNewestByName()
        Dim strHero As String = Path.Combine(strRoot, "TQ", "Defiler Backups", "Main", "Hero")
        Directory.CreateDirectory(strHero)
        For i = 1 To 5
            ' These are five old backups named by stamp. Month 00 makes them sort before any real
            ' date, and the oldest name, 00.01, must go once the new backup is added.
            File.WriteAllText(Path.Combine(strHero, "player 00.0" & i & ".2020.0000.chr"), "")
        Next
        Dim strAres As String = Path.Combine(strRoot, "Immortal Throne", "Main", "_Ares")
        File.WriteAllText(Path.Combine(strAres, "winsys.dxb"), "dxb")
        File.WriteAllText(Path.Combine(strAres, "winsys.dxg"), "dxg")
        ' Index 3 selects 15 minutes.
        frm.cboABMinutes.SelectedIndex = 3
        ' A stamp later in the day than now was taken yesterday: far more than 15 minutes ago.
        frm.tmrAB.Tag = Now.AddMinutes(30).ToString("HHmm")

        ' After the tick, tmrAB.Tag holds the new HHmm stamp, which forms the backup names "player
        ' MM.dd.yyyy.HHmm.chr".
        RaiseTick(frm.tmrAB)

        Dim strToday As String = "player " & Now.ToString("MM.dd.yyyy") & "." & frm.tmrAB.Tag & ".chr"
        Assert.Equal({"player 00.02.2020.0000.chr", "player 00.03.2020.0000.chr", "player 00.04.2020.0000.chr", "player 00.05.2020.0000.chr", strToday},
                     Directory.GetFiles(strHero).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray())
        ' Mage, from the User folder, is backed up under Custom. Expansion characters go under
        ' their own Defiler Backups, with the leading underscore dropped from the folder name.
        Assert.True(File.Exists(Path.Combine(strRoot, "TQ", "Defiler Backups", "Custom", "Mage", strToday)))
        Assert.True(File.Exists(Path.Combine(strRoot, "Immortal Throne", "Defiler Backups", "Main", "Ares", strToday)))
        ' The expansion character's caravan files are found beside its player.chr and copied too.
        Dim strCaravan As String = Path.Combine(strRoot, "Immortal Throne", "Defiler Backups", "Main", "Ares", "winsys " & Now.ToString("MM.dd.yyyy") & "." & frm.tmrAB.Tag)
        Assert.Equal({"dxb", "dxg"}, {File.ReadAllText(strCaravan & ".dxb"), File.ReadAllText(strCaravan & ".dxg")})
    End Sub

    <Fact>
    Public Sub BackupListOfACharacterAndNoRestoreOnceTheTimerClearedIt()
        Dim strHero As String = Path.Combine(strRoot, "TQ", "Defiler Backups", "Main", "Hero")
        Directory.CreateDirectory(strHero)
        File.WriteAllText(Path.Combine(strHero, "player 12.31.2019.2300.chr"), "")
        File.WriteAllText(Path.Combine(strHero, "player 01.01.2020.0930.chr"), "")

        frm.lstABCharacters.SelectedIndex = Array.IndexOf(Names(frm.lstABCharacters), "Hero [TQ]")
        ' The backups are listed by date, newest first: 01.01.2020 comes before 12.31.2019, though
        ' in a descending text sort "12..." would lead.
        Assert.Equal({"01.01.2020.0930", "12.31.2019.2300"}, Names(frm.lstBackups))
        frm.lstBackups.SelectedIndex = 1
        Assert.True(frm.cmdRestore.Enabled)

        ' The stamp is set to now with 15 minutes chosen. After this tick the backup list is empty
        ' and restore is disabled.
        frm.tmrAB.Tag = Now.ToString("HHmm")
        frm.cboABMinutes.SelectedIndex = 3
        RaiseTick(frm.tmrAB)
        Assert.Empty(frm.lstBackups.Items)
        Assert.False(frm.cmdRestore.Enabled)
    End Sub

    <Fact>
    Public Sub RestoreWithNoBackupChosenLeavesTheCharacterAndNoonReadsPM()
        Dim strHero As String = Path.Combine(strRoot, "TQ", "Defiler Backups", "Main", "Hero")
        Directory.CreateDirectory(strHero)
        File.WriteAllText(Path.Combine(strHero, "player 01.01.2020.1230.chr"), "backup")
        frm.tabSettings.SelectedTab = frm.AutoBackup
        frm.lstABCharacters.SelectedIndex = Array.IndexOf(Names(frm.lstABCharacters), "Hero [TQ]")
        ' Selecting and then clearing the backup leaves the list filled with nothing chosen.
        frm.lstBackups.SelectedIndex = 0
        frm.lstBackups.SelectedIndex = -1

        Using tmr = AnswerDialogs()
            frm.cmdRestore.PerformClick()
        End Using
        MyProject.Forms.frmMailer.Hide()

        ' player.chr still holds the relative path the constructor wrote, so nothing was copied
        ' over it.
        Assert.Equal("TQ/Main/_Hero", File.ReadAllText(Path.Combine(strRoot, "TQ", "Main", "_Hero", "player.chr")))
        ' The confirmation shows the backup's time of day this way.
        Assert.Equal("12:30 PM", TQDefilerNET.modDateTimeFunctions.NormalTime("1230"))
    End Sub

    <Fact>
    Public Sub AFailedExplicitBackupStartsTheCountdownAgain()
        ' Index 0 of the minutes starts a 5-minute countdown, as the "5 min" after a good backup
        ' shows. No character is chosen, and with Tag "1" this tick is the one that backs up.
        frm.cboExplicitMinutes.SelectedIndex = 0
        frm.chkExplicitMode.Checked = True
        frm.cboExplicitCharacter.SelectedIndex = -1
        frm.tmrExplicit.Tag = "1"

        Using tmr = AnswerDialogs()
            RaiseTick(frm.tmrExplicit)
        End Using
        MyProject.Forms.frmMailer.Hide()
        ' The failed backup restarts the countdown at 5, so one more tick shows 4.
        RaiseTick(frm.tmrExplicit)

        Assert.Equal("4 min", frm.lblCountDownExplicit.Text)
    End Sub

    <Fact>
    Public Sub ExplicitModeCopiesTheChosenCharacterKeepingTwo()
        frm.cboExplicitMinutes.SelectedIndex = 0
        frm.chkExplicitMode.Checked = True
        ' Explicit mode is turned on and off before the save folder changes, so switching it on
        ' again must list the characters afresh.
        frm.chkExplicitMode.Checked = False
        ' Another save folder, then explicit mode again: the names and folders are listed afresh.
        Dim strNew As String = Path.Combine(strRoot, "TQ2")
        Directory.CreateDirectory(Path.Combine(strNew, "Main", "_Other"))
        File.WriteAllText(Path.Combine(strNew, "Main", "_Other", "player.chr"), "other")
        frmMain.TQChar.TQCharPath = strNew
        Scan()
        frm.chkExplicitMode.Checked = True
        frm.cboExplicitCharacter.SelectedIndex = Array.IndexOf(Names(frm.cboExplicitCharacter), "Other [Main Quest]")
        Dim strBackups As String = Path.Combine(strNew, "Defiler Backups", "Explicit", "Main", "_Other")
        ' These are two older stamp folders, with 00.02 made first so that creation order differs
        ' from name order. After the tick, 00.01, the lower name, is gone, and a new stamp folder
        ' holds the copied player.chr.
        Directory.CreateDirectory(Path.Combine(strBackups, "00.02.2020.0000"))
        Directory.CreateDirectory(Path.Combine(strBackups, "00.01.2020.0000"))
        frm.tmrExplicit.Tag = "1"

        RaiseTick(frm.tmrExplicit)

        Dim strDirs = Directory.GetDirectories(strBackups).Select(Function(d) Path.GetFileName(d)).OrderBy(Function(d) d).ToArray()
        Assert.Equal("00.02.2020.0000", strDirs(0))
        Assert.Equal(2, strDirs.Length)
        Assert.Equal("other", File.ReadAllText(Path.Combine(strBackups, strDirs(1), "player.chr")))
        Assert.Equal("5 min", frm.lblCountDownExplicit.Text)
    End Sub

    <Fact>
    Public Sub SettingsDatRoundTripPutsEverySettingBackInItsControl()
        Dim strIT As String = Path.Combine(strRoot, "ITGame")
        Directory.CreateDirectory(strIT)
        frmMain.strITGameDir = strIT
        frmMain.strTQExe = "tq.exe" : frmMain.strTQExeSD = strGame : frmMain.strITExe = "it.exe" : frmMain.strITExeSD = strIT
        frmMain.strTQVaultDir = strGame
        Dim chks = {"chkTQUseCustom", "chkITUseCustom", "chkTQMain", "chkTQCustom", "chkITMain", "chkITCustom", "chkShowITOnly",
                    "chkDisableNewsVersion", "chkDisableOutdated", "chkDisableTQWarnings", "chkDisableQuote", "chkAutoBackup",
                    "chkExplicitMode", "chkDisableInventory", "chkIgnoreInventoryErrors", "chkHideRefreshMsg", "chkTQCL"}
        Dim texts = {"txtTQCLA", "txtITCLA", "txtTQCustomMap", "txtITCustomMap", "txtMainTag", "txtCustomTag", "txtMainITTag", "txtCustomITTag",
                     "cboTQ", "cboIT", "cboABMinutes", "cboNumberBackups", "cboExplicitMinutes"}
        ' Each box is flipped from its current state, and each text is set to "=" plus its name,
        ' so values that themselves hold "=" are written to and read back from the "[key]=value"
        ' lines.
        frm.chkAutoBackup.Tag = "1"
        For Each s In chks
            Dim chk = CType(frm.Controls.Find(s, True)(0), CheckBox)
            chk.Checked = Not chk.Checked
        Next
        For Each s In texts.Take(8)
            frm.Controls.Find(s, True)(0).Text = "=" & s
        Next
        frm.cboTQ.SelectedIndex = 3 : frm.cboIT.SelectedIndex = 1 : frm.cboABMinutes.SelectedIndex = 4
        frm.cboNumberBackups.SelectedIndex = 2 : frm.cboExplicitMinutes.SelectedIndex = 6
        ' Exit saves Settings.dat. The new frmSettings below loads it, and each of its controls
        ' must match the default form's.
        frm.cmdExit.PerformClick()
        frmMain.lstCharList.Items.Clear()
        frmMain.lstCharFiles.Items.Clear()

        Using frmNext As New TQDefilerNET.frmSettings()
            frmNext.Show()
            For Each s In chks
                Assert.True(CType(frm.Controls.Find(s, True)(0), CheckBox).Checked = CType(frmNext.Controls.Find(s, True)(0), CheckBox).Checked, s)
            Next
            For Each s In texts
                Assert.Equal(frm.Controls.Find(s, True)(0).Text, frmNext.Controls.Find(s, True)(0).Text)
            Next
            ' The stored paths come back into the new form's labels and into frmMain's fields, and
            ' the save folder's Defiler Backups\Main exists afterwards.
            Assert.Equal({strGame, "tq.exe", strIT, "it.exe", strGame, Path.Combine(strRoot, "TQ"), Path.Combine(strRoot, "Immortal Throne")},
                         {frmNext.lblGame.Text, frmNext.lblTQExe.Text, frmNext.lblITGame.Text, frmNext.lblITExe.Text, frmNext.lblTQVaultPath.Text, frmNext.lblSaveData.Text, frmNext.lblITSaveData.Text})
            Assert.Equal({strGame, strIT, strGame, "=txtTQCLA"}, {frmMain.strTQExeSD, frmMain.strITExeSD, frmMain.strGameDir, frmMain.strTQCL})
            Assert.True(Directory.Exists(Path.Combine(strRoot, "TQ", "Defiler Backups", "Main")))
            ' Both modes are switched off before the Using block disposes the new form, as Dispose
            ' does for the default form.
            frmNext.chkAutoBackup.Checked = False
            frmNext.chkExplicitMode.Checked = False
        End Using
    End Sub

End Class
