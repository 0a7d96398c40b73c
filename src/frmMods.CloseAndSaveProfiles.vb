Partial Public Class frmMods
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblITBmanShowHidden As System.Windows.Forms.Label
    Friend WithEvents chkITBmanShowHidden As System.Windows.Forms.CheckBox

    ' Mod Profile Variables

#Region "Form Controls"

    ' Close form
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Deleting and rewriting the profile file share one Try, so a failure in either is
        ' reported and the form still goes on to close.
        Try
            ' Save the profiles to the ModProfiles.dat file
            If Exists("ModProfiles.dat") Then Kill("ModProfiles.dat")
            ' The old file is already deleted at this point, so an empty profile list leaves no
            ' ModProfiles.dat at all.
            If Me.mnuProfile.ComboBox.Items.Count > 0 Then
                Dim Index As Int16

                For Index = 0 To Me.strModProfiles.Length - 1
                    ' In VB, comparing a String with Nothing using <> treats Nothing as an empty
                    ' string, so both unset and empty entries are skipped.
                    If Me.strModProfiles(Index) <> Nothing Then
                        ' Append mode adds one CRLF-terminated line per profile to the freshly
                        ' deleted file, so {"A", Nothing, "B"} produces "A" and "B" on two lines.
                        My.Computer.FileSystem.WriteAllText("ModProfiles.dat", Me.strModProfiles(Index) & vbCrLf, True)
                    End If
                Next
            End If
        Catch ex As Exception
            ' The exception is handed on with a message and a title, and execution falls through
            ' to the closing steps.
            ErrorEvent(ex, "Failed to save mod profiles on close.", "(Mods Screen Close Error)", Nothing)
        End Try

        ' Perform Form Closing Operations
        frmMain.Visible = True
        ' The main window is shown and focused before this form is disposed, so control passes
        ' back to it.
        frmMain.Focus()
        Me.Dispose()
    End Sub

    Private Sub frmMods_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the window by any means goes through the same save-and-return path as the close
        ' button.
        cmdClose_Click(Me, e)
    End Sub

#End Region

End Class
