''' <summary>
''' The survey window that frmMain_Load shows in July and August 2011; it holds nothing else.
''' </summary>
Public Class frmSurvey
    Inherits System.Windows.Forms.Form

End Class
