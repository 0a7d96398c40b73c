''' <summary>
''' ScanDirs fills the character lists, and CheckDirsChanged rebuilds the same entries as text
''' to tell whether those lists are stale. Both walk the expansion's main and user folders, then
''' the base game's, in that order. Folder paths are kept with "\" separators (Mono lists them
''' with "/"), as the rest of the program splits them on "\".
''' </summary>
Module modScan

    ''' <summary>
    ''' Returns True when the names it would list differ from lstNames in count or at any
    ''' position; it changes no list. It repeats ScanDirs' naming, tags and folder order, so a
    ''' change to one method needs the same change in the other, or an unchanged folder set will
    ''' read as changed.
    ''' </summary>
    Public Function CheckDirsChanged(ByVal strPath As String, ByVal strITPath As String, ByVal strMain As String, ByVal strUser As String, ByRef lstNames As ListBox) As Boolean

        Dim blnChanged As Boolean = False
        Dim strDirs As System.Collections.ObjectModel.ReadOnlyCollection(Of String)

        Dim strDirList As String = ""
        Dim strMainTag As String
        Dim strMainITTag As String
        Dim strCustomTag As String
        Dim strCustomITTag As String

        ' CleanStr is applied to both root paths, as ScanChars applies it to each folder it
        ' scans.
        strITPath = CleanStr(strITPath)
        strPath = CleanStr(strPath)

        ' Each tag is empty when its option is off, otherwise a space plus the tag held by
        ' frmMain, so a name "Hero" with tag T becomes "Hero T". ScanDirs uses the same rules.
        If frmSettings.chkTQMain.Checked = False Then
            strMainTag = ""
        Else
            strMainTag = " " & frmMain.strMainTag
        End If
        If frmSettings.chkITMain.Checked = False Then
            strMainITTag = ""
        Else
            strMainITTag = " " & frmMain.strMainITTag
        End If

        If frmSettings.chkTQCustom.Checked = False Then
            strCustomTag = ""
        Else
            strCustomTag = " " & frmMain.strCustomTag
        End If
        If frmSettings.chkITCustom.Checked = False Then
            strCustomITTag = ""
        Else
            strCustomITTag = " " & frmMain.strCustomITTag
        End If

        Try
            ' An empty expansion path skips the expansion folders.
            If strITPath <> "" Then
                If Exists(strITPath & "\" & strMain) = True Then
                    strDirs = My.Computer.FileSystem.GetDirectories(strITPath & "\" & strMain)
                    If strDirs.Count > 0 Then
                        Dim intCount As Short
                        For intCount = 0 To strDirs.Count - 1
                            ' Only subfolders holding player.chr count as characters.
                            If Exists(strDirs(intCount).ToString & "\player.chr") = True Then
                                Dim strSplit As Object = Split(CleanStr(Replace(strDirs(intCount).ToString, "/", "\")), "\")
                                ' The name is the folder's last path segment with its first
                                ' character dropped, e.g. "...\_Hero" gives "Hero". Each entry
                                ' is preceded by "*" as a separator.
                                strDirList = strDirList & "*" & Right(strSplit(UBound(strSplit)), Len(strSplit(UBound(strSplit))) - 1) & strMainITTag
                            End If
                            ' DoEvents lets the window process messages between folders during
                            ' the scan.
                            My.Application.DoEvents()
                        Next
                    End If
                End If
                If Exists(strITPath & "\" & strUser) = True Then
                    strDirs = My.Computer.FileSystem.GetDirectories(strITPath & "\" & strUser)
                    If strDirs.Count > 0 Then
                        Dim intCount As Short
                        For intCount = 0 To strDirs.Count - 1
                            If Exists(strDirs(intCount).ToString & "\player.chr") = True Then
                                Dim strSplit As Object = Split(CleanStr(Replace(strDirs(intCount).ToString, "/", "\")), "\")
                                strDirList = strDirList & "*" & Right(strSplit(UBound(strSplit)), Len(strSplit(UBound(strSplit))) - 1) & strCustomITTag
                            End If
                            My.Application.DoEvents()
                        Next
                    End If
                End If
            End If
        Catch excError As Exception
            ' Each group has its own Try, so a failure here keeps the names gathered so far
            ' and still lets the base-game folders be checked.
            ErrorEvent(excError, "Failed to check for IT folder updates.", "(CheckDirsChanged() Error", Nothing)
        End Try

        Try
            ' With chkShowITOnly on, base-game folders are left out, as in ScanDirs.
            If frmSettings.chkShowITOnly.Checked = False Then
                If Exists(strPath & "\" & strMain) = True Then
                    strDirs = My.Computer.FileSystem.GetDirectories(strPath & "\" & strMain)
                    If strDirs.Count > 0 Then
                        Dim intCount As Short
                        For intCount = 0 To strDirs.Count - 1
                            If Exists(strDirs(intCount).ToString & "\player.chr") = True Then
                                Dim strSplit As Object = Split(CleanStr(Replace(strDirs(intCount).ToString, "/", "\")), "\")
                                strDirList = strDirList & "*" & Right(strSplit(UBound(strSplit)), Len(strSplit(UBound(strSplit))) - 1) & strMainTag
                            End If
                            My.Application.DoEvents()
                        Next
                    End If
                End If
                If Exists(strPath & "\" & strUser) = True Then
                    strDirs = My.Computer.FileSystem.GetDirectories(strPath & "\" & strUser)
                    If strDirs.Count > 0 Then
                        Dim intCount As Short
                        For intCount = 0 To strDirs.Count - 1
                            If Exists(strDirs(intCount).ToString & "\player.chr") = True Then
                                Dim strSplit As Object = Split(CleanStr(Replace(strDirs(intCount).ToString, "/", "\")), "\")
                                strDirList = strDirList & "*" & Right(strSplit(UBound(strSplit)), Len(strSplit(UBound(strSplit))) - 1) & strCustomTag
                            End If
                            My.Application.DoEvents()
                        Next
                    End If
                End If
            End If
        Catch excError As Exception
            ErrorEvent(excError, "Failed to check for TQ folder updates.", "(CheckDirsChanged() Error", Nothing)
        End Try

        Try
            ' The leading "*" from the first entry is removed so Split yields no empty first
            ' element: "*Hero*Mage" becomes "Hero*Mage" and splits into two names.
            If Left(strDirList, 1) = "*" Then
                strDirList = Right(strDirList, Len(strDirList) - 1)
            End If
            ' No character folder at all matches an empty list (Split would give one empty name).
            If strDirList = "" Then Return lstNames.Items.Count <> 0
            Dim strNames As Object = Split(strDirList, "*")
            ' Equal counts lead to a position-by-position comparison, because both methods use
            ' a fixed order. The first differing entry, or a differing count, marks a change.
            If lstNames.Items.Count = UBound(strNames) + 1 Then
                Dim intCount As Short
                For intCount = 0 To lstNames.Items.Count - 1
                    If Not lstNames.Items(intCount) = strNames(intCount) Then
                        blnChanged = True
                        Exit For
                    End If
                    My.Application.DoEvents()
                Next
            Else
                blnChanged = True
            End If
        Catch excError As Exception
            ErrorEvent(excError, "Failed to check for folder changes.", "(CheckDirsChanged() Error", Nothing)
        End Try

        Return blnChanged

    End Function

    ''' <summary>
    ''' Fills lstNames with display names and lstFiles with the matching player.chr paths, index
    ''' for index, and fills the settings form's character lists the same way. It scans the four
    ''' folders in the order CheckDirsChanged expects.
    ''' </summary>
    Public Sub ScanDirs(ByVal strPath As String, ByVal strITPath As String, ByVal strMain As String, ByVal strUser As String, ByRef lstNames As ListBox, ByRef lstFiles As ListBox)

        ' Only the settings-form lists are cleared here; lstNames and lstFiles get new entries
        ' after whatever they already hold.
        frmSettings.lstABCharacters.Items.Clear()
        frmSettings.lstABCharacterFiles.Items.Clear()

        Dim strMainTag As String
        Dim strMainITTag As String
        Dim strCustomTag As String
        Dim strCustomITTag As String

        ' The tags are appended only to lstNames entries; the settings list gets its own [TQ]
        ' or [IT] label from ScanChars.
        If frmSettings.chkTQMain.Checked = False Then
            strMainTag = ""
        Else
            strMainTag = " " & frmMain.strMainTag
        End If
        If frmSettings.chkITMain.Checked = False Then
            strMainITTag = ""
        Else
            strMainITTag = " " & frmMain.strMainITTag
        End If

        If frmSettings.chkTQCustom.Checked = False Then
            strCustomTag = ""
        Else
            strCustomTag = " " & frmMain.strCustomTag
        End If
        If frmSettings.chkITCustom.Checked = False Then
            strCustomITTag = ""
        Else
            strCustomITTag = " " & frmMain.strCustomITTag
        End If

        Try
            If strITPath <> "" Then
                If Exists(strITPath & "\" & strMain) = True Then
                    ScanChars(strITPath & "\" & strMain, strMainITTag, lstNames, lstFiles)
                End If
                If Exists(strITPath & "\" & strUser) = True Then
                    ScanChars(strITPath & "\" & strUser, strCustomITTag, lstNames, lstFiles)
                End If
            End If
            If frmSettings.chkShowITOnly.Checked = False Then
                If Exists(strPath & "\" & strMain) = True Then
                    ScanChars(strPath & "\" & strMain, strMainTag, lstNames, lstFiles)
                End If
                If Exists(strPath & "\" & strUser) = True Then
                    ScanChars(strPath & "\" & strUser, strCustomTag, lstNames, lstFiles)
                End If
            End If
        Catch excError As Exception
            ' ScanChars reports its own errors, so this catches failures in the Exists checks.
            ' Such a failure skips any remaining locations.
            ErrorEvent(excError, "Error occurred while scanning directories.", "(ScanDirs() Character Enumeration Error)", Nothing)
        End Try

        ' The total counts frmMain.lstCharList, whichever list box was passed as lstNames.
        frmMain.lblCharTotal.Text = "Total: " & frmMain.lstCharList.Items.Count

    End Sub

    ''' <summary>
    ''' For every subfolder of strDir containing player.chr, adds one entry to each of four
    ''' lists. This keeps names and file paths aligned by index in both the main and the
    ''' settings lists.
    ''' </summary>
    Public Sub ScanChars(ByVal strDir As String, ByVal strType As String, ByRef lstNames As ListBox, ByRef lstFiles As ListBox)

        Dim strDirs As System.Collections.ObjectModel.ReadOnlyCollection(Of String)

        Try
            strDir = CleanStr(strDir)
            strDirs = My.Computer.FileSystem.GetDirectories(strDir)
            If strDirs.Count > 0 Then
                Dim intCount As Short
                For intCount = 0 To strDirs.Count - 1
                    Dim strDirSplit As Object = Split(CleanStr(Replace(strDirs(intCount).ToString, "/", "\")), "\")
                    If Exists(strDirs(intCount).ToString & "\player.chr") = True Then
                        ' The display name is the last path segment minus its first character,
                        ' followed by the tag, matching CheckDirsChanged's entries.
                        lstNames.Items.Add(Right(strDirSplit(UBound(strDirSplit)), Len(strDirSplit(UBound(strDirSplit))) - 1) & strType)
                        ' The settings label depends only on whether strDir contains
                        ' "Immortal": [IT] if it does, [TQ] otherwise. The tag options don't
                        ' affect it.
                        If InStr(1, strDir, "Immortal") = 0 Then
                            frmSettings.lstABCharacters.Items.Add(Right(strDirSplit(UBound(strDirSplit)), Len(strDirSplit(UBound(strDirSplit))) - 1) & " [TQ]")
                        Else
                            frmSettings.lstABCharacters.Items.Add(Right(strDirSplit(UBound(strDirSplit)), Len(strDirSplit(UBound(strDirSplit))) - 1) & " [IT]")
                        End If
                        ' The full file path goes in at the same index as its name in
                        ' lstNames.
                        lstFiles.Items.Add(CleanStr(Replace(strDirs(intCount).ToString, "/", "\") & "\player.chr"))
                        frmSettings.lstABCharacterFiles.Items.Add(CleanStr(Replace(strDirs(intCount).ToString, "/", "\") & "\player.chr"))
                    End If
                    Application.DoEvents()
                Next
            End If
        Catch excError As Exception
            ' An error stops the scan of this folder, and entries already added stay in all
            ' four lists.
            ErrorEvent(excError, "Error occurred while scanning directories.", "(ScanChars() Character Enumeration Error)", Nothing)
        End Try

    End Sub

End Module
