Imports System.Diagnostics
Imports TQDefilerNET.My

''' <summary>
''' Patch Game (frmMain.cmdPatchGame): the memory patch of the running base game, tried on the game
''' stand-in (stubs/bin/tqgame) holding a made executable.
''' </summary>
<Collection("Forms")>
Public Class PatchGameTests

    ''' <summary>
    ''' A PE32 file with image base &amp;H400000 and two sections: .text (address &amp;H1000, file
    ''' &amp;H400-&amp;H4400) and .data (address &amp;H6000, file &amp;H4400-&amp;H9400), holding the
    ''' unpatched bytes at the patch positions unless blnOriginal is False.
    ''' </summary>
    Private Shared Function MadeExe(ByVal blnOriginal As Boolean) As Byte()
        ' An upper bound of &H93FF gives &H9400 bytes, which is exactly where .data ends in the
        ' file.
        Dim bytExe(&H93FF) As Byte
        Dim Put32 = Sub(intAt As Integer, intValue As Integer) BitConverter.GetBytes(intValue).CopyTo(bytExe, intAt)
        bytExe(0) = AscW("M") : bytExe(1) = AscW("Z")
        ' e_lfanew at &H3C points to the PE signature at &H80. The file header follows at &H84, so
        ' the section count sits at &H86 and the optional-header size at &H94.
        Put32(&H3C, &H80)
        Put32(&H80, &H4550)                                         ' "PE\0\0"
        bytExe(&H86) = 2                                            ' sections
        bytExe(&H94) = &HE0                                         ' size of the optional header
        ' The optional header starts at &H98. The image base, image size and header size sit at
        ' its offsets 28, 56 and 60.
        Put32(&H98 + 28, &H400000)                                  ' image base
        Put32(&H98 + 56, &HB000)                                    ' size of the image
        Put32(&H98 + 60, &H400)                                     ' size of the headers
        ' &H98 + &HE0 = &H178 is where the section table starts. Each entry is 40 bytes, so the
        ' .data entry is at &H1A0. Offsets 12, 16 and 20 of an entry hold the virtual address, raw
        ' size and raw file offset.
        Put32(&H178 + 12, &H1000) : Put32(&H178 + 16, &H4000) : Put32(&H178 + 20, &H400)
        Put32(&H1A0 + 12, &H6000) : Put32(&H1A0 + 16, &H5000) : Put32(&H1A0 + 20, &H4400)
        If blnOriginal Then
            ' File offset &H3CB0 lies in .text, so it loads at &H400000 + &H1000 + (&H3CB0 -
            ' &H400) = &H4048B0. Offset &H85C5 lies in .data and loads at &H400000 + &H6000 +
            ' (&H85C5 - &H4400) = &H40A1C5. These are the addresses the tests read back.
            Put32(&H3CB0, -19708)
            bytExe(&H85C5) = &HF : bytExe(&H85C6) = &H84 : bytExe(&H85C7) = &H7C
        End If
        Return bytExe
    End Function

    Private Shared Function MadeGameDir(ByVal blnOriginal As Boolean) As String
        Dim strDir As String = NewDir("tqd-patch-")
        File.WriteAllBytes(Path.Combine(strDir, "Titan Quest.exe"), MadeExe(blnOriginal))
        Return strDir
    End Function

    ''' <summary>Starts the game stand-in on the made executable and waits for its window.</summary>
    Private Shared Function StartGame(ByVal strDir As String) As Process
        Dim strGame As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs", "bin", "tqgame"))
        Dim prcGame As Process = Process.Start(New ProcessStartInfo(strGame, """Titan Quest"" """ & Path.Combine(strDir, "Titan Quest.exe") & """") With {.UseShellExecute = False})
        ' FindWindow is polled up to 50 times, 100 ms apart, for about 5 seconds. The process is
        ' returned whether or not the window appeared.
        For i As Integer = 1 To 50
            If TQDefilerNET.modDeclarations.FindWindow("Titan Quest", "Titan Quest") <> 0 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return prcGame
    End Function

    Private Shared Function ReadGame(ByVal prcGame As Process, ByVal intAddress As Integer, ByVal intCount As Integer) As Byte()
        Dim bytRead(intCount - 1) As Byte
        ' On Linux, positions in /proc/<pid>/mem are the process's virtual addresses, so seeking
        ' to intAddress reads the loaded game's memory.
        Using fs As New FileStream("/proc/" & prcGame.Id & "/mem", FileMode.Open, FileAccess.Read)
            fs.Seek(intAddress, SeekOrigin.Begin)
            fs.Read(bytRead, 0, intCount)
        End Using
        Return bytRead
    End Function

    <Fact>
    Public Sub PatchWritesTheFiveBytesIntoTheRunningGameOnce()
        Dim frm As TQDefilerNET.frmMain = MyProject.Forms.frmMain
        frm.strGameDir = MadeGameDir(True)
        frm.TQChar.IT = False
        frm.TQChar.Version = "1.30"
        Dim prcGame As Process = StartGame(frm.strGameDir)
        Try
            ' After the first patch, both places differ from the made file. A second call reports
            ' that the game is already patched and does not write again.
            Assert.StartsWith("Titan Quest has been patched", frm.PatchGameMemory())
            Assert.Equal(New Byte() {0, &HB3}, ReadGame(prcGame, &H4048B0, 2))
            Assert.Equal(New Byte() {&HE9, &H7D, &H0, 0, 0, &H90}, ReadGame(prcGame, &H40A1C5, 6))
            Assert.Equal("Titan Quest is already patched.", frm.PatchGameMemory())
        Finally
            prcGame.Kill()
            prcGame.WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub PatchRefusesWithoutTheRightGameRunning()
        Dim frm As TQDefilerNET.frmMain = MyProject.Forms.frmMain
        frm.strGameDir = MadeGameDir(False)
        frm.TQChar.IT = False
        frm.TQChar.Version = "1.30"
        ' With no game running, the check stops before any memory is read. With the game running,
        ' the zeroed patch places fail the memory check and the memory is left unchanged.
        Assert.StartsWith("Titan Quest is not running", frm.PatchGameMemory())
        Dim prcGame As Process = StartGame(frm.strGameDir)
        Try
            Assert.StartsWith("Memory check failed", frm.PatchGameMemory())
            Assert.Equal(New Byte() {0, 0}, ReadGame(prcGame, &H4048B0, 2))
            ' The version and then the expansion flag are each checked on their own while the game
            ' runs. The flag is reset in Finally because frmMain is the shared default instance.
            frm.TQChar.Version = "1.15"
            Assert.Equal("Version 1.15 of Titan Quest cannot be patched by this feature!", frm.PatchGameMemory())
            frm.TQChar.Version = "N/A"
            Assert.Equal("Your game version is unknown, cannot continue!", frm.PatchGameMemory())
            frm.TQChar.IT = True
            Assert.Equal("This feature is not used for Immortal Throne!", frm.PatchGameMemory())
        Finally
            frm.TQChar.IT = False
            prcGame.Kill()
            prcGame.WaitForExit()
        End Try
    End Sub

End Class
