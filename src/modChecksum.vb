#Region " Imports "

Imports System.IO

#End Region

Module modChecksum

    ''' <summary>
    ''' Identifies the installed archive tool version by a 32-bit checksum of ArchiveTool.exe in
    ''' strPath. It returns a version label, or "N/A" when the file is missing or not recognised, or
    ''' a lone double quote (retval's initial value) when opening or reading fails.
    ''' </summary>
    Public Function CreateChecksum(ByVal strPath As String) As String
        Dim fs As FileStream = Nothing
        Dim x As Integer
        Dim InData() As Byte
        Dim bytCarry As Byte
        Dim shtValue As Short
        Dim shtSum1 As Short
        Dim shtSum2 As Short
        Dim shtSum3 As Short
        Dim shtSum4 As Short
        Dim shtOverflow As Short
        Dim retval As String = Chr(34)
        Dim strchk() As String
        Dim strtmp As String

        Try
            If Exists(strPath & "\ArchiveTool.exe") = False Then
                Return "N/A"
            End If

            Try
                fs = New FileStream(strPath & "\ArchiveTool.exe", FileMode.Open, FileAccess.Read)
            Catch ex As Exception
                ErrorEvent(ex, "Failed to open file needed to determine checksum.  Please make sure the file exists and is not in use." & vbNewLine & vbNewLine & "File: " & strPath & "\ArchiveTool.exe", "(CreateChecksum() Error)", Nothing)
                GoTo Finish
            End Try

            ' Same 1-based buffer as elsewhere: file byte k is stored at InData(k+1).
            ReDim InData(0)
            x = 1

            While fs.Position <> fs.Length
                ReDim Preserve InData(x)
                InData(x) = fs.ReadByte
                x += 1
            End While
            ' After the loop x is the byte count plus one, so subtracting two makes the sum cover
            ' every byte but the last; for a 3-byte file x ends at 4 and the loop runs over
            ' indices 1 and 2.
            x -= 2

            ' Zeroes file offsets 12 to 15 so they do not affect the result; the file must hold at
            ' least 16 bytes, or this throws and the function falls back to the quote result.
            InData(13) = 0 : InData(14) = 0 : InData(15) = 0 : InData(16) = 0
            bytCarry = 0
            shtValue = 0
            shtSum1 = 0 : shtSum2 = 0 : shtSum3 = 0 : shtSum4 = 0 : shtOverflow = 0

            ' shtSum1 to shtSum4 hold the low to high bytes of a 32-bit sum; each step rotates the
            ' sum left by one bit and adds the next byte, modulo 2^32.
            For i As Integer = 1 To x

                ' bytCarry is bit 31 from the previous step, which is the bit the rotation brings
                ' round to the bottom.
                shtValue = CShort(InData(i)) + bytCarry

                ' Each byte is doubled and then receives the overflow of the byte below it (at
                ' most 2, since shtSum1 can reach 255*2+256); anything shtSum4 pushes past 255 is
                ' dropped, which gives the modulo.
                shtSum1 = shtSum1 * 2 + shtValue
                shtSum2 *= 2
                If shtSum1 > 255 Then
                    shtSum2 += (shtSum1 - (shtSum1 Mod 256)) / 256
                    shtSum1 = (shtSum1 Mod 256)
                End If
                shtSum3 *= 2
                If shtSum2 > 255 Then
                    shtSum3 += (shtSum2 - (shtSum2 Mod 256)) / 256
                    shtSum2 = (shtSum2 Mod 256)
                End If
                shtSum4 *= 2
                If shtSum3 > 255 Then
                    shtSum4 += (shtSum3 - (shtSum3 Mod 256)) / 256
                    shtSum3 = (shtSum3 Mod 256)
                End If
                If shtSum4 > 255 Then
                    shtOverflow = ((shtSum4 - (shtSum4 Mod 256)) / 256)
                    shtSum4 = (shtSum4 Mod 256)
                End If

                ' Example: with the sum at 0x80000001 this sets the carry, and a next byte of 0x10
                ' gives shtSum1 = 2+16+1 = 0x13 while shtSum4 overflows from 256 to 0, giving
                ' 0x00000013.
                If (shtSum4 And &H80) <> 0 Then
                    bytCarry = 1
                Else
                    bytCarry = 0
                End If

                shtOverflow = 0

            Next

            ReDim strchk(6)

            ' Formats the sum as decimal bytes, low byte first, joined by colons, such as
            ' "156:4:135:142".
            strchk(0) = CByte(shtSum1) : strchk(1) = ":" : strchk(2) = CByte(shtSum2) : strchk(3) = ":" : strchk(4) = CByte(shtSum3) : strchk(5) = ":" : strchk(6) = CByte(shtSum4)
            strtmp = Join(strchk, "")

            ' Known signatures map to version labels; several builds share a label, and any other
            ' signature falls through to "N/A".
            If strtmp = "156:4:135:142" Then
                Return "1.10"
            ElseIf strtmp = "87:32:135:86" Then
                Return "1.10"
            ElseIf strtmp = "84:245:195:117" Then
                Return "1.30"
            ElseIf strtmp = "139:233:19:153" Then
                Return "1.30"
            ElseIf strtmp = "140:47:90:124" Then
                Return "1.20"
            ElseIf strtmp = "143:166:212:57" Then
                Return "1.15"
            ElseIf strtmp = "143:164:157:57" Then
                Return "1.11"
            ElseIf strtmp = "143:34:220:57" Then
                Return "1.08"
            ElseIf strtmp = "144:168:148:92" Then
                Return "1.01"
            Else
                Return "N/A"
            End If
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while creating checksum.", "(Checksum Creation Error)", Nothing)
        Finally
            If fs Is Nothing = False Then fs.Close()
        End Try

Finish:
        Return retval

    End Function

    ''' <summary>
    ''' Runs the same rotate-and-add checksum over the game executable in frmMain.strGameDir,
    ''' preferring the name without the D suffix. It returns the four sum bytes as four characters,
    ''' low byte first, or an empty string when neither file exists or when opening or reading
    ''' fails.
    ''' </summary>
    Public Function CreateGameChecksum() As String
        Dim fs As FileStream = Nothing
        Dim x As Integer
        Dim InData() As Byte
        Dim bytCarry As Byte
        Dim shtValue As Short
        Dim shtSum1 As Short
        Dim shtSum2 As Short
        Dim shtSum3 As Short
        Dim shtSum4 As Short
        Dim shtOverflow As Short
        Dim retval As String = ""

        Try
            If Exists(frmMain.strGameDir & "\Titan Quest.exe") = False And Exists(frmMain.strGameDir & "\Titan QuestD.exe") = False Then
                retval = ""
                GoTo Finish
            End If

            Try
                If Exists(frmMain.strGameDir & "\Titan Quest.exe") = True Then
                    fs = New FileStream(CleanStr(frmMain.strGameDir & "\Titan Quest.exe"), FileMode.Open, FileAccess.Read)
                ElseIf Exists(frmMain.strGameDir & "\Titan QuestD.exe") = True Then
                    fs = New FileStream(CleanStr(frmMain.strGameDir & "\Titan QuestD.exe"), FileMode.Open, FileAccess.Read)
                Else
                    GoTo Finish
                End If
            Catch ex As Exception
                ErrorEvent(ex, "Failed to open file needed to determine checksum.  Please make sure the file exists and is not in use." & vbNewLine & vbNewLine & "File: " & CleanStr(frmMain.strGameDir & "\Titan Quest.exe") & " (or Titan QuestD.exe)", "(CreateGameChecksum() Error)", Nothing)
                GoTo Finish
            End Try

            ReDim InData(0)
            x = 1

            While fs.Position <> fs.Length
                ReDim Preserve InData(x)
                InData(x) = fs.ReadByte
                x += 1
            End While
            ' As in CreateChecksum, the last byte and offsets 12 to 15 are left out, and the file
            ' must be at least 16 bytes long.
            x -= 2

            InData(13) = 0 : InData(14) = 0 : InData(15) = 0 : InData(16) = 0
            bytCarry = 0
            shtValue = 0
            shtSum1 = 0 : shtSum2 = 0 : shtSum3 = 0 : shtSum4 = 0 : shtOverflow = 0

            For i As Integer = 1 To x

                shtValue = CShort(InData(i)) + bytCarry

                shtSum1 = shtSum1 * 2 + shtValue
                shtSum2 *= 2
                If shtSum1 > 255 Then
                    shtSum2 += (shtSum1 - (shtSum1 Mod 256)) / 256
                    shtSum1 = (shtSum1 Mod 256)
                End If
                shtSum3 *= 2
                If shtSum2 > 255 Then
                    shtSum3 += (shtSum2 - (shtSum2 Mod 256)) / 256
                    shtSum2 = (shtSum2 Mod 256)
                End If
                shtSum4 *= 2
                If shtSum3 > 255 Then
                    shtSum4 += (shtSum3 - (shtSum3 Mod 256)) / 256
                    shtSum3 = (shtSum3 Mod 256)
                End If
                If shtSum4 > 255 Then
                    shtOverflow = ((shtSum4 - (shtSum4 Mod 256)) / 256)
                    shtSum4 = (shtSum4 Mod 256)
                End If

                If (shtSum4 And &H80) <> 0 Then
                    bytCarry = 1
                Else
                    bytCarry = 0
                End If

                shtOverflow = 0

            Next

            ' Unlike CreateChecksum, the bytes come back as characters built with Chr rather than
            ' as a colon-separated decimal string.
            retval = Chr(CByte(shtSum1)) & Chr(CByte(shtSum2)) & Chr(CByte(shtSum3)) & Chr(CByte(shtSum4))
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while creating game checksum.", "(Game Checksum Creation Error)", Nothing)
        Finally
            If fs Is Nothing = False Then fs.Close()
        End Try

Finish:
        Return retval

    End Function

End Module
