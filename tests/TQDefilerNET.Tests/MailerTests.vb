Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports TQDefilerNET.My

''' <summary>
''' frmMailer: Send mails the report or feedback through the SMTP server in the configuration (this
''' project's App.config names the sink the tests start), and Send, Cancel and close clear the report.
''' </summary>
<Collection("Forms")>
Public Class MailerTests

    Private Const intPort As Integer = 26925

    ''' <summary>Starts stubs/smtpsink.py on intPort writing into strMailDir; waits until it listens.</summary>
    Private Shared Function StartSink(ByVal strMailDir As String) As Process
        Dim strSink As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs", "smtpsink.py"))
        Dim p As Process = Process.Start(New ProcessStartInfo("python3", """" & strSink & """ " & intPort & " """ & strMailDir & """") With {.UseShellExecute = False})
        For i As Integer = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", intPort)
                End Using
                Return p
            Catch ex As SocketException
                Threading.Thread.Sleep(50)
            End Try
        Next
        p.Kill()
        Throw New TimeoutException("SMTP sink did not start")
    End Function

    ''' <summary>Ends the sink and waits until it has, so the next test's sink can take intPort.</summary>
    Private Shared Sub StopSink(ByVal p As Process)
        p.Kill()
        p.WaitForExit()
    End Sub

    ''' <summary>Sets the mailer up as modOther.ErrorEvent does after its message box.</summary>
    Private Shared Sub ShowReport(ByVal frm As TQDefilerNET.frmMailer, ByVal strProgramMessage As String)
        frm.Show(Nothing)
        frm.blnError = True
        frm.Text = "TQ Defiler Error Reporting Tool"
        frm.strOriginalMessage &= vbCrLf & vbCrLf & "Please enter a description of what you were doing when the error occurred here and any other information you think may apply (optional)."
        frm.txtMessage.Text = frm.strOriginalMessage
        frm.lblMessage.Text = "Message (Optional):"
        frm.lblStackTrace.Visible = True
        frm.strAdditionalInfo = "Program Message: " & strProgramMessage & vbCrLf & "Exception Message: boom"
    End Sub

    <DllImport("libX11")> Private Shared Function XOpenDisplay(ByVal strName As String) As IntPtr
    End Function
    <DllImport("libX11")> Private Shared Function XGetWindowAttributes(ByVal d As IntPtr, ByVal w As IntPtr, ByVal bytAttributes As Byte()) As Integer
    End Function

    ''' <summary>Whether the form's X11 window is on screen (map_state IsViewable in XWindowAttributes).</summary>
    Private Shared Function Viewable(ByVal frm As Form) As Boolean
        Dim bytAttributes(255) As Byte
        XGetWindowAttributes(XOpenDisplay(Nothing), frm.Handle, bytAttributes)
        Return BitConverter.ToInt32(bytAttributes, 92) = 2
    End Function

    <Fact>
    Public Sub SendMailsErrorReportWithDetailsToAuthorAndClearsIt()
        Dim strDir As String = NewDir("tqd-mail-")
        Dim sink As Process = StartSink(strDir)
        Try
            Dim frm As TQDefilerNET.frmMailer = MyProject.Forms.frmMailer
            ShowReport(frm, "Failed to check for corruption.")
            frm.txtMessage.Text = "I opened a save." & frm.txtMessage.Text

            frm.cmdSend.PerformClick()

            Dim strMail As String = File.ReadAllText(Directory.GetFiles(strDir).Single())
            Assert.Contains("To: webmaster@kestrelvane.example", strMail)
            Assert.Contains("Subject: BelsaRia's TQ Defiler.NET Error Report", strMail)
            Assert.Contains("I opened a save." & vbCrLf & vbCrLf & "Please enter a description", strMail)
            Assert.Contains("Program Message: Failed to check for corruption." & vbCrLf & "Exception Message: boom", strMail)
            Assert.False(frm.Visible)
            Assert.False(frm.blnError)
            Assert.Equal("", frm.strOriginalMessage)
            Assert.Equal("", frm.strAdditionalInfo)
            Assert.Equal("", frm.txtMessage.Text)
            Assert.Equal("Message:", frm.lblMessage.Text)
            Assert.False(frm.lblStackTrace.Visible)
        Finally
            StopSink(sink)
        End Try
    End Sub

    <Fact>
    Public Sub CancelAndCloseSendNothingAndNextFeedbackCarriesNoReport()
        Dim strDir As String = NewDir("tqd-mail-")
        Dim sink As Process = StartSink(strDir)
        Try
            Dim frm As TQDefilerNET.frmMailer = MyProject.Forms.frmMailer
            ShowReport(frm, "first")
            frm.cmdCancel.PerformClick()
            Assert.False(frm.Visible)
            ShowReport(frm, "second")
            frm.Close()
            Assert.False(frm.IsDisposed)
            Assert.False(frm.Visible)
            Assert.Empty(Directory.GetFiles(strDir))

            frm.Show()
            Assert.Equal("TQ Defiler Mailer Tool", frm.Text)
            frm.txtMessage.Text = "Nice tool."
            frm.cmdSend.PerformClick()

            Dim strMail As String = File.ReadAllText(Directory.GetFiles(strDir).Single())
            Assert.Contains("Subject: BelsaRia's TQ Defiler.NET Feedback", strMail)
            Assert.EndsWith(vbCrLf & vbCrLf & "Nice tool." & vbCrLf, strMail)
            Assert.DoesNotContain("Program Message", strMail)
            Assert.False(frm.Visible)
        Finally
            StopSink(sink)
        End Try
    End Sub

    ''' <summary>Download -> Mailer Tool shows the mailer owned by the main form; an error report after
    ''' it, shown with no owner, is on screen and mails too.</summary>
    <Fact>
    Public Sub ErrorReportAfterTheMailerToolIsOnScreen()
        Dim strDir As String = NewDir("tqd-mail-")
        Dim sink As Process = StartSink(strDir)
        Try
            Dim frm As TQDefilerNET.frmMailer = MyProject.Forms.frmMailer
            Dim tmrSend As New Timer With {.Interval = 200}
            AddHandler tmrSend.Tick, Sub()
                                         tmrSend.Stop()
                                         frm.txtMessage.Text = "Nice tool."
                                         frm.cmdSend.PerformClick()
                                     End Sub
            tmrSend.Start()
            QuietMainForm().mnuMailerTool.PerformClick()

            ShowReport(frm, "after the mailer")
            Application.DoEvents()
            Assert.True(Viewable(frm))
            frm.cmdSend.PerformClick()
            Assert.Equal(2, Directory.GetFiles(strDir).Length)
        Finally
            StopSink(sink)
        End Try
    End Sub

End Class
