Imports System.IO

Module modPatcher

    ''' <summary>
    ''' Applies or reverts byte patches in strFile, where each entry pairs a numeric offset in
    ''' strAddress with equal-length hex strings in strOriginal and strModified. For each entry,
    ''' IsEnabled decides the direction, or the Enabled argument forces it (0 writes the modified
    ''' bytes, 1 writes the original). The result is 1 + byte_code: 1 when the mod was applied and 2
    ''' when it was reverted. Because byte_code is left from the last non-empty entry, that entry
    ''' decides both the result and whether wildcards are written.
    ''' </summary>
    Public Function Patcher(ByVal strFile As String, ByVal strAddress() As String, ByVal strOriginal() As String, _
                            ByVal strModified() As String, Optional ByVal strWildCards() As String = Nothing, _
                            Optional ByVal Enabled As Integer = -1, Optional ByVal IgnoreError As Boolean = False) As Long
        'returns 1 for success, 2 for restored, 0 or -1 for error
        Dim byte_code As Integer, mod_status As Long

        ' The three arrays run in parallel, so an entry without a partner on each side cannot be
        ' patched.
        If Not UBound(strAddress) = UBound(strOriginal) Or Not UBound(strOriginal) = UBound(strModified) Then
            MsgBox("Number of given inputs must be equal!", MsgBoxStyle.Exclamation, "Patcher Error")
            mod_status = 0
            GoTo PatchFailed
        End If

        'Validate codes
        For i = 0 To UBound(strAddress)
            ' Each pair of hex digits is one byte, so unequal lengths would write different byte
            ' counts for the two states.
            If Len(strOriginal(i)) <> Len(strModified(i)) Then
                MsgBox("Code input length must be equal!", MsgBoxStyle.Exclamation, "Patcher Error")
                mod_status = 0
                GoTo PatchFailed
            End If
            ' Empty addresses are skipped here and in the write loop below. A non-empty entry
            ' whose codes are equal would leave IsEnabled with no differing byte to test.
            If Not strAddress(i) = "" Then
                If strOriginal(i) = strModified(i) Then
                    MsgBox("Code input cannot be equal!", MsgBoxStyle.Exclamation, "Patcher Error")
                    mod_status = 0
                    GoTo PatchFailed
                End If
            End If
        Next i

        If Not Exists(strFile) Then
            MsgBox("Files required for modification not found!", MsgBoxStyle.Exclamation, "File Error")
            Return 0
        End If

        ' The refresh timer is paused while the file is open for writing and is restarted before
        ' the function returns.
        frmMods.tmrRefresh.Enabled = False

        Dim Fstream As FileStream = Nothing

        Try
            Fstream = New FileStream(CleanStr(strFile), FileMode.Open, FileAccess.ReadWrite)
        Catch ex As Exception
            ErrorEvent(ex, "Failed to open file.", "(Patcher() Error)")
            mod_status = 0
            If Fstream IsNot Nothing Then Fstream.Close()
            frmMods.tmrRefresh.Enabled = True
            Exit Function
        End Try

        Try
            For i = 0 To UBound(strAddress)
                Dim j As Integer, addressEdit As Long, strCode As String
                If Not strAddress(i) = "" Then
                    If Enabled = -1 Then
                        ' IsEnabled reads through the same stream, so the file is opened once for
                        ' both reading and writing.
                        byte_code = IsEnabled(strAddress(i), strOriginal(i), strModified(i), Fstream)
                    Else
                        byte_code = Enabled
                    End If
                    If byte_code = 1 Then
                        strCode = strOriginal(i)
                    ElseIf byte_code = 0 Then
                        strCode = strModified(i)
                    Else
                        ' A -1 from IsEnabled means neither known byte is present, so nothing more
                        ' is written.
                        mod_status = 0
                        Fstream.Close()
                        GoTo PatchFailed
                    End If

                    j = 1
                    ' Example: address "4096" with code "9090" gives 4096 + 4/2 - 1 = 4097, so
                    ' &H90 is written at 4096 and again at 4097.
                    For addressEdit = CLng(strAddress(i)) To CLng(CLng(strAddress(i)) + Len(strCode) / 2 - 1)
                        Fstream.Position() = addressEdit
                        Fstream.WriteByte(CByte("&H" & Mid(strCode, j, 2)))
                        j = j + 2
                    Next addressEdit
                End If
            Next i

        Catch ex As Exception
            ErrorEvent(ex, "Failed to enable/disable mod.", "(Patcher() Error)")
            mod_status = -1
            Fstream.Close()
            GoTo PatchFailed
        End Try

        Try
            ' Wildcards are read as triples of offset, value and width, where width "4" writes a
            ' Single, "2" a Short and "1" a Byte. BinaryWriter writes these little-endian. They
            ' are written only when the last entry was just switched to its modified bytes.
            If Not strWildCards Is Nothing And byte_code = 0 Then
                Dim newWrite As New BinaryWriter(Fstream), i As Integer, toWrite As String
                For i = 0 To UBound(strWildCards) Step 3
                    newWrite.Seek(strWildCards(i), SeekOrigin.Begin)
                    toWrite = strWildCards(i + 2)
                    If toWrite = "4" Then
                        newWrite.Write(CSng(strWildCards(i + 1)))
                    ElseIf toWrite = "2" Then
                        newWrite.Write(CShort(strWildCards(i + 1)))
                    ElseIf toWrite = "1" Then
                        newWrite.Write(CByte(strWildCards(i + 1)))
                    End If
                Next i
                ' Closing this writer also closes Fstream, but the Finally block still closes
                ' it.
                newWrite.Close()
            End If
        Catch ex As Exception
            ErrorEvent(ex, "Failed to output wildcard(s).", "(Patcher() Error)")
            mod_status = -1
            GoTo PatchFailed
        Finally
            Fstream.Close()
        End Try

        ' byte_code is 0 or 1 here, since any other value left through the label below.
        Patcher = 1 + byte_code
        frmMods.tmrRefresh.Enabled = True
        frmMods.RefreshTimer()
        Exit Function

PatchFailed:
        If Patcher = 1 Or Patcher = 2 Then
            frmMods.tmrRefresh.Enabled = True
            frmMods.RefreshTimer()
            Exit Function
        End If

        'Write original code if there is error
        If mod_status = 0 Then
            ' When IgnoreError is True, a validation or state failure returns 0 without writing
            ' the original bytes back.
            If Not IgnoreError Then GoTo RestoreOriginal
            frmMods.tmrRefresh.Enabled = True
            frmMods.RefreshTimer()
            Return 0
        End If

RestoreOriginal:
        If frmMailer.Visible Then
            ' ErrorEvent may have shown the report form, so the restore waits until the user
            ' closes it.
            While frmMailer.Visible
                Application.DoEvents()
            End While
        End If

        Try
            ' The file is reopened because the earlier stream was closed when the error was
            ' handled.
            Fstream = New FileStream(CleanStr(strFile), FileMode.Open, FileAccess.ReadWrite)
            For i = 0 To UBound(strAddress)
                Dim j As Integer, addressEdit As Long
                j = 1
                ' Every entry but an empty one is written back with its original bytes, whatever
                ' state the file was left in.
                If Not strAddress(i) = "" Then
                    For addressEdit = CLng(strAddress(i)) To CLng(CLng(strAddress(i)) + Len(strOriginal(i)) / 2 - 1)
                        Fstream.Position() = addressEdit
                        Fstream.WriteByte(CByte("&H" & Mid(strOriginal(i), j, 2)))
                        j = j + 2
                    Next addressEdit
                End If
            Next i
            Fstream.Close()
        Catch ex As Exception
            If Fstream IsNot Nothing Then Fstream.Close()
            ErrorEvent(ex, "Failed to restore original code!", "(Patcher() Error)")
        End Try

        ' mod_status is 0 or -1 here, so a caller can tell these failures apart from the success
        ' codes 1 and 2.
        Patcher = mod_status

        frmMods.tmrRefresh.Enabled = True
        frmMods.RefreshTimer()
    End Function

    ''' <summary>
    ''' Returns 0 when the original byte is present, 1 when the modified byte is present, and -1
    ''' otherwise.
    ''' </summary>
    Public Function IsEnabled(ByVal strAddress As String, ByVal strOriginal As String, ByVal strModified As String, ByRef Stream As Stream) As Integer
        Dim i As Integer, byteAddress As Long, byteOriginal As Byte, byteModified As Byte, buffer As Byte
        Try
            ' Only the first differing byte is tested. For example, address "1000" with "AABBCC"
            ' and "AABBDD" differs at i = 5, so it checks offset 1000 + 2 = 1002 against &HCC and
            ' &HDD.
            For i = 1 To Len(strOriginal) Step 2
                If Not Mid(strOriginal, i, 2) = Mid(strModified, i, 2) Then
                    byteAddress = CLng(strAddress) + (i - 1) / 2
                    byteOriginal = CByte("&H" & Mid(strOriginal, i, 2))
                    byteModified = CByte("&H" & Mid(strModified, i, 2))
                    Exit For
                End If
            Next i

            Stream.Position = byteAddress
            ' At end of file ReadByte returns -1, which CByte cannot convert, so the Catch reports
            ' the error and returns -1.
            buffer = CByte(Stream.ReadByte)
            If buffer = byteOriginal Then
                IsEnabled = 0
            ElseIf buffer = byteModified Then
                IsEnabled = 1
            Else
                IsEnabled = -1
            End If
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred during IsEnabled() check.", "Patcher (IsEnabled) Error")
            IsEnabled = -1
        End Try
    End Function

    ''' <summary>
    ''' The address at which the loaded game holds the byte at a 1-based file position of its
    ''' executable (bytExe), through the image base and the section table of the file's PE headers;
    ''' 0 when no section holds that position.
    ''' </summary>
    Public Function GameAddress(ByVal bytExe() As Byte, ByVal intPosition As Integer) As Integer
        Dim intPE As Integer = BitConverter.ToInt32(bytExe, &H3C)
        Dim intOptional As Integer = intPE + 24
        Dim intSection As Integer = intOptional + BitConverter.ToUInt16(bytExe, intPE + 20)
        For i As Integer = 1 To BitConverter.ToUInt16(bytExe, intPE + 6)
            Dim intRaw As Integer = BitConverter.ToInt32(bytExe, intSection + 20)
            If intPosition - 1 >= intRaw And intPosition - 1 < intRaw + BitConverter.ToInt32(bytExe, intSection + 16) Then
                Return BitConverter.ToInt32(bytExe, intOptional + 28) + BitConverter.ToInt32(bytExe, intSection + 12) + intPosition - 1 - intRaw
            End If
            intSection += 40
        Next
        Return 0
    End Function
End Module
