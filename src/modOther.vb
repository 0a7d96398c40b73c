Module modOther

    Public Const strAppTitle As String = "BelsaRia's TQ Defiler.NET"

    Public Sub ErrorEvent(ByVal ex As Exception, ByVal strMessage As String, ByVal strTitleBar As String, _
                          Optional ByRef frmOwner As Form = Nothing)
        'Little sub to throw up messages when error arise
        MsgBox(strMessage & vbCrLf & vbCrLf & "Exception Description:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & "Exception Method:" & vbCrLf & ex.TargetSite.ToString, MsgBoxStyle.Exclamation, "BelsaRia's TQ Defiler.NET " & strTitleBar)
        If frmMailer.Visible Then
            Exit Sub
        End If
        frmMailer.Show(frmOwner)
        frmMailer.blnError = True
        If frmOwner IsNot Nothing Then
            frmOwner.Enabled = False
        End If
        frmMailer.Visible = False
        frmMailer.Text = "TQ Defiler Error Reporting Tool"
        frmMailer.strOriginalMessage &= vbCrLf & vbCrLf & "Please enter a description of what you were doing when the error occurred here and any other information you think may apply (optional)."
        frmMailer.txtMessage.Text = frmMailer.strOriginalMessage
        frmMailer.lblMessage.Text = "Message (Optional):"
        frmMailer.lblStackTrace.Visible = True
        frmMailer.strAdditionalInfo = "Program Message: " & strMessage & " " & strTitleBar & vbCrLf & vbCrLf & _
                                      "Exception Function: " & ex.TargetSite.ToString & vbCrLf
        If ex.InnerException IsNot Nothing Then
            frmMailer.strAdditionalInfo &= "Exception Inner Message: " & ex.InnerException.Message & vbCrLf
        End If
        frmMailer.strAdditionalInfo &= "Exception Message: " & ex.Message & vbCrLf & vbCrLf & "Stack trace" & ex.StackTrace
        frmMailer.Visible = True
        If frmOwner IsNot Nothing Then
            While frmMailer.Visible
                Application.DoEvents()
            End While
            frmOwner.Enabled = True
            frmOwner.Focus()
        End If
    End Sub

    Public Function GetData(ByRef URI As Uri) As String
        Dim strTempFileName As String = ""
        Dim strStreamLine As String = ""
        Try
            strTempFileName = IO.Path.GetTempFileName
            If IO.File.Exists(strTempFileName) Then
                IO.File.Delete(strTempFileName)
            End If
            My.Computer.Network.DownloadFile(URI, strTempFileName)
            Using strReader As New IO.StreamReader(strTempFileName)
                Do Until strReader.EndOfStream
                    If strStreamLine = "" Then
                        strStreamLine = strReader.ReadLine
                    Else
                        strStreamLine &= vbCrLf & strReader.ReadLine
                    End If
                Loop
            End Using
        Catch ex As Exception
        Finally
            If IO.File.Exists(strTempFileName) Then
                System.IO.File.Delete(strTempFileName)
            End If
        End Try
        URI = Nothing
        Return strStreamLine
    End Function

    Public Sub DisplayIcon(ByVal strMessage As String, Optional ByVal strTitle As String = Nothing, Optional ByVal sysIcon As System.Windows.Forms.ToolTipIcon = ToolTipIcon.None, Optional ByVal intTimeOut As Integer = 2000)
        frmMain.sysIcon.ShowBalloonTip(intTimeOut, strTitle, strMessage, sysIcon)
    End Sub

    Public Sub OpenWeb(ByVal strURL As String)
        On Error Resume Next
        Dim rtn As Long

        rtn = ShellExecute(frmMain.Handle, "open", strURL, 0, 0, SW_SHOWNORMAL)

        If rtn = SE_ERR_NOASSOC Then
            MsgBox("Couldn't load the default web application!")
            rtn = Shell("rundll32.exe shell32.dll,OpenAs_RunDLL " & strURL, AppWinStyle.NormalFocus)
        End If
    End Sub

    Public Function CheckIsRunning() As Boolean
        On Error Resume Next
        Dim intTQ As Integer = FindWindow("Titan Quest", "Titan Quest")
        Dim intIT As Integer = FindWindow("Titan Quest: Immortal Throne", "Titan Quest: Immortal Throne")
        If intTQ <> 0 Or intIT <> 0 Then
            CheckIsRunning = True
            If frmSettings.chkDisableTQWarnings.Checked = False Then
                MsgBox("Titan Quest/Immortal Throne is currently running, please make sure you do not edit a character that's currently in the game, this will have untested results!", MsgBoxStyle.Exclamation, "Game Running!")
            End If
        Else
            CheckIsRunning = False
        End If
    End Function

    Public Function CleanStr(ByVal strString As String) As String
        If Right(strString, 1) = "\" Then
            strString = Left(strString, Len(strString) - 1)
        End If
        strString = Replace(strString, "//", "/")
        Return strString
    End Function

    Public Function Exists(ByVal strPath As String) As Boolean
        Exists = True
        If FileIO.FileSystem.FileExists(strPath) = False Then
            If FileIO.FileSystem.DirectoryExists(strPath) = False Then
                Exists = False
            End If
        End If
    End Function

    Public Sub Rename(ByVal strOld As String, ByVal strNew As String)
        'Poor Mans Renamer
        Try
            If Exists(strNew) Then
                Kill(strNew)
            End If
            FileCopy(strOld, strNew)
            Kill(strOld)
        Catch ex As Exception
            ErrorEvent(ex, "Failed to rename file.", "(Rename() Error)")
        End Try
    End Sub

    Public Function ReadKey(ByVal strKeyName As String, ByVal strValueName As String, Optional ByVal strDefaultValue As String = "") As String
        'Registery reader
        On Error Resume Next
        Return My.Computer.Registry.GetValue(strKeyName, strValueName, strDefaultValue)
    End Function

    Public Sub WriteKey(ByVal strKeyName As String, ByVal strValueName As String, ByVal Value As String)
        'Registery writer
        On Error Resume Next
        My.Computer.Registry.SetValue(strKeyName, strValueName, Value)
    End Sub

    Public Function VaultDirectory()
        Dim objVaultDirectory As Object = ""
        Dim vault As String

        Try
            vault = ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\TQVault_is1", "InstallLocation")

            If vault = "" Then
                objVaultDirectory = "N/A"
            Else
                objVaultDirectory = vault
            End If
        Catch ex As Exception
            ErrorEvent(ex, "Failed to retrieve TQ Vault directory.", "(VaultDirectory() Error)")
        End Try
        Return objVaultDirectory
    End Function

    Public Function TQGameDirectory() As String
        Dim strTQ As String
        Dim strTQPAth As String = ""

        Try
            strTQ = ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\Iron Lore\Titan Quest", "Install Location")

            If strTQ = "" Then
                strTQPAth = "N/A"
            Else
                strTQPAth = strTQ
            End If
        Catch ex As Exception
            ErrorEvent(ex, "Failed to retrieve TQ game directory.", "(TQGameDirectory() Error)")
        End Try
        Return strTQPAth
    End Function

    Public Function ITGameDirectory() As String
        Dim strIT As String
        Dim strITPath = ""

        Try
            strIT = ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\Iron Lore\Titan Quest Immortal Throne", "Install Location")

            If strIT = "" Then
                strITPath = "N/A"
            Else
                strITPath = strIT
            End If
        Catch ex As Exception
            ErrorEvent(ex, "Failed to retrieve IT game directory.", "(ITGameDirectory() Error)")
        End Try
        Return strITPath
    End Function

    Public Function MyDocuments() As String
        Dim strMyDocuments As String = ""

        Try
            strMyDocuments = Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)

            If strMyDocuments = "" Then
                strMyDocuments = "N/A"
            End If
        Catch ex As Exception
            ErrorEvent(ex, "Failed to retrieve MyDocuments directory.", "(MyDocuments() Error)")
        End Try
        Return strMyDocuments
    End Function

    Public Function TQSaveData() As String
        Dim strTQSaveData As String = ""

        Try
            If MyDocuments() = "N/A" Then
                strTQSaveData = "N/A"
                Exit Try
            Else
                strTQSaveData = Replace(MyDocuments() & "\My Games\Titan Quest\SaveData", "\\", "\")
            End If
        Catch ex As Exception
            ErrorEvent(ex, "Failed to retrieve TQ SaveData directory.", "(TQSaveData() Error)")
        End Try
        Return strTQSaveData
    End Function

    Public Function ITSaveData() As String
        Dim strITSaveData As String = ""

        Try
            If MyDocuments() = "N/A" Then
                strITSaveData = "N/A"
                Exit Try
            Else
                strITSaveData = Replace(MyDocuments() & "\My Games\Titan Quest - Immortal Throne\SaveData", "\\", "\")
            End If
        Catch ex As Exception
            ErrorEvent(ex, "Failed to retrieve IT SaveData directory.", "(ITSaveData() Error)")
        End Try
        Return strITSaveData
    End Function

    Public Function TQGameCDKey() As String
        Dim strTQCDKey As String = ""

        Try
            strTQCDKey = ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\Iron Lore\Titan Quest", "CD Key")
        Catch ex As Exception
            ErrorEvent(ex, "Failed to retrieve TQ cd-key.", "(TQGameCDKey() Error)")
        End Try
        Return strTQCDKey
    End Function

    Public Function ITGameCDKey() As String
        Dim strITCDKey As String = ""

        Try
            strITCDKey = ReadKey("HKEY_LOCAL_MACHINE\SOFTWARE\Iron Lore\Titan Quest Immortal Throne", "CD Key")
        Catch ex As Exception
            ErrorEvent(ex, "Failed to retrieve IT cd-key.", "(ITGameCDKey() Function Error)")
        End Try
        Return strITCDKey
    End Function
End Module
