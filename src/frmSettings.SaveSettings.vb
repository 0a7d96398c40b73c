Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rewrites the whole settings file as one "[key]=value" line per setting, mixing paths held on
    ''' frmMain with the live state of this form's controls, so the form must still be loaded when
    ''' this is called.
    ''' </summary>
    Public Sub SaveSettings()
        'Save Settings
        Dim Settings As Integer = FreeFile()

        Try
            ' Deleting first means the new file holds only the lines written below, with nothing
            ' left over from an earlier save.
            If Exists(frmMain.strSettingsDir & "\Settings.dat") Then Kill(frmMain.strSettingsDir & "\Settings.dat")

            ' Output mode creates the file, so the settings folder in frmMain.strSettingsDir must
            ' already exist or the open fails into the Catch.
            FileOpen(Settings, frmMain.strSettingsDir & "\Settings.dat", OpenMode.Output)

            ' WriteLine writes each string inside quotation marks, one per line, so the file line
            ' reads "[gamepath]=C:\Games\TQ" with the quotes included, and any reader must expect
            ' them.
            WriteLine(Settings, "[gamepath]=" & frmMain.strGameDir)
            WriteLine(Settings, "[tqexe]=" & frmMain.strTQExe)
            WriteLine(Settings, "[tqexesd]=" & frmMain.strTQExeSD)
            WriteLine(Settings, "[tqcl]=" & frmMain.strTQCL)
            ' Booleans joined with & become their text form, so a ticked chkTQCL gives the line
            ' "[usetqcl]=True" and an unticked one "[usetqcl]=False".
            WriteLine(Settings, "[usetqcl]=" & chkTQCL.Checked)
            WriteLine(Settings, "[itgamepath]=" & frmMain.strITGameDir)
            WriteLine(Settings, "[itexe]=" & frmMain.strITExe)
            WriteLine(Settings, "[itexesd]=" & frmMain.strITExeSD)
            WriteLine(Settings, "[itcl]=" & frmMain.strITCL)
            WriteLine(Settings, "[useitcl]=" & chkITCL.Checked)
            WriteLine(Settings, "[tqvaultpath]=" & frmMain.strTQVaultDir)
            WriteLine(Settings, "[tqcustommap]=" & txtTQCustomMap.Text)
            WriteLine(Settings, "[tqusecustom]=" & chkTQUseCustom.Checked)
            WriteLine(Settings, "[itcustommap]=" & txtITCustomMap.Text)
            WriteLine(Settings, "[itusecustom]=" & chkITUseCustom.Checked)
            ' These version values are whatever the cboTQ and cboIT handlers last stored in
            ' TQChar, so the saved versions follow the combo boxes.
            WriteLine(Settings, "[gameversion]=" & frmMain.TQChar.Version)
            WriteLine(Settings, "[itgameversion]=" & frmMain.TQChar.ITVersion)
            WriteLine(Settings, "[characterpath]=" & frmMain.TQChar.TQCharPath)
            WriteLine(Settings, "[itcharacterpath]=" & frmMain.TQChar.ITCharPath)
            WriteLine(Settings, "[maintag]=" & frmMain.strMainTag)
            WriteLine(Settings, "[hidemain]=" & chkTQMain.Checked)
            WriteLine(Settings, "[customtag]=" & frmMain.strCustomTag)
            WriteLine(Settings, "[hidecustom]=" & chkTQCustom.Checked)
            WriteLine(Settings, "[mainittag]=" & frmMain.strMainITTag)
            WriteLine(Settings, "[hideitmain]=" & chkITMain.Checked)
            WriteLine(Settings, "[customittag]=" & frmMain.strCustomITTag)
            WriteLine(Settings, "[hideitcustom]=" & chkITCustom.Checked)
            WriteLine(Settings, "[showitonly]=" & chkShowITOnly.Checked)
            WriteLine(Settings, "[disableinternet]=" & chkDisableNewsVersion.Checked)
            WriteLine(Settings, "[disableoutdated]=" & chkDisableOutdated.Checked)
            WriteLine(Settings, "[disablewarning]=" & chkDisableTQWarnings.Checked)
            WriteLine(Settings, "[disablequote]=" & chkDisableQuote.Checked)
            ' The backup minutes, backup count and explicit minutes are saved as the raw combo
            ' text, which may be any text the user typed.
            WriteLine(Settings, "[backupminutes]=" & cboABMinutes.Text)
            WriteLine(Settings, "[backupnumber]=" & cboNumberBackups.Text)
            WriteLine(Settings, "[enableab]=" & chkAutoBackup.Checked)
            WriteLine(Settings, "[explicitminutes]=" & cboExplicitMinutes.Text)
            WriteLine(Settings, "[enableem]=" & chkExplicitMode.Checked)
            WriteLine(Settings, "[disableinventory]=" & chkDisableInventory.Checked)
            WriteLine(Settings, "[ignoreinventoryerrors]=" & chkIgnoreInventoryErrors.Checked)
            ' Keys are written in a fixed order; a new setting only needs another line here plus
            ' matching handling wherever the file is read.
            WriteLine(Settings, "[hidelistrefreshmsg]=" & chkHideRefreshMsg.Checked)
        Catch ex As Exception
            'Error occurred
            ErrorEvent(ex, "Error occurred while saving settings data.", "(SaveSettings() Error)", Nothing)
        End Try

        ' FileClose sits after the Try so the file number is released even when a write fails and
        ' ErrorEvent has reported it; in that case the file keeps only the lines written before
        ' the error.
        FileClose(Settings)
    End Sub

#Region "TQ Character Lists Tab"

    Private Sub cboTQ_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTQ.SelectedIndexChanged
        'Select TQ Version
        frmMain.TQChar.Version = cboTQ.Text
        ' The title is rebuilt from both versions, not just the changed one; with a label of 2.0,
        ' Version "1.17" and ITVersion "1.08", it ends "2.0 [1.17][IT 1.08]".
        frmMain.Text = "BelsaRia's TQ Defiler.NET " & frmMain.lblVersion.Text & " [" & frmMain.TQChar.Version & "][IT " & frmMain.TQChar.ITVersion & "]"
    End Sub

    ''' <summary>
    ''' Mirrors the cboTQ handler for the second game version, writing frmMain.TQChar.ITVersion.
    ''' </summary>
    Private Sub cboIT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIT.SelectedIndexChanged
        'Select IT Version
        frmMain.TQChar.ITVersion = cboIT.Text
        frmMain.Text = "BelsaRia's TQ Defiler.NET " & frmMain.lblVersion.Text & " [" & frmMain.TQChar.Version & "][IT " & frmMain.TQChar.ITVersion & "]"
    End Sub

#End Region

#Region "TQ Vault Tab"

    ''' <summary>
    ''' Lets the user browse for the TQ Vault folder; only a path that is non-empty and exists after
    ''' the dialog is accepted.
    ''' </summary>
    Private Sub cmdChangeTQV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeTQV.Click
        Try
            ' The dialog opens at the current TQ Vault path when that path exists, and otherwise
            ' falls back to the Program Files folder.
            If Exists(lblTQVaultPath.Text) Then
                fbDialog.SelectedPath = lblTQVaultPath.Text
            Else
                fbDialog.SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
            End If

            ' A cancelled dialog changes nothing, whatever folder it was started at.
            If fbDialog.ShowDialog() <> DialogResult.OK Then Exit Sub

            If fbDialog.SelectedPath <> "" And Exists(fbDialog.SelectedPath) Then
                lblTQVaultPath.Text = fbDialog.SelectedPath
                ' Both the label and the shared frmMain value are set, keeping the mirror
                ' described on the label field.
                frmMain.strTQVaultDir = fbDialog.SelectedPath
            End If
        Catch ex As Exception
            'Error occurred
            ErrorEvent(ex, "Error occurred while changing TQ Vault path.", "(TQ Vault Program Path Change Error)", Nothing)
        End Try
    End Sub

    Private Sub lblInstallTQVault_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        'Instructions for installing TQ Vault
        MsgBox("After clicking OK you will be directed to a website that will download the latest TQ Vault directly (no install version).  Simply extract these files into the same folder as the Defiler program for the easiest install.  After doing this click the 'Detect' button located on this same screen to auto-detect the TQ Vault path.  After that you're set!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "TQ Vault Instructions")

        'Go to the TQ Vault website
        frmMain.mnuDownloadBmansTQVault.PerformClick()
    End Sub

    ''' <summary>
    ''' Probes candidate folders in a fixed order (this program's folder, VaultDirectory(), the
    ''' second game folder, the first game folder, then two fixed Program Files folders); the first
    ''' one the user confirms with Yes wins and ends the search, and a No moves on to the next
    ''' candidate.
    ''' </summary>
    Private Sub cmdDetectTQV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDetectTQV.Click
        'Attempt to determine TQ Vault path
        Try
            ' Each probe looks for TQVault.exe inside the folder, but the value stored is the
            ' folder itself, without the file name.
            If Exists(Application.StartupPath & "\TQVault.exe") Then
                If MsgBox("TQ Vault was found within the same folder as this program, use this path as the TQ Vault path?" & vbNewLine & vbNewLine & Application.StartupPath, MsgBoxStyle.YesNo + MsgBoxStyle.OkOnly, "TQ Vault Found!") = MsgBoxResult.Yes Then
                    frmMain.strTQVaultDir = Application.StartupPath
                    lblTQVaultPath.Text = frmMain.strTQVaultDir

                    Exit Sub
                End If
            End If

            ' VaultDirectory() is called again for the message and for the stored value rather
            ' than kept in a variable.
            If Exists(VaultDirectory() & "\TQVault.exe") Then
                If MsgBox("TQ Vault was found within its own install folder, use this path as the TQ Vault path?" & vbNewLine & vbNewLine & VaultDirectory(), MsgBoxStyle.YesNo + MsgBoxStyle.OkOnly, "TQ Vault Found!") = MsgBoxResult.Yes Then
                    frmMain.strTQVaultDir = VaultDirectory()
                    lblTQVaultPath.Text = frmMain.strTQVaultDir

                    Exit Sub
                End If
            End If

            ' frmMain.strITGameDir and frmMain.strGameDir are the same game folders SaveSettings
            ' writes as [itgamepath] and [gamepath].
            If Exists(frmMain.strITGameDir & "\TQVault.exe") Then
                If MsgBox("TQ Vault was found within the Immortal Throne game folder, use this path as the TQ Vault path?" & vbNewLine & vbNewLine & frmMain.strITGameDir, MsgBoxStyle.YesNo + MsgBoxStyle.OkOnly, "TQ Vault Found!") = MsgBoxResult.Yes Then
                    frmMain.strTQVaultDir = frmMain.strITGameDir
                    lblTQVaultPath.Text = frmMain.strTQVaultDir

                    Exit Sub
                End If
            End If

            If Exists(frmMain.strGameDir & "\TQVault.exe") Then
                If MsgBox("TQ Vault was found within the Titan Quest game folder, use this path as the TQ Vault path?" & vbNewLine & vbNewLine & frmMain.strGameDir, MsgBoxStyle.YesNo + MsgBoxStyle.OkOnly, "TQ Vault Found!") = MsgBoxResult.Yes Then
                    frmMain.strTQVaultDir = frmMain.strGameDir
                    lblTQVaultPath.Text = frmMain.strTQVaultDir

                    Exit Sub
                End If
            End If

            ' The last two probes use fixed absolute folders, checking the 32-bit Program Files
            ' location before the plain one.
            If Exists("C:\Program Files (x86)\talverio\TQVault\TQVault.exe") Then
                If MsgBox("TQ Vault was found within its own install folder, use this path as the TQ Vault path?" & vbNewLine & vbNewLine & "C:\Program Files (x86)\talverio\TQVault", MsgBoxStyle.YesNo + MsgBoxStyle.OkOnly, "TQ Vault Found!") = MsgBoxResult.Yes Then
                    frmMain.strTQVaultDir = "C:\Program Files (x86)\talverio\TQVault"
                    lblTQVaultPath.Text = frmMain.strTQVaultDir

                    Exit Sub
                End If
            End If

            If Exists("C:\Program Files\talverio\TQVault\TQVault.exe") Then
                If MsgBox("TQ Vault was found within its own install folder, use this path as the TQ Vault path?" & vbNewLine & vbNewLine & "C:\Program Files\talverio\TQVault", MsgBoxStyle.YesNo + MsgBoxStyle.OkOnly, "TQ Vault Found!") = MsgBoxResult.Yes Then
                    frmMain.strTQVaultDir = "C:\Program Files\talverio\TQVault"
                    lblTQVaultPath.Text = frmMain.strTQVaultDir

                    Exit Sub
                End If
            End If

            ' Reached only when no candidate held TQVault.exe or the user answered No to every one
            ' that did; the stored path is left unchanged.
            MsgBox("Either TQ Vault was not found by this program or you did not choose any of the folders it was found in for a path.  Please select the folder TQ Vault is located in using the button above.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Detect TQ Vault Unsuccessful")
        Catch ex As Exception
            'Error occured
            ErrorEvent(ex, "Error occurred while trying to detect TQ Vault path.", "(Detect TQ Vault Path Error)", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The message box is modal, so the download opens through OpenWeb only after the user clicks
    ''' OK on the setup instructions.
    ''' </summary>
    Private Sub lblInstallTQVault_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblInstallTQVault.LinkClicked
        'Instructions for installing TQ Vault
        MsgBox("For TQ Vault to run properly you will want to download the latest version (this will direct you to the latest version found on BelsaRia's website) of the program as well as making sure you have the .Net Framework from Microsoft (version 2.0).  After downloading run the setup program and follow the instructions.  After that has completed you should be able to set the TQ Vault path on this tab in the Defiler.NET to setup using TQ Vault with custom maps.", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "TQ Vault Setup Instructions")

        'Open the website to get TQ Vault
        OpenWeb("http://www.belsaria.example/apps/tqdefiler/downloads/TQVault.zip")
    End Sub

#End Region

End Class
