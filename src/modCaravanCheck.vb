#Region " Imports "

Imports System.IO

#End Region

Module modCaravanCheck

    ''' <summary>
    ''' Returns a CRC-32 style checksum of the whole file except its first four bytes, or 0 when the
    ''' file is missing or empty, or when it cannot be opened or read.
    ''' </summary>
    Public Function CreateCaravanCheck(ByVal strFile As String) As Integer
        Dim Crc32Table(255) As Integer
        Const dwPolynomial As Integer = &HEDB88320
        Dim dwCrc As Integer
        Dim y As Integer
        Dim InData() As Byte
        Dim dwEntry As Integer
        Dim retval As Integer
        Dim fs As FileStream = Nothing
        Dim r As Integer

        retval = 0

        Try
            ' Builds the reflected lookup table: each entry is its index shifted right eight
            ' times, with the polynomial Xored in whenever the bit shifted out is 1.
            For i As Integer = 0 To 255
                dwEntry = i
                For j As Integer = 0 To 7
                    If dwEntry And 1 Then
                        ' Dividing the even value by 2 and then clearing bit 31 acts as an
                        ' unsigned right shift on the signed Integer; And binds tighter than Xor,
                        ' so the polynomial is applied after the shift.
                        dwEntry = ((dwEntry And &HFFFFFFFE) \ 2) And &H7FFFFFFF Xor dwPolynomial
                    Else
                        dwEntry = ((dwEntry And &HFFFFFFFE) \ 2) And &H7FFFFFFF
                    End If
                Next

                Crc32Table(i) = dwEntry
            Next

            If Exists(strFile) = False Then GoTo e0

            Try
                If Exists(strFile) = False Then
                    MsgBox("Caravan file needed for checksum does not exist!" & vbNewLine & "File: " & strFile, MsgBoxStyle.Exclamation, "File Does Not Exist!")
                    GoTo e0
                End If

                fs = New FileStream(strFile, FileMode.Open, FileAccess.Read)
            Catch ex As Exception
                ErrorEvent(ex, "Failed to open file needed to determine caravan checksum.  Please make sure the file exists and is not in use." & vbNewLine & vbNewLine & "File: " & strFile, "(CreateCaravanChecksum() Error)", Nothing)
                GoTo e0
            End Try

            If fs.Length = 0 Then GoTo e0

            ' InData is 1-based, so file byte k sits at index k+1 and index 0 stays unused.
            ReDim InData(0)
            r = 1

            While fs.Position <> fs.Length
                ReDim Preserve InData(r)
                InData(r) = fs.ReadByte
                r += 1
            End While

            ' Starting at index 5 skips the first four file bytes, and dwCrc begins at 0 rather
            ' than at all ones.
            For y = 5 To UBound(InData)
                dwCrc = ((dwCrc And &HFFFFFF00) \ &H100) And &HFFFFFF Xor Crc32Table(dwCrc And 255 Xor InData(y))
            Next

            retval = dwCrc Xor &HFFFFFFFF
            ' Both branches compute -retval-1, which is Not retval (5 becomes -6, 0 becomes -1),
            ' so the value returned equals dwCrc before the Xor above.
            If retval > 0 Then
                retval += 1
                retval *= -1
            Else
                retval *= -1
                retval -= 1
            End If
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while creating caravan checksum.", "(Caravan Checksum Creation Error)", Nothing)
        Finally
            If fs Is Nothing = False Then fs.Close()
        End Try

e0:
        Return retval

    End Function

End Module
