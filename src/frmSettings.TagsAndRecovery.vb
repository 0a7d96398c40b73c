Option Strict On
Option Explicit On
Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every quest tag, quest visibility and IT-only handler below sets this to True, and no code
    ''' sets it back to False but the form's Load, so it only records that a change happened, not
    ''' whether the settings really differ; Exit rebuilds the list when it is set.
    ''' </summary>
    Dim blnRefreshCharacters As Boolean 'Flag to refresh the data

    'Occurs when the root character selected changes.
    Private Sub lstABCharacters_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstABCharacters.SelectedIndexChanged
        ' Restore is disabled before anything else so it never stays enabled for a backup that
        ' belonged to the previously selected character; it comes back on only when a backup is
        ' picked in lstBackups.
        cmdRestore.Enabled = False
        ' An index of -1 means the selection was cleared, so there is no character whose backups
        ' could be scanned.
        If lstABCharacters.SelectedIndex = -1 Then Return
        ' ScanBackups is reached only when a character is selected.
        ScanBackups() 'Grab the backup information for the character
    End Sub

    'Occurs when the restore selection changes.
    Private Sub lstBackups_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstBackups.SelectedIndexChanged
        ' Restore is enabled only if the list holds items, so a selection change on an empty list
        ' leaves it off; this handler never disables it, which is left to the character handler
        ' above and to the backup timer and Create Backup(s), which empty the list.
        If lstBackups.Items.Count > 0 Then cmdRestore.Enabled = True
    End Sub

    'The following function are handlers to the settings events.  When a change is made, the program is
    'told to refresh the list.  tmrFixMe rebuilds the main list from the four tag check boxes and the
    'IT-only box at once, so those handlers also hide its "list was reloaded" message.
    Private Sub chkShowITOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowITOnly.CheckedChanged
        ' Because the flag is set by the event rather than by comparing values, ticking a box and
        ' unticking it again still leaves the list marked for refresh.
        blnRefreshCharacters = True
        frmMain.blnHideRefreshMSG = True
    End Sub

    ''' <summary>
    ''' The main and custom quest boxes for the base game and the expansion all mark the refresh in
    ''' the same way.
    ''' </summary>
    Private Sub chkTQMain_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTQMain.CheckedChanged
        blnRefreshCharacters = True
        frmMain.blnHideRefreshMSG = True
    End Sub

    Private Sub chkTQCustom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTQCustom.CheckedChanged
        blnRefreshCharacters = True
        frmMain.blnHideRefreshMSG = True
    End Sub

    Private Sub chkITMain_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkITMain.CheckedChanged
        blnRefreshCharacters = True
        frmMain.blnHideRefreshMSG = True
    End Sub

    Private Sub chkITCustom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkITCustom.CheckedChanged
        blnRefreshCharacters = True
        frmMain.blnHideRefreshMSG = True
    End Sub

    ''' <summary>
    ''' TextChanged fires on every keystroke, so typing a single character into any tag box is
    ''' enough to mark the list for refresh.
    ''' </summary>
    Private Sub txtMainTag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMainTag.TextChanged
        blnRefreshCharacters = True
    End Sub

    Private Sub txtCustomTag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustomTag.TextChanged
        blnRefreshCharacters = True
    End Sub

    Private Sub txtMainITTag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMainITTag.TextChanged
        blnRefreshCharacters = True
    End Sub

    Private Sub txtCustomITTag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustomITTag.TextChanged
        blnRefreshCharacters = True
    End Sub

    ''' <summary>
    ''' Both main tags are reset together, to the same defaults used when loading finds no stored
    ''' tag; if a box held a different value, the assignment raises TextChanged and so also marks
    ''' the list for refresh.
    ''' </summary>
    Private Sub cmdMainDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMainDefault.Click
        txtMainTag.Text = "[Main Quest]"
        txtMainITTag.Text = "[Main IT Quest]"
    End Sub

    ''' <summary>
    ''' Same as the main defaults, for the two custom quest tags.
    ''' </summary>
    Private Sub cmdCustomDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCustomDefault.Click
        txtCustomTag.Text = "[Custom Quest]"
        txtCustomITTag.Text = "[Custom IT Quest]"
    End Sub

    'Handles the recover settings detection button
    Private Sub cmdRecoverDetect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRecoverDetect.Click
        ' Each stored preference is read from the registry and written both to frmMain's shared
        ' fields and to this form's controls, following one pattern: read the value, treat empty
        ' as unset, fall back to auto-detection or a default, check it, then show it or warn.
        Dim strMainTQ As String
        Dim strCustomTQ As String
        Dim strMainIT As String
        Dim strCustomIT As String
        Dim strShowIT As String
        Dim strUpdates As String
        Dim strWarnings As String
        Dim strQuote As String
        Dim strAutoBackup As String
        Dim strExplicit As String
        ' iData holds each of the three combo box indexes in turn.
        Dim iData As Integer

        'Determine the location of Titan Quest
        If ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "GameDirectory", "") = "" Then
            ' An empty registry value means no path was saved, so auto-detection supplies one; a
            ' saved path is taken as it is and only checked below.
            frmMain.strGameDir = TQGameDirectory() 'Invoke the auto-detect function
        Else
            frmMain.strGameDir = ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "GameDirectory", "")
        End If
        ' The folder is accepted only if one of the two executables is present; otherwise
        ' strGameDir is cleared and both launch menu items are disabled, so an empty strGameDir
        ' later means the game cannot be started from the tool.
        If Exists(frmMain.strGameDir & "\Titan Quest.exe") = False And Exists(frmMain.strGameDir & "\Titan QuestD.exe") = False Then
            frmMain.strGameDir = ""
            frmMain.mnuMainRunTQ.Enabled = False
            frmMain.mnuMainRunTQPVP.Enabled = False
        End If

        ' A failed executable check has already emptied strGameDir, so this one warning covers
        ' both an unknown and a missing folder; in that case the label keeps its earlier text.
        If frmMain.strGameDir <> "" And Exists(frmMain.strGameDir) = True Then
            lblGame.Text = frmMain.strGameDir
        Else
            MsgBox("Your Titan Quest game directory could not be determined or the set path does not exist.  Please go to the 'Main'-->'Defiler Settings...' menu to set your game path.  (Example: C:\Program Files\THQ\Titan Quest)", CType(MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBoxStyle), "Titan Quest Game Directory Unknown")
        End If

        'Determine the location of Titan Quest Immortal Throne
        If ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "ITGameDirectory", "") = "" Then
            frmMain.strITGameDir = ITGameDirectory() 'Call the autodetect
        Else
            frmMain.strITGameDir = ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "ITGameDirectory", "")
        End If
        ' The same check is done for the expansion with its own executable names; here only the
        ' single expansion launch item is disabled.
        If Exists(frmMain.strITGameDir & "\Tqit.exe") = False And Exists(frmMain.strITGameDir & "\TqitD.exe") = False Then
            frmMain.strITGameDir = ""
            frmMain.mnuMainRunIT.Enabled = False
        End If
        If frmMain.strITGameDir <> "" And Exists(frmMain.strITGameDir) = True Then
            lblITGame.Text = frmMain.strITGameDir
        Else
            MsgBox("Your Immortal Throne game directory could not be determined or the set path does not exist.  Please go to the 'Main'-->'Defiler Settings...' menu to set your game path.  (Example: C:\Program Files\THQ\Titan Quest Immortal Throne)", CType(MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBoxStyle), "Immortal Throne Game Directory Unknown")
        End If

        'Determine the Titan Quest version
        If ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "GameVersion", "") = "" Then
            MsgBox("No Titan Quest version information was found in the registry, attempting to auto-detect the game version.  Note this may require administrator rights to work correctly as well as the correct game path set.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Auto-Detect Titan Quest Version")
            ' Tag "1" tells the auto-detect handler to skip its own message, since one was just
            ' shown; PerformClick runs that handler before returning, so it has finished before
            ' the version is tested below.
            cmdTQAutoDetect.Tag = "1" 'Flag suppressing the message box
            cmdTQAutoDetect.PerformClick()
        Else
            frmMain.TQChar.Version = ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "GameVersion", "")
        End If
        If frmMain.TQChar.Version <> "" Then
            ' The ElseIf branch is reached only when the version is empty, so the warning appears
            ' exactly when no version was stored or detected.
            cboTQ.SelectedIndex = ConvertVersionIndex(frmMain.TQChar.Version) 'Convert the version string to combo box index value
        ElseIf frmMain.TQChar.Version = "" Or cboTQ.SelectedIndex = 0 Then
            MsgBox("Your Titan Quest game version could not be found or detected.  Please go to the 'Main'-->'Defiler Settings...' menu to set your game's version.  (Example: 1.30)", CType(MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBoxStyle), "Titan Quest Game Version Unknown")
        End If

        'Determine the Titan Quest Immortal Throne version
        If ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "ITGameVersion", "") = "" And frmMain.strITGameDir <> "" Then
            MsgBox("No Immortal Throne version information was found in the registry, attempting to auto-detect the game version.  Note this may require administrator rights to work correctly as well as the correct game path set.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Auto-Detect Immortal Throne Version")
            cmdITAutoDetect.Tag = "1" 'Flag supressing the message box
            cmdITAutoDetect.PerformClick()
        Else
            frmMain.TQChar.ITVersion = ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "ITGameVersion", "") 'Grab the version information
        End If
        ' Substituting "N/A" means ConvertITVersionIndex never receives an empty string.
        If frmMain.TQChar.ITVersion = "" Then frmMain.TQChar.ITVersion = "N/A" 'Assume N/A version
        cboIT.SelectedIndex = ConvertITVersionIndex(frmMain.TQChar.ITVersion)

        'Determine the Titan Quest save location
        If ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "CharPath", "") = "" Then
            ' If the detected folder does not exist, TQCharPath keeps whatever value it held
            ' before; a saved path is taken without a check here and is checked just below.
            If Exists(TQSaveData()) = True Then frmMain.TQChar.TQCharPath = TQSaveData()
        Else
            frmMain.TQChar.TQCharPath = ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "CharPath", "")
        End If
        ' A path is shown only when it is non-empty and exists; otherwise the label keeps its
        ' previous text.
        If frmMain.TQChar.TQCharPath <> "" And Exists(frmMain.TQChar.TQCharPath) = True Then
            lblSaveData.Text = frmMain.TQChar.TQCharPath
        Else
            MsgBox("Your Titan Quest character save directory could not be determined or the set path does not exist.  Please go to the 'Main'-->'Defiler Settings...' menu to set your character save path.  (Example: C:\Documents and Settings\[username]\My Documents\My Games\Titan Quest\SaveData)", CType(MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBoxStyle), "Titan Quest Character Save Directory Unknown")
        End If

        'Determine the Titan Quest Immortal Throne save location
        If ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "ITCharPath", "") = "" Then
            If Exists(ITSaveData()) = True Then frmMain.TQChar.ITCharPath = ITSaveData()
        Else
            frmMain.TQChar.ITCharPath = ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "ITCharPath", "")
        End If
        If frmMain.TQChar.ITCharPath <> "" And Exists(frmMain.TQChar.ITCharPath) = True Then
            lblITSaveData.Text = frmMain.TQChar.ITCharPath
        Else
            ' This warning is skipped when the expansion folder is unknown, so a user without the
            ' expansion is not told about a missing expansion save folder.
            If frmMain.strITGameDir <> "" Then MsgBox("Your Immortal Throne character save directory could not be determined or the set path does not exist.  Please go to the 'Main'-->'Defiler Settings...' menu to set your character save path.  (Example: C:\Documents and Settings\[username]\My Documents\My Games\Titan Quest – Immortal Throne\SaveData)", CType(MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBoxStyle), "Immortal Throne Character Save Directory Unknown")
        End If

        'Determine the Titan Quest Main Quest Tag
        frmMain.strMainTag = ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "MainTag", "")
        ' An empty stored tag falls back to the same default that cmdMainDefault applies; writing
        ' it to the text box marks the list for refresh if the text changes.
        If frmMain.strMainTag = "" Then
            frmMain.strMainTag = "[Main Quest]"
        End If
        txtMainTag.Text = frmMain.strMainTag

        'Find out if Titan Quest Main Quest is visible.
        strMainTQ = LCase(ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "ShowTQMain", "1"))
        ' Visibility values default to "1" and are lowercased first, so only "0" or "false" in any
        ' letter case hide a category; any other value checks the box.
        chkTQMain.Checked = Not (strMainTQ = "0" Or strMainTQ = "false")

        'Determine the Titan Quest Custom Quest Tag
        frmMain.strCustomTag = ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "CustomTag", "")
        If frmMain.strCustomTag = "" Then
            frmMain.strCustomTag = "[Custom Quest]"
        End If
        txtCustomTag.Text = frmMain.strCustomTag

        'Find out if Titan Quest Custom Quest is visible.
        strCustomTQ = LCase(ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "ShowTQCustom", "1"))
        chkTQCustom.Checked = Not (strCustomTQ = "0" Or strCustomTQ = "false")

        'Determine the Titan Quest Immortal Throne Main Quest Tag
        frmMain.strMainITTag = ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "MainITTag", "")
        If frmMain.strMainITTag = "" Then frmMain.strMainITTag = "[Main IT Quest]"
        txtMainITTag.Text = frmMain.strMainITTag

        'Find out if Titan Quest Immortal Throne Main Quest is visible.
        strMainIT = LCase(ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "ShowITMain", "1"))
        chkITMain.Checked = Not (strMainIT = "0" Or strMainIT = "false")

        'Determine the Titan Quest Immortal Throne Custom Quest Tag
        frmMain.strCustomITTag = ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "CustomITTag", "")
        If frmMain.strCustomITTag = "" Then frmMain.strCustomITTag = "[Custom IT Quest]"
        txtCustomITTag.Text = frmMain.strCustomITTag

        'Find out if Titan Quest Immortal Throne Custom Quest is visible.
        strCustomIT = LCase(ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "ShowITCustom", "1"))
        chkITCustom.Checked = Not (strCustomIT = "0" Or strCustomIT = "false")

        'Find out if Immortal Throne characters are being removed from the listings.
        strShowIT = LCase(ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "ShowITOnly", "0"))
        ' The opt-in flags work the other way round: they default to "0", only "1" or "true" check
        ' the box, and any other value unchecks it.
        chkShowITOnly.Checked = (strShowIT = "1" Or strShowIT = "true")

        'Find out if the user wants to disable the newsletter version checking.
        strUpdates = LCase(ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "CheckNewsVersion", "0"))
        ' The value is stored under CheckNewsVersion, yet a stored "1" checks the Disable box; the
        ' next setting reuses strUpdates in the same way.
        chkDisableNewsVersion.Checked = (strUpdates = "1" Or strUpdates = "true")

        'Find out if the user wants to disable outdated version checking.
        strUpdates = LCase(ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "ShowUpdates", "0"))
        chkDisableOutdated.Checked = (strUpdates = "1" Or strUpdates = "true")

        'Find out if the user wants to disable Titan Quest warning messages
        strWarnings = LCase(ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "DisableWarning", "0"))
        chkDisableTQWarnings.Checked = (strWarnings = "1" Or strWarnings = "true")

        'Find out if the user wants to disable the quote of the day.
        strQuote = LCase(ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "DisableQuote", "0"))
        chkDisableQuote.Checked = (strQuote = "1" Or strQuote = "true")

        'Determine the Automatic Backup Minutes
        iData = CType(ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "BackupMinutes", "0"), Integer)
        If iData < 0 Or iData > cboABMinutes.Items.Count - 1 Then iData = 0
        cboABMinutes.SelectedIndex = iData

        'Determine the Automatic Backup Number Maximum
        iData = CType(ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "BackupNumber", "0"), Integer)
        If iData < 0 Or iData > cboNumberBackups.Items.Count - 1 Then iData = 0
        cboNumberBackups.SelectedIndex = iData

        'Determine if autobackup should be enabled
        strAutoBackup = LCase(ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "EnableAB", "0"))
        ' Both branches set Tag, so it never keeps a value from an earlier load, and it always
        ' matches the loaded state of the box.
        If strAutoBackup = "1" Or strAutoBackup = "true" Then
            chkAutoBackup.Tag = "1"
            chkAutoBackup.Checked = True
        Else
            chkAutoBackup.Tag = ""
            chkAutoBackup.Checked = False
        End If

        'Determine the Explicit Minutes
        iData = CType(ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "ExplicitMinutes", "2"), Integer)
        If iData < 0 Or iData > cboExplicitMinutes.Items.Count - 1 Then iData = 2
        cboExplicitMinutes.SelectedIndex = iData

        'Determine if explicit mode should be enabled
        strExplicit = LCase(ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\DT\Defiler", "EnableEM", "0"))
        ' Like the other opt-in flags, explicit mode is switched on or off as stored.
        chkExplicitMode.Checked = (strExplicit = "1" Or strExplicit = "true")
    End Sub
End Class
