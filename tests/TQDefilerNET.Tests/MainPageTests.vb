Imports System.Linq
Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports TQDefilerNET.My

''' <summary>
''' The Main page and the menus: news, captions and quote from the download stand-in
''' (stubs/dlserver.py), launching the game and TQVault, links, fixing caravan files and exiting.
''' </summary>
<Collection("Forms")>
Public Class MainPageTests

    Private Shared ReadOnly strStubs As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs"))

    ''' <summary>A shell script at strFile that appends a line (made by strEcho) to strLog.</summary>
    Private Shared Sub Script(strFile As String, strEcho As String, strLog As String)
        File.WriteAllText(strFile, "#!/bin/sh" & vbLf & "echo """ & strEcho & """ >> '" & strLog & "'" & vbLf)
        Process.Start("chmod", "+x """ & strFile & """").WaitForExit()
    End Sub

    Private Shared Function WaitLines(strLog As String, intCount As Integer) As String()
        Dim dtEnd As Date = Now.AddSeconds(10)
        While Now < dtEnd
            If File.Exists(strLog) AndAlso File.ReadAllLines(strLog).Length >= intCount Then Return File.ReadAllLines(strLog)
            Threading.Thread.Sleep(50)
        End While
        Return If(File.Exists(strLog), File.ReadAllLines(strLog), New String() {})
    End Function

    Private Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim intPort As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return intPort
    End Function

    ''' <summary>
    ''' Starts the download stand-in on files under strRoot (a folder per host) and routes web
    ''' requests through it; strRoot Nothing routes them to a port where nothing answers.
    ''' </summary>
    Private Shared Function Serve(strRoot As String) As Process
        Dim intPort As Integer = FreePort()
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & intPort)
        If strRoot Is Nothing Then Return Nothing
        Dim p As Process = Process.Start("python3", """" & Path.Combine(strStubs, "dlserver.py") & """ " & intPort & " """ & strRoot & """")
        Dim dtEnd As Date = Now.AddSeconds(10)
        While Now < dtEnd
            Try
                Using c As New TcpClient("127.0.0.1", intPort)
                End Using
                Exit While
            Catch ex As SocketException
                Threading.Thread.Sleep(50)
            End Try
        End While
        Return p
    End Function

    ''' <summary>Writes the files the code downloads: host folder, then path.</summary>
    Private Shared Function ServerFiles(strVersion As String) As String
        Dim strRoot As String = NewDir("tqd-www-")
        Dim strDL As String = Path.Combine(strRoot, "www.defiler-downloads.example", "apps", "tqdefiler")
        Dim strQuote As String = Path.Combine(strRoot, "www.tqtools.example", "apps", "tqdefiler")
        Directory.CreateDirectory(strDL)
        Directory.CreateDirectory(strQuote)
        File.WriteAllText(Path.Combine(strDL, "netlatestnews.txt"), "Head @ one$Body$$Second @ two$More" & vbLf)
        File.WriteAllText(Path.Combine(strDL, "netlatestversion.txt"), strVersion & vbLf)
        File.WriteAllText(Path.Combine(strDL, "netlatestdate.txt"), "01/02/2011" & vbLf)
        File.WriteAllText(Path.Combine(strDL, "netdownloadcaptions.txt"), "[AutoUpdate]=Update to " & strVersion & vbLf & "[unknown]=zzz" & vbLf & "[itemus]=Itemus " & strVersion & vbLf)
        File.WriteAllText(Path.Combine(strQuote, "netquote.txt"), "A quote." & vbLf)
        Return strRoot
    End Function

    ''' <summary>The main form, loaded once and quiet, shown on its Main page.</summary>
    Private Shared Function MainForm() As TQDefilerNET.frmMain
        Dim frm As TQDefilerNET.frmMain = QuietMainForm()
        frm.tabMain.SelectedTab = frm.Main
        Return frm
    End Function

    <Fact>
    Public Sub LoadShowsNewsCaptionsAndQuoteFromTheServer()
        Dim p As Process = Serve(ServerFiles(My.Application.Info.Version.ToString(3)))
        Try
            Dim sett = MyProject.Forms.frmSettings
            sett.chkDisableNewsVersion.Checked = False
            sett.chkDisableQuote.Checked = False
            MyProject.Forms.frmMain.Dispose()
            Dim strDir As String = NewDir("tqd-set-")
            File.WriteAllLines(Path.Combine(strDir, "Settings.dat"), {"""[disableinternet]=False""", """[disablequote]=False"""})
            Dim frm As TQDefilerNET.frmMain = MyProject.Forms.frmMain
            frm.strSettingsDir = strDir
            frm.Show()
            frm.tmrFixMe.Enabled = False

            Dim rtf As RichTextBox = frm.rtfLatestNews
            Assert.Equal({"Latest Version: " & My.Application.Info.Version.ToString(2), "Latest Upload: 01/02/2011", "", "Head @ one", "Body", "", "Second @ two", "More"}, rtf.Lines)
            rtf.Select(rtf.GetFirstCharIndexFromLine(6), 3)
            Assert.Equal(Drawing.Color.CornflowerBlue, rtf.SelectionColor)
            rtf.Select(rtf.GetFirstCharIndexFromLine(6) + 7, 1)
            Assert.Equal(Drawing.Color.BlueViolet, rtf.SelectionColor)
            rtf.Select(rtf.GetFirstCharIndexFromLine(7), 3)
            Assert.Equal(Drawing.Color.Black, rtf.SelectionColor)
            Assert.False(frm.btnUpdateNow.Visible)

            Assert.Equal("Update to " & My.Application.Info.Version.ToString(3), frm.mnuDownloadUpdateNow.Text)
            Assert.Equal("Itemus " & My.Application.Info.Version.ToString(3), frm.mnuDownloadItemusModule.Text)
            Assert.Equal("Lite Version", frm.mnuDownloadLite.Text)

            Assert.Equal("A quote.", frm.tmrQOTD.Tag)
            Assert.True(frm.tmrQOTD.Enabled)
            Assert.True(frm.lblQuoteLink.Visible)
        Finally
            p.Kill()
            MyProject.Forms.frmSettings.chkDisableNewsVersion.Checked = True
            MyProject.Forms.frmSettings.chkDisableQuote.Checked = True
        End Try
    End Sub

    <Fact>
    Public Sub RefreshNewsShowsTheFailureWhenTheServerIsDown()
        Dim frm = MainForm()
        Serve(Nothing)
        frm.cmdGetNews.PerformClick()
        Assert.StartsWith("Error Occurred While Trying to Download Latest Version/News", frm.rtfLatestNews.Text)
    End Sub

    ''' <summary>News that ends with a line break, then a newer version with more digits in a part.</summary>
    <Fact>
    Public Sub NewerVersionWithoutPromptOpensTheFullDownloadAndCloses()
        Dim strDir As String = NewDir("tqd-upd-")
        Dim strLog As String = Path.Combine(strDir, "browser.log")
        Script(Path.Combine(strDir, "browser"), "$1", strLog)
        Environment.SetEnvironmentVariable("BROWSER", Path.Combine(strDir, "browser"))
        Dim frm = MainForm()
        MyProject.Forms.frmSettings.chkDisableOutdated.Checked = True
        Dim strRoot As String = ServerFiles("10.0.0")
        File.WriteAllText(Path.Combine(strRoot, "www.defiler-downloads.example", "apps", "tqdefiler", "netlatestnews.txt"), "Head @ one$Body$" & vbLf)
        Dim p As Process = Serve(strRoot)
        Try
            Using tmr = AnswerDialogs()
                frm.cmdGetNews.PerformClick()
            End Using
            Assert.Equal({"http://www.tqtools.example/apps/tqdefiler/downloads/TQDefilerNET.zip"}, WaitLines(strLog, 1))
            Assert.True(frm.IsDisposed)
        Finally
            p.Kill()
            MyProject.Forms.frmSettings.chkDisableOutdated.Checked = False
        End Try
    End Sub

    ''' <summary>Opening the mod manager tests its access to a game.dll and leaves its bytes.</summary>
    <Fact>
    Public Sub ModManagerKeepsTheGameDllItTests()
        Dim strDir As String = NewDir("tqd-modsby-"), strSaves As String = NewDir("tqd-modsby-")
        File.WriteAllBytes(Path.Combine(strDir, "Game.dll"), New Byte(&H13FFFF) {})
        File.WriteAllBytes(Path.Combine(strDir, "Titan Quest.exe"), New Byte(&H3FFF) {})
        File.WriteAllText(Path.Combine(strDir, "Engine.dll"), "engine")
        File.WriteAllText(Path.Combine(strSaves, "game.dll"), "game")
        Dim frm = MainForm()
        SetGames(strDir, "1.30", "", "N/A")
        frm.TQChar.TQCharPath = strSaves
        frm.TQChar.ITCharPath = ""
        Try
            frm.mnuModsBy.PerformClick()
            Assert.Equal("game", File.ReadAllText(Path.Combine(strSaves, "game.dll")))
        Finally
            MyProject.Forms.frmMods.tmrRefresh.Enabled = False
            MyProject.Forms.frmMods.Dispose()
            frm.Show()
        End Try
    End Sub

    <Fact>
    Public Sub TrayQuitClosesTheMainForm()
        Dim frm = MainForm()
        frm.QuitToolStripMenuItem.PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub DownloadsAndLinksGoToTheBrowser()
        Dim strDir As String = NewDir("tqd-web-")
        Dim strLog As String = Path.Combine(strDir, "browser.log")
        Script(Path.Combine(strDir, "browser"), "$1", strLog)
        Environment.SetEnvironmentVariable("BROWSER", Path.Combine(strDir, "browser"))
        Dim frm = MainForm()
        frm.mnuDownloadCBFP.PerformClick()
        Assert.Equal({"http://www.tqtools.example/apps/tqdefiler/downloads/CBFP.zip"}, WaitLines(strLog, 1))
    End Sub

    ''' <summary>Main -> Disable Immortal Throne Intro Video renames the expansion's Videos folder back and
    ''' forth; the item's check follows when the menu opens.</summary>
    <Fact>
    Public Sub DisableITIntroVideoSwitchesTheExpansionVideosFolder()
        Dim strDir As String = NewDir("tqd-vid-")
        Directory.CreateDirectory(Path.Combine(strDir, "Videos"))
        Dim frm = MainForm()
        frm.strGameDir = strDir & "-none"
        frm.strITGameDir = strDir
        frm.mnuMain.ShowDropDown()
        frm.mnuMainDisableITIntroVideo.PerformClick()
        frm.mnuMain.HideDropDown()
        frm.mnuMain.ShowDropDown()
        Assert.Equal({Path.Combine(strDir, "VideosDis")}, Directory.GetDirectories(strDir))
        Assert.True(frm.mnuMainDisableITIntroVideo.Checked)

        frm.mnuMainDisableITIntroVideo.PerformClick()
        frm.mnuMain.HideDropDown()
        frm.mnuMain.ShowDropDown()
        Assert.Equal({Path.Combine(strDir, "Videos")}, Directory.GetDirectories(strDir))
        Assert.False(frm.mnuMainDisableITIntroVideo.Checked)
        frm.mnuMain.HideDropDown()
    End Sub

    ''' <summary>
    ''' The configured executable starts in its start folder; without one the game folder's exe
    ''' starts there. The custom command line follows the PvP switch.
    ''' </summary>
    <Fact>
    Public Sub RunGameChoosesExecutableFolderAndCommandLine()
        Dim strDir As String = NewDir("tqd-run-")
        Dim strLog As String = Path.Combine(strDir, "run.log")
        Directory.CreateDirectory(Path.Combine(strDir, "Game"))
        Directory.CreateDirectory(Path.Combine(strDir, "Start"))
        Script(Path.Combine(strDir, "Game", "Titan Quest.exe"), "game|$PWD|$*", strLog)
        Script(Path.Combine(strDir, "Launcher"), "launcher|$PWD|$*", strLog)
        Dim frm = MainForm()
        MyProject.Forms.frmSettings.chkTQCL.Checked = True
        frm.strTQCL = "-x"
        frm.strGameDir = Path.Combine(strDir, "Game")
        frm.strTQExe = ""
        frm.strTQExeSD = Path.Combine(strDir, "Start")
        frm.mnuMainRunTQ.Enabled = True
        frm.mnuMainRunTQPVP.Enabled = True

        frm.mnuMainRunTQ.PerformClick()
        WaitLines(strLog, 1)
        frm.mnuMainRunTQPVP.PerformClick()
        WaitLines(strLog, 2)
        frm.strTQExe = Path.Combine(strDir, "Launcher")
        frm.mnuMainRunTQ.PerformClick()

        Dim strGame As String = Path.Combine(strDir, "Game")
        Assert.Equal({"game|" & strGame & "|-x", "game|" & strGame & "|/pvp -x", "launcher|" & Path.Combine(strDir, "Start") & "|-x"}, WaitLines(strLog, 3))
    End Sub

    <Fact>
    Public Sub ViewInventoryStartsTQVaultWithTheCharacterName()
        Dim strDir As String = NewDir("tqd-vault-")
        Dim strLog As String = Path.Combine(strDir, "vault.log")
        Script(Path.Combine(strDir, "TQVault.exe"), "$PWD|$*", strLog)
        Dim frm = MainForm()
        frm.strTQVaultDir = strDir
        frm.strGameDir = strDir
        frm.TQChar.Name = "Hero"
        frm.TQChar.IT = False
        frm.TQChar.MainQuest = True
        frm.mnuCharacterViewInventory.PerformClick()
        Dim strLine As String = WaitLines(strLog, 1).Single()
        Assert.StartsWith(strDir & "|", strLine)
        Assert.Contains("Hero", strLine)
    End Sub

    ''' <summary>
    ''' A caravan file: checksum at byte 1, at byte 53 the length of the path that starts at 57.
    ''' </summary>
    Private Shared Sub Caravan(strFile As String, strPath As String, blnGoodCheck As Boolean)
        Dim b(56 + strPath.Length + 8 - 1) As Byte
        b(52) = CByte(strPath.Length)
        Text.Encoding.ASCII.GetBytes(strPath).CopyTo(b, 56)
        File.WriteAllBytes(strFile, b)
        If blnGoodCheck Then
            BitConverter.GetBytes(TQDefilerNET.CreateCaravanCheck(strFile)).CopyTo(b, 0)
            File.WriteAllBytes(strFile, b)
        End If
    End Sub

    ''' <summary>
    ''' Counts the folders whose caravan path (1) or checksum (2) was fixed, not those with
    ''' nothing to do (0) or no caravan files (3); the shared storage counts too.
    ''' </summary>
    <Fact>
    Public Sub FixAllCaravanFilesCountsTheRepairedFolders()
        Dim strRoot As String = NewDir("tqd-crv-")
        For Each strName As String In {"_Moved", "_BadSum", "_NoFiles", "_Fine"}
            Directory.CreateDirectory(Path.Combine(strRoot, "Main", strName))
            File.WriteAllBytes(Path.Combine(strRoot, "Main", strName, "player.chr"), {0})
        Next
        Directory.CreateDirectory(Path.Combine(strRoot, "Sys"))
        Caravan(Path.Combine(strRoot, "Main", "_Moved", "winsys.dxb"), "C:/Old/Main/_Moved/winsys.dxb", True)
        Caravan(Path.Combine(strRoot, "Main", "_BadSum", "winsys.dxb"), strRoot & "/Main/_BadSum/winsys.dxb", False)
        Caravan(Path.Combine(strRoot, "Main", "_Fine", "winsys.dxb"), strRoot & "/Main/_Fine/winsys.dxb", True)
        Caravan(Path.Combine(strRoot, "Sys", "winsys.dxb"), "C:/Old/Sys/winsys.dxb", True)
        Dim frm = MainForm()
        frm.TQChar.TQCharPath = strRoot
        frm.TQChar.ITCharPath = ""
        frm.FixMe()
        frm.TQChar.ITCharPath = strRoot
        Dim bytFine As Byte() = File.ReadAllBytes(Path.Combine(strRoot, "Main", "_Fine", "winsys.dxb"))

        Assert.Equal(3, frm.FixAllCaravanFiles())

        Dim strMoved As String = Path.Combine(strRoot, "Main", "_Moved", "winsys.dxb")
        Dim bytMoved As Byte() = File.ReadAllBytes(strMoved)
        Assert.Contains("_Moved/winsys.dxb", Text.Encoding.ASCII.GetString(bytMoved, 56, bytMoved(52)))
        Assert.DoesNotContain("Old", Text.Encoding.ASCII.GetString(bytMoved))
        Assert.Equal(TQDefilerNET.CreateCaravanCheck(strMoved), BitConverter.ToInt32(bytMoved, 0))
        Assert.True(File.Exists(strMoved & "fixbak"))
        Assert.DoesNotContain("Old", Text.Encoding.ASCII.GetString(File.ReadAllBytes(Path.Combine(strRoot, "Sys", "winsys.dxb"))))
        Assert.Equal(bytFine, File.ReadAllBytes(Path.Combine(strRoot, "Main", "_Fine", "winsys.dxb")))
        Assert.Equal(0, frm.FixAllCaravanFiles())
        frm.TQChar.ITCharPath = ""
    End Sub

End Class
