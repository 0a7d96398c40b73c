''' <summary>
''' Restores chosen game-file backups. frmMods' Main --> Restore Advanced... shows it and hides
''' frmMods. Each backup that exists in the two game folders (the files frmMods' Restore Files
''' restores) is listed as a check box; Restore copies the checked ones over their live files and
''' tells how many; closing it shows frmMods again and refreshes it.
''' </summary>
Partial Public Class frmRestore
    Inherits System.Windows.Forms.Form

    Private Sub frmRestore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = frmMain.Icon
        For Each strFile As String In New String() {"Game.dll", "Engine.dll", "Titan Quest.exe", "Titan QuestD.exe"}
            AddBackup("Titan Quest", frmMain.strGameDir, strFile)
        Next
        For Each strFile As String In New String() {"Game.dll", "Engine.dll", "Tqit.exe"}
            AddBackup("Immortal Throne", frmMain.strITGameDir, strFile)
        Next
    End Sub

    ''' <summary>
    ''' Lists the backup of strFile in strDir when it exists; the box's Tag holds the backup and the
    ''' live file.
    ''' </summary>
    Private Sub AddBackup(ByVal strGame As String, ByVal strDir As String, ByVal strFile As String)
        Dim strBak As String = IO.Path.GetFileNameWithoutExtension(strFile) & ".bak"
        If Exists(strDir & "\" & strBak) Then
            Dim chk As New CheckBox
            chk.AutoSize = True
            chk.Text = strGame & ": " & strBak & " --> " & strFile
            chk.Tag = New String() {strDir & "\" & strBak, strDir & "\" & strFile}
            pnlFiles.Controls.Add(chk)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the live file of each checked backup and copies the backup in its place, as frmMods'
    ''' Restore Files does, and returns how many were restored.
    ''' </summary>
    Friend Function RestoreChecked() As Integer
        For Each chk As CheckBox In pnlFiles.Controls
            If chk.Checked Then
                Kill(chk.Tag(1))
                FileCopy(chk.Tag(0), chk.Tag(1))
                RestoreChecked += 1
            End If
        Next
    End Function

    Private Sub cmdRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRestore.Click
        Try
            MsgBox(CStr(RestoreChecked()) & " files successfully restored!", vbOKOnly + MsgBoxStyle.Information, "Success!")
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while trying to restore files.", "(Restore Files Error)")
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmRestore_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMods.Visible = True
        frmMods.RefreshTimer()
    End Sub

End Class
