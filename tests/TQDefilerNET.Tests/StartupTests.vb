Imports System.Linq
Imports System.Windows.Forms
Imports TQDefilerNET.My

''' <summary>
''' The start-up: the main form loads with the settings form hidden and its city boxes in order.
''' </summary>
<Collection("Forms")>
Public Class StartupTests

    <Fact>
    Public Sub MainFormLoadsWithSettingsHiddenAndCityBoxesInOrder()
        Dim strDir As String = NewDir("tqd-main-")
        File.WriteAllLines(Path.Combine(strDir, "Settings.dat"), {"""[disableinternet]=True""", """[disablequote]=True"""})
        ' A form of its own: other tests load the default instance and add its Character tab.
        MyProject.Forms.frmMain.strSettingsDir = strDir
        Dim frm As New TQDefilerNET.frmMain()
        frm.strSettingsDir = strDir

        frm.Show()
        Application.DoEvents()

        Assert.Equal(New String() {"Main", "About"}, frm.tabMain.TabPages.Cast(Of TabPage).Select(Function(p) p.Name).ToArray())
        Assert.False(MyProject.Forms.frmSettings.Visible)
        Assert.Equal(30, frm.colCity.Count)
        Assert.Same(frm.chkCity0, frm.colCity(1))
        Assert.Same(frm.chkCity29, frm.colCity(30))
        Assert.True(frm.tmrFixMe.Enabled)
        frm.Dispose()
    End Sub

End Class
