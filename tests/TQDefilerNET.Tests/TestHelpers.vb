Imports System.Linq
Imports TQDefilerNET.My

''' <summary>What several test classes share: temp folders and the program's default forms.</summary>
Friend Module TestHelpers

    Function NewDir(strPrefix As String) As String
        Dim strDir As String = Path.Combine(Path.GetTempPath(), strPrefix & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strDir)
        Return strDir
    End Function

    ''' <summary>The main form, loaded once with settings that keep it off the network, shown, its
    ''' tmrFixMe stopped.</summary>
    Function QuietMainForm() As TQDefilerNET.frmMain
        Dim frm As TQDefilerNET.frmMain = MyProject.Forms.frmMain
        If frm.colCity Is Nothing Then
            Dim strDir As String = NewDir("tqd-set-")
            File.WriteAllLines(Path.Combine(strDir, "Settings.dat"), {"""[disableinternet]=True""", """[disablequote]=True"""})
            frm.strSettingsDir = strDir
        End If
        frm.Show()
        frm.tmrFixMe.Enabled = False
        Return frm
    End Function

    ''' <summary>Raises a timer's Tick event once, as the timer does.</summary>
    Sub RaiseTick(ByVal tmr As System.Windows.Forms.Timer)
        GetType(System.Windows.Forms.Timer).GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tmr, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Starts a timer that answers each dialog the code shows as a user does: its text box, if
    ''' any, gets strInput, then its Yes or OK button is clicked. Dispose it when done.
    ''' </summary>
    Function AnswerDialogs(Optional ByVal strInput As String = "") As System.Windows.Forms.Timer
        Dim tmr As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 For Each f As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().ToArray()
                                     If Not f.Modal Then Continue For
                                     For Each c As System.Windows.Forms.Control In f.Controls.OfType(Of System.Windows.Forms.TextBox)()
                                         c.Text = strInput
                                     Next
                                     f.Controls.OfType(Of System.Windows.Forms.Button)().First(Function(c) {"Yes", "OK"}.Contains(c.Text.Replace("&", ""))).PerformClick()
                                 Next
                             End Sub
        tmr.Start()
        Return tmr
    End Function

    Sub SetGames(ByVal strTQ As String, ByVal strVersion As String, ByVal strIT As String, ByVal strITVersion As String)
        Dim frmMain As TQDefilerNET.frmMain = MyProject.Forms.frmMain
        frmMain.strGameDir = strTQ
        frmMain.TQChar.Version = strVersion
        frmMain.strITGameDir = strIT
        frmMain.TQChar.ITVersion = strITVersion
    End Sub

End Module
