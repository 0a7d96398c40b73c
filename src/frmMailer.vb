Imports System.Net.Mail

''' <summary>
''' The mailer: plain feedback (frmMain's Mailer Tool) or, set up by modOther.ErrorEvent, an error
''' report carrying strAdditionalInfo. It mails the author through the SMTP server named in the
''' application's configuration (system.net/mailSettings). Send, Cancel and close hide it and clear
''' the report, since its callers wait while it is Visible.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class frmMailer
    Inherits System.Windows.Forms.Form

    Private Const strAuthorMail As String = "webmaster@kestrelvane.example"

    Public blnError As Boolean
    Public strOriginalMessage As String = ""
    Public strAdditionalInfo As String = ""

    Private Sub cmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        If Not blnError And Trim(txtMessage.Text) = "" Then
            MsgBox("Please enter a message.", MsgBoxStyle.Exclamation, strAppTitle)
            txtMessage.Focus()
            Exit Sub
        End If
        Try
            SendMail()
        Catch ex As Exception
            MsgBox("The message could not be sent:" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, strAppTitle)
            Exit Sub
        End Try
        ResetMailer()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ResetMailer()
    End Sub

    Private Sub frmMailer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            ResetMailer()
        End If
    End Sub

    Public Sub SendMail()
        Using mail As New MailMessage(strAuthorMail, strAuthorMail)
            If blnError Then
                mail.Subject = strAppTitle & " Error Report"
                mail.Body = txtMessage.Text & vbCrLf & vbCrLf & strAdditionalInfo
            Else
                mail.Subject = strAppTitle & " Feedback"
                mail.Body = txtMessage.Text
            End If
            Using smtp As New SmtpClient()
                smtp.Send(mail)
            End Using
        End Using
    End Sub

    Public Sub ResetMailer()
        Me.Visible = False
        ' The next Show makes a new window: under Mono a window once owned by the main form is not
        ' shown again when ErrorEvent shows it with no owner.
        Me.DestroyHandle()
        blnError = False
        strOriginalMessage = ""
        strAdditionalInfo = ""
        txtMessage.Text = ""
        Me.Text = "TQ Defiler Mailer Tool"
        lblMessage.Text = "Message:"
        lblStackTrace.Visible = False
    End Sub

End Class
