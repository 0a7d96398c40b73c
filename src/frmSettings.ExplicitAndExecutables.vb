Imports System.Collections.ObjectModel
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.VisualBasic.Strings
Imports Microsoft.VisualBasic.FileIO

Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each tick lowers the Tag by one and shows it, so "5" becomes 4 and the label reads "4 min".
    ''' Only the tick that brings it to zero takes a backup of the selected character and then
    ''' resets the countdown. A failure in either Try block resets it too before it is reported,
    ''' so the next attempt comes one interval later.
    ''' </summary>
    Private Sub tmrExplicit_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrExplicit.Tick
        tmrExplicit.Tag = CInt(tmrExplicit.Tag) - 1
        lblCountDownExplicit.Text = tmrExplicit.Tag & " min"

        If tmrExplicit.Tag = "0" Then
            Dim strBakName As String
            Dim strPath As String
            Dim colSubDirs As ReadOnlyCollection(Of String)
            Dim strGameDir As String
            Dim strBakDir As String
            Dim SplitTemp

            ' The Main and Custom backup trees are made, parents before children, under both the
            ' base game and the expansion save roots, whichever game the selected character
            ' belongs to.
            Try
                'Initial checks
                If Not Exists(frmMain.TQChar.TQCharPath & "\Defiler Backups") Then MkDir(frmMain.TQChar.TQCharPath & "\Defiler Backups")
                If Not Exists(frmMain.TQChar.TQCharPath & "\Defiler Backups\Explicit") Then MkDir(frmMain.TQChar.TQCharPath & "\Defiler Backups\Explicit")
                If Not Exists(frmMain.TQChar.TQCharPath & "\Defiler Backups\Explicit\Main") Then MkDir(frmMain.TQChar.TQCharPath & "\Defiler Backups\Explicit\Main")
                If Not Exists(frmMain.TQChar.TQCharPath & "\Defiler Backups\Explicit\Custom") Then MkDir(frmMain.TQChar.TQCharPath & "\Defiler Backups\Explicit\Custom")
                If Not Exists(frmMain.TQChar.ITCharPath & "\Defiler Backups") Then MkDir(frmMain.TQChar.ITCharPath & "\Defiler Backups")
                If Not Exists(frmMain.TQChar.ITCharPath & "\Defiler Backups\Explicit") Then MkDir(frmMain.TQChar.ITCharPath & "\Defiler Backups\Explicit")
                If Not Exists(frmMain.TQChar.ITCharPath & "\Defiler Backups\Explicit\Main") Then MkDir(frmMain.TQChar.ITCharPath & "\Defiler Backups\Explicit\Main")
                If Not Exists(frmMain.TQChar.ITCharPath & "\Defiler Backups\Explicit\Custom") Then MkDir(frmMain.TQChar.ITCharPath & "\Defiler Backups\Explicit\Custom")
            Catch oops As Exception
                tmrExplicit.Tag = cboExplicitMinutes.Text
                ErrorEvent(oops, "Failed to check or create needed backup folders.", "(Explicit Mode Error)", Nothing)
                Exit Sub
            End Try

            Try
                ' If nothing is selected in the combo, this lookup throws and the Catch below
                ' reports it. A character folder that has vanished turns explicit mode off instead
                ' of copying.
                If Not Exists(lstExplicitDirs.Items(cboExplicitCharacter.SelectedIndex)) Then
                    MsgBox("Character no longer exists!", MsgBoxStyle.Exclamation, "Folder Not Found!")
                    chkExplicitMode.Checked = False
                    Exit Sub
                Else
                    'Get game, char directories
                    If InStr(1, lstExplicitDirs.Items(cboExplicitCharacter.SelectedIndex), "Immortal Throne") Then
                        strGameDir = frmMain.TQChar.ITCharPath
                    Else
                        strGameDir = frmMain.TQChar.TQCharPath
                    End If
                    ' Only the last two path segments are used: the character folder and its
                    ' parent. For example, ...\SaveData\Main\_Hero maps to Explicit\Main\_Hero,
                    ' while a parent named User maps to Explicit\Custom\_Hero.
                    SplitTemp = Split(lstExplicitDirs.Items(cboExplicitCharacter.SelectedIndex), "\")
                    strPath = strGameDir & "\Defiler Backups\Explicit\" & Replace$(SplitTemp(UBound(SplitTemp, 1) - 1), "User", "Custom") & "\" & SplitTemp(UBound(SplitTemp, 1))
                    If Not Exists(strPath) Then
                        MkDir(strGameDir & "\Defiler Backups\Explicit\" & Replace$(SplitTemp(UBound(SplitTemp, 1) - 1), "User", "Custom") & "\" & SplitTemp(UBound(SplitTemp, 1)))
                    End If
                    strPath = strGameDir & "\Defiler Backups\Explicit\" & Replace$(SplitTemp(UBound(SplitTemp, 1) - 1), "User", "Custom") & "\"
                    ' Each subfolder here is one earlier backup of this character.
                    colSubDirs = GetDirectories(strPath & SplitTemp(UBound(SplitTemp, 1)))
                    lstExplicitTemp.Items.Clear()
                    ' With exactly two backups present, the first folder by name (lstExplicitTemp is
                    ' Sorted, as Windows lists a folder; Mono lists it unsorted) is deleted, so after
                    ' the new copy there are again two. With any other count, nothing is deleted.
                    If colSubDirs.Count = 2 Then
                        'Intended for 1 save, only 1 backup per character for explicit mode
                        For i As Int16 = 0 To colSubDirs.Count - 1
                            lstExplicitTemp.Items.Add(colSubDirs(i).ToString)
                        Next i
                        DeleteDirectory(lstExplicitTemp.Items(0), DeleteDirectoryOption.DeleteAllContents)
                    End If
                    ' The new backup folder is named from the month, day and year helpers and the
                    ' ArmyTime result, joined by dots.
                    strBakName = vbMonth() & "." & vbDay() & "." & vbYear() & "." & ArmyTime("")
                    strBakDir = strGameDir & "\Defiler Backups\Explicit\" & Replace$(SplitTemp(UBound(SplitTemp, 1) - 1), "User", "Custom") & "\" & SplitTemp(UBound(SplitTemp, 1)) & "\" & strBakName
                    MkDir(strBakDir)
                    ' Copies the whole character save folder into the new backup folder.
                    CopyDirectory(lstExplicitDirs.Items(cboExplicitCharacter.SelectedIndex), strBakDir)
                    ' After the copy the countdown restarts from the chosen interval.
                    tmrExplicit.Tag = cboExplicitMinutes.Text
                    lblCountDownExplicit.Text = tmrExplicit.Tag & " min"
                End If
            Catch opps As Exception
                tmrExplicit.Tag = cboExplicitMinutes.Text
                ErrorEvent(opps, "Failed to create explicit backup.", "(Explicit Mode Error)", Nothing)
                Exit Sub
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes the arguments to frmMain.strTQCL on every change. It keeps chkTQCL ticked exactly
    ''' when the box holds text, so emptying the box also turns the option off.
    ''' </summary>
    Private Sub txtTQCLA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTQCLA.TextChanged
        'change global variable for command line
        frmMain.strTQCL = txtTQCLA.Text
        If txtTQCLA.Text = "" Then
            chkTQCL.Checked = False
        Else
            chkTQCL.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Expansion counterpart of the handler above, writing frmMain.strITCL and driving chkITCL.
    ''' </summary>
    Private Sub txtITCLA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtITCLA.TextChanged
        'change global variable for command line
        frmMain.strITCL = txtITCLA.Text
        If txtITCLA.Text = "" Then
            chkITCL.Checked = False
        Else
            chkITCL.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick a custom base game executable and stores it in both lblTQExe and
    ''' frmMain.strTQExe.
    ''' </summary>
    Private Sub btnChangeTQE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeTQE.Click
        Try
            ' FileName is emptied first so that a cancelled dialog leaves it empty and the check
            ' below skips the update.
            ofDialog.FileName = ""
            ' The dialog opens at the current executable when that path still exists.
            If Exists(lblTQExe.Text) Then
                ofDialog.InitialDirectory = lblTQExe.Text
            Else
                ofDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyComputer)
            End If
            ofDialog.ShowDialog()
            ' The pick is kept only when a file was chosen and it exists on disk.
            If ofDialog.FileName <> "" And Exists(ofDialog.FileName) Then
                lblTQExe.Text = ofDialog.FileName
                frmMain.strTQExe = ofDialog.FileName
            End If
        Catch oops As Exception
            ErrorEvent(oops, "Error occurred while changing TQ custom exe path.", "(TQ Custom Exe Path Change Error)", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Expansion counterpart of the picker above, writing lblITExe and frmMain.strITExe.
    ''' </summary>
    Private Sub btnChangeITE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeITE.Click
        Try
            ofDialog.FileName = ""
            If Exists(lblITExe.Text) Then
                ofDialog.InitialDirectory = lblITExe.Text
            Else
                ofDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyComputer)
            End If
            ofDialog.ShowDialog()
            If ofDialog.FileName <> "" And Exists(ofDialog.FileName) Then
                lblITExe.Text = ofDialog.FileName
                frmMain.strITExe = ofDialog.FileName
            End If
        Catch oops As Exception
            ErrorEvent(oops, "Error occurred while changing IT custom exe path.", "(IT Custom Exe Path Change Error)", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the custom executable also clears its start folder, so neither value is left behind
    ''' in frmMain.
    ''' </summary>
    Private Sub btnClearTQE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearTQE.Click
        lblTQExe.Text = ""
        frmMain.strTQExe = ""
        frmMain.strTQExeSD = ""
    End Sub

    ''' <summary>
    ''' Expansion counterpart: clears lblITExe, frmMain.strITExe and frmMain.strITExeSD together.
    ''' </summary>
    Private Sub btnClearITE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearITE.Click
        lblITExe.Text = ""
        frmMain.strITExe = ""
        frmMain.strITExeSD = ""
    End Sub

    ''' <summary>
    ''' Asks for the folder the custom base game executable starts in. It stores the folder in
    ''' frmMain.strTQExeSD only when the chosen path exists, and starts the dialog at the current
    ''' value if that folder is still there.
    ''' </summary>
    Private Sub btnSetTQStartDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetTQStartDir.Click
        Try
            'Prompt for the starting directory for when using custom EXE shortcut.
            If Exists(frmMain.strTQExeSD) Then
                fbDialog.SelectedPath = frmMain.strTQExeSD
            Else
                fbDialog.RootFolder = Environment.SpecialFolder.MyComputer
            End If
            If fbDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
            If fbDialog.SelectedPath <> "" And Exists(fbDialog.SelectedPath) Then
                frmMain.strTQExeSD = fbDialog.SelectedPath
            End If
        Catch oops As Exception
            ErrorEvent(oops, "Error occurred while changing TQ starting directory.", "(TQ Starting Directory Change Error)", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the explanation together with the current start folders of both games, read from
    ''' frmMain.
    ''' </summary>
    Private Sub lblStartDirHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStartDirHelp.Click, lblStartDirHelp2.Click
        MsgBox("The starting directory is the directory that the custom executable will use for finding the game's files.  Leaving this to the game directory should be sufficient, but can be changed if needed." & vbCrLf & vbCrLf & "Current TQ: " & frmMain.strTQExeSD & vbCrLf & vbCrLf & "Current IT: " & frmMain.strITExeSD)
    End Sub

    ''' <summary>
    ''' Expansion counterpart of the start folder prompt, reading and writing frmMain.strITExeSD.
    ''' </summary>
    Private Sub btnSetITStartDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetITStartDir.Click
        Try
            'Prompt for the starting directory for when using custom EXE shortcut.
            If Exists(frmMain.strITExeSD) Then
                fbDialog.SelectedPath = frmMain.strITExeSD
            Else
                fbDialog.RootFolder = Environment.SpecialFolder.MyComputer
            End If
            If fbDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
            If fbDialog.SelectedPath <> "" And Exists(fbDialog.SelectedPath) Then
                frmMain.strITExeSD = fbDialog.SelectedPath
            End If
        Catch oops As Exception
            ErrorEvent(oops, "Error occurred while changing IT starting directory.", "(IT Starting Directory Change Error)", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Ticking removes the Inventory page from frmMain.tabStats. Unticking puts it back at position
    ''' 4, but only when it is not already a child of the tab control, so repeated toggling never
    ''' adds a second copy.
    ''' </summary>
    Private Sub chkDisableInventory_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisableInventory.CheckedChanged
        If chkDisableInventory.Checked = False Then
            If frmMain.tabStats.Contains(frmMain.Inventory) = False Then frmMain.tabStats.TabPages.Insert(4, frmMain.Inventory)
        Else
            frmMain.tabStats.TabPages.Remove(frmMain.Inventory)
        End If
    End Sub
End Class
