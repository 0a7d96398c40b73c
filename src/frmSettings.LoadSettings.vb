Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the settings window loads. It reads Settings.dat one line at a time into the
    ''' window's controls and into frmMain's fields. It then applies defaults for keys the file did
    ''' not contain, rebuilds the main window title, and creates the backup folders under each save
    ''' path.
    ''' </summary>
    Private Sub frmSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Cleared at the start of every load, whether or not the settings file exists.
        blnRefreshCharacters = False

        ' These two flags record whether each key appeared in the file, so that the defaults after
        ' the loop apply only to keys that were missing.
        Dim blnDisableInventory As Boolean = False
        Dim blnIgnoreInventoryErrors As Boolean = False

        ' FreeFile returns an unused file number, which FileOpen, EOF, LineInput and FileClose
        ' below all share.
        Dim intFile As Integer = FreeFile()
        Dim strLine As String
        ' This is declared as Object so that Split's array can be indexed late-bound and its
        ' strings converted implicitly when assigned to Boolean or numeric properties.
        Dim strValues As Object

        strValues = ""


        strLine = ""

        Me.Icon = frmMain.Icon
        Me.Text = "BelsaRia's TQ Defiler.NET Settings"
        ' The AllSkins tab is removed from the tab control on every load.
        tabSettings.TabPages.Remove(AllSkins)

        Try

            ' When the file is missing, the loop is skipped and the recover/detect button's click
            ' runs instead.
            If Exists(frmMain.strSettingsDir & "\Settings.dat") Then

                FileOpen(intFile, frmMain.strSettingsDir & "\Settings.dat", OpenMode.Input)

                While Not (EOF(intFile))

                    strLine = LineInput(intFile)

                    ' One character is dropped from each end of the line, leaving the bracketed
                    ' key, "=", and the value. For example, a line of the form X[tqexe]=game.exeX
                    ' becomes [tqexe]=game.exe.
                    strLine = Strings.Left(strLine, Len(strLine) - 1)
                    strLine = Strings.Right(strLine, Len(strLine) - 1)
                    ' A limit of 2 keeps any later "=" inside the value, so "[tqcl]=-a=b" gives
                    ' "[tqcl]" and "-a=b".
                    strValues = Split(strLine, "=", 2)

                    ' A line with no "=" gives a one-element array (UBound 0) and is ignored.
                    ' Unknown keys fall through the Select, so they are ignored too.
                    If UBound(strValues) = 1 Then

                        ' Keys are matched case-insensitively. If a key appears more than once,
                        ' the later line wins.
                        Select Case LCase(strValues(0))

                            Case "[gamepath]"
                                frmMain.strGameDir = strValues(1)

                                ' The run menus are disabled when neither the normal nor the D
                                ' executable is in the folder. Nothing here enables them again.
                                If Not Exists(frmMain.strGameDir & "\Titan Quest.exe") _
                                    And Not Exists(frmMain.strGameDir & "\Titan QuestD.exe") Then
                                    frmMain.mnuMainRunTQ.Enabled = False
                                    frmMain.mnuMainRunTQPVP.Enabled = False
                                End If

                                lblGame.Text = frmMain.strGameDir

                            Case "[tqexe]"
                                frmMain.strTQExe = strValues(1)
                                lblTQExe.Text = frmMain.strTQExe

                            Case "[tqexesd]"
                                frmMain.strTQExeSD = strValues(1)

                            Case "[tqcl]"
                                frmMain.strTQCL = strValues(1)
                                txtTQCLA.Text = frmMain.strTQCL

                            Case "[usetqcl]"
                                ' The text is converted to Boolean implicitly. A value other than
                                ' True or False throws, which jumps to the Catch and stops reading
                                ' the rest of the file.
                                chkTQCL.Checked = strValues(1)

                            Case "[itgamepath]"

                                frmMain.strITGameDir = strValues(1)

                                ' A blank or missing folder is replaced by ITGameDirectory's
                                ' result unless that result is "N/A". In that case the file's
                                ' value is kept.
                                If strValues(1) = "" Or Not Exists(strValues(1)) Then

                                    If ITGameDirectory() <> "N/A" Then
                                        frmMain.strITGameDir = ITGameDirectory()

                                    Else
                                        frmMain.strITGameDir = strValues(1)

                                    End If

                                End If

                                ' This uses the folder as possibly replaced above, so a detected
                                ' folder can keep the IT run menu enabled.
                                If Not Exists(frmMain.strITGameDir & "\Tqit.exe") _
                                    And Not Exists(frmMain.strITGameDir & "\TqitD.exe") Then
                                    frmMain.mnuMainRunIT.Enabled = False
                                End If

                                lblITGame.Text = frmMain.strITGameDir

                            Case "[itexe]"
                                frmMain.strITExe = strValues(1)
                                lblITExe.Text = frmMain.strITExe

                            Case "[itexesd]"
                                frmMain.strITExeSD = strValues(1)

                            Case "[itcl]"

                                frmMain.strITCL = strValues(1)
                                txtITCLA.Text = frmMain.strITCL

                            Case "[useitcl]"
                                chkITCL.Checked = strValues(1)

                            Case "[tqvaultpath]"
                                frmMain.strTQVaultDir = strValues(1)
                                lblTQVaultPath.Text = frmMain.strTQVaultDir

                            Case "[tqcustommap]"
                                txtTQCustomMap.Text = strValues(1)

                            Case "[tqusecustom]"
                                chkTQUseCustom.Checked = strValues(1)

                            Case "[itcustommap]"
                                txtITCustomMap.Text = strValues(1)

                            Case "[itusecustom]"
                                chkITUseCustom.Checked = strValues(1)

                            Case "[gameversion]"
                                frmMain.TQChar.Version = strValues(1)
                                ' The raw version text is stored on TQChar and then mapped to a
                                ' combo index by ConvertVersionIndex.
                                cboTQ.SelectedIndex = ConvertVersionIndex(frmMain.TQChar.Version)

                            Case "[itgameversion]"
                                frmMain.TQChar.ITVersion = strValues(1)
                                cboIT.SelectedIndex = ConvertITVersionIndex(frmMain.TQChar.ITVersion)

                                ' Auto-detect runs only for index 0 with a known IT folder. It
                                ' sees strITGameDir only if [itgamepath] came earlier in the file.
                                ' Otherwise it sees whatever value the field already held.
                                If cboIT.SelectedIndex = 0 And frmMain.strITGameDir <> "" Then
                                    cmdITAutoDetect.PerformClick()

                                End If

                            Case "[characterpath]"
                                frmMain.TQChar.TQCharPath = strValues(1)
                                lblSaveData.Text = frmMain.TQChar.TQCharPath

                            Case "[itcharacterpath]"
                                frmMain.TQChar.ITCharPath = strValues(1)

                                ' The path is replaced when it is blank, or when it is missing
                                ' while the IT game folder exists. ITSaveData's result is used
                                ' only if it is not "N/A" and exists. Otherwise the file's value
                                ' stays.
                                If strValues(1) = "" Or (Not Exists(strValues(1)) And Exists(frmMain.strITGameDir)) Then

                                    If ITSaveData() <> "N/A" Then

                                        If Exists(ITSaveData()) Then
                                            frmMain.TQChar.ITCharPath = ITSaveData()

                                        Else
                                            frmMain.TQChar.ITCharPath = strValues(1)

                                        End If

                                    End If

                                End If

                                lblITSaveData.Text = frmMain.TQChar.ITCharPath

                            Case "[maintag]"
                                frmMain.strMainTag = strValues(1)
                                txtMainTag.Text = strValues(1)

                            Case "[mainittag]"
                                frmMain.strMainITTag = strValues(1)
                                txtMainITTag.Text = strValues(1)

                            Case "[customtag]"
                                frmMain.strCustomTag = strValues(1)
                                txtCustomTag.Text = strValues(1)

                            Case "[customittag]"
                                frmMain.strCustomITTag = strValues(1)
                                txtCustomITTag.Text = strValues(1)

                            Case "[showitonly]"
                                chkShowITOnly.Checked = strValues(1)

                            Case "[hidemain]"
                                chkTQMain.Checked = strValues(1)

                            Case "[hideitmain]"
                                chkITMain.Checked = strValues(1)

                            Case "[hidecustom]"
                                chkTQCustom.Checked = strValues(1)

                            Case "[hideitcustom]"
                                chkITCustom.Checked = strValues(1)

                            Case "[disableinternet]"
                                chkDisableNewsVersion.Checked = strValues(1)

                            Case "[disableoutdated]"
                                chkDisableOutdated.Checked = strValues(1)

                            Case "[disablewarning]"
                                chkDisableTQWarnings.Checked = strValues(1)

                            Case "[explicitminutes]"

                                ' InStr returns the position of ".", and any nonzero position
                                ' counts as True. For example, "2.5" selects entry 2, while "10"
                                ' is written straight into the combo text.
                                If InStr(1, strValues(1), ".") Then
                                    cboExplicitMinutes.SelectedIndex = 2

                                Else
                                    cboExplicitMinutes.Text = strValues(1)

                                End If

                            Case "[enableem]"
                                ' Explicit mode picks from the main window's character list, which
                                ' tmrFixMe has not filled yet at start-up, so it is scanned here
                                ' first from the save paths read above.
                                If strValues(1) = True Then ScanDirs(frmMain.TQChar.TQCharPath, frmMain.TQChar.ITCharPath, "Main", "User", frmMain.lstCharList, frmMain.lstCharFiles)
                                chkExplicitMode.Checked = strValues(1)

                                ' Assigning False to a box that is already unchecked raises no
                                ' CheckedChanged event. The handler is therefore called directly
                                ' so its unchecked-state handling still runs.
                                If Not chkExplicitMode.Checked Then chkExplicitMode_CheckedChanged(Me, Nothing)

                            Case "[enableab]"
                                ' The Tag is set before Checked is assigned, so it is already in
                                ' place when any CheckedChanged handling runs.
                                If strValues(1) = True Then chkAutoBackup.Tag = "1"
                                chkAutoBackup.Checked = strValues(1)

                                If Not chkAutoBackup.Checked Then chkAutoBackup_CheckedChanged(Me, Nothing)

                            Case "[backupminutes]"

                                ' A value containing "." falls back to entry 0. This rule is
                                ' shared with [backupnumber] below.
                                If InStr(1, strValues(1), ".") Then
                                    cboABMinutes.SelectedIndex = 0

                                Else
                                    cboABMinutes.Text = strValues(1)

                                End If

                            Case "[backupnumber]"

                                If InStr(1, strValues(1), ".") Then
                                    cboNumberBackups.SelectedIndex = 0

                                Else
                                    cboNumberBackups.Text = strValues(1)

                                End If

                            Case "[disablequote]"
                                chkDisableQuote.Checked = strValues(1)

                            Case "[disableinventory]"
                                ' The flag only marks the key as present. The box still takes the
                                ' file's value.
                                blnDisableInventory = True

                                chkDisableInventory.Checked = strValues(1)

                            Case "[ignoreinventoryerrors]"
                                blnIgnoreInventoryErrors = True

                                chkIgnoreInventoryErrors.Checked = strValues(1)

                            Case "[hidelistrefreshmsg]"
                                chkHideRefreshMsg.Checked = strValues(1)

                        End Select

                    End If

                End While

            Else

                ' The recover/detect button's Click handler does the work here in place of a
                ' settings file.
                cmdRecoverDetect.PerformClick()

            End If

        Catch ex As Exception
            ' The error is reported, and the rest of the file is skipped. The defaults, the title
            ' and the folder creation below still run.
            ErrorEvent(ex, "Error occurred while loading settings data.", "(Load Settings Error)", Nothing)
        Finally
            ' The file number is closed on every path, including after an error.
            FileClose(intFile)
        End Try

        ' A missing key defaults the box to checked. A key that was present keeps the value read
        ' from the file, even False.
        If Not blnDisableInventory Then chkDisableInventory.Checked = True
        If Not blnIgnoreInventoryErrors Then chkIgnoreInventoryErrors.Checked = True

        ' The title shows the versions read from the file, or whatever TQChar already held if
        ' those keys were absent. For example, it reads "... v [TQ value][IT IT value]".
        frmMain.Text = "BelsaRia's TQ Defiler.NET " _
            & frmMain.lblVersion.Text _
            & " [" & frmMain.TQChar.Version & "]" _
            & "[IT " & frmMain.TQChar.ITVersion & "]"

        Try

            ' Folders are created only for a non-blank save path that exists. The parent "Defiler
            ' Backups" folder is made before its Main and Custom subfolders.
            If frmMain.TQChar.TQCharPath <> "" And Exists(frmMain.TQChar.TQCharPath) Then

                ' System managed directories

                If Not Exists(frmMain.TQChar.TQCharPath & "\Defiler Backups") Then
                    ' Each folder is created only when absent, so reopening the window leaves
                    ' existing backups alone.
                    MkDir(CleanStr(frmMain.TQChar.TQCharPath & "\Defiler Backups"))
                End If

                If Not Exists(frmMain.TQChar.TQCharPath & "\Defiler Backups\Main") Then
                    MkDir(CleanStr(frmMain.TQChar.TQCharPath & "\Defiler Backups\Main"))
                End If

                If Not Exists(frmMain.TQChar.TQCharPath & "\Defiler Backups\Custom") Then
                    MkDir(CleanStr(frmMain.TQChar.TQCharPath & "\Defiler Backups\Custom"))
                End If

            End If

            ' The IT save path gets the same three folders. An error here skips any that are not
            ' yet made.
            If frmMain.TQChar.ITCharPath <> "" And Exists(frmMain.TQChar.ITCharPath) Then

                If Not Exists(frmMain.TQChar.ITCharPath & "\Defiler Backups") Then
                    MkDir(CleanStr(frmMain.TQChar.ITCharPath & "\Defiler Backups"))
                End If

                If Not Exists(frmMain.TQChar.ITCharPath & "\Defiler Backups\Main") Then
                    MkDir(CleanStr(frmMain.TQChar.ITCharPath & "\Defiler Backups\Main"))
                End If

                If Not Exists(frmMain.TQChar.ITCharPath & "\Defiler Backups\Custom") Then
                    MkDir(CleanStr(frmMain.TQChar.ITCharPath & "\Defiler Backups\Custom"))
                End If

            End If

        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while checking for or creating backup folders.", "(Settings Initialization Error)", Nothing)
        End Try
    End Sub

End Class
