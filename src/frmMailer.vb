' Placeholder: filled by the issue "frmMailer: the error report and the mailer tool, with an SMTP stand-in".
Public Class frmMailer
    Inherits System.Windows.Forms.Form

    Public blnError As Boolean
    Public strOriginalMessage As String
    Public strAdditionalInfo As String
    Friend WithEvents txtMessage As New System.Windows.Forms.TextBox
    Friend WithEvents lblMessage As New System.Windows.Forms.Label
    Friend WithEvents lblStackTrace As New System.Windows.Forms.Label

End Class
