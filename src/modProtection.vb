Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Encrypt and Decrypt pair up through a hex text form: each ciphertext byte becomes two hex
''' digits, and Decrypt turns them back into bytes before running RC2 with the caller's key and
''' IV.
''' </summary>
Module modProtection

    Public Function Encrypt(ByVal Original As String, ByVal Key() As Byte, ByVal IV() As Byte) As String

        Dim strEncrypted As String = ""

        Try

            ' *********************************************************************************

            Dim rc2CSP As New RC2CryptoServiceProvider

            ' Without the caller's key and IV the text could never be decrypted, so a missing one
            ' fails here and is reported instead of returning ciphertext nobody can read.
            If Key Is Nothing Then
                Throw New ArgumentNullException("Key")
            Else
                rc2CSP.Key = Key
            End If

            If IV Is Nothing Then
                Throw New ArgumentNullException("IV")
            Else
                rc2CSP.IV = IV
            End If

            Dim rc2Encryptor As ICryptoTransform = rc2CSP.CreateEncryptor(Key, IV)
            Dim msEncrypt As New MemoryStream()
            Dim csEncrypt As New CryptoStream(msEncrypt, rc2Encryptor, CryptoStreamMode.Write)
            ' Bytes come from ASCII encoding, so characters above 127 become "?" before
            ' encryption.
            Dim bteOriginal() As Byte = ASCIIEncoding.ASCII.GetBytes(Original)
            csEncrypt.Write(bteOriginal, 0, bteOriginal.Length)
            ' FlushFinalBlock pads and writes the last partial block; without it the stream
            ' would lack the final block and the output would not decrypt.
            csEncrypt.FlushFinalBlock()

            Dim bteEncrypted() As Byte = msEncrypt.ToArray()

            ' *********************************************************************************

            Dim intCount As Integer = 0

            strEncrypted = ""

            ' Hex drops leading zeros, so byte 5 gives "5" and is written as "05", while byte
            ' 171 gives "AB" unchanged, keeping every byte exactly two characters.
            For intCount = 0 To bteEncrypted.Length - 1
                If Len(Hex(bteEncrypted(intCount))) = 2 Then
                    strEncrypted = strEncrypted & Hex(bteEncrypted(intCount))
                Else
                    strEncrypted = strEncrypted & "0" & Hex(bteEncrypted(intCount))
                End If
            Next

        Catch excError As Exception
            ' On failure the error is reported and the initial empty string is returned.
            ErrorEvent(excError, "Failed to encrypt data.", "(Encryption Error)", Nothing)
        End Try

        Return strEncrypted

    End Function

    Public Function Decrypt(ByVal strEncrypted As String, ByVal bteKey() As Byte, ByVal bteIV() As Byte) As String

        Dim strDecrypted As String = ""

        Try

            ' *********************************************************************************

            Dim bteEncrypted(CInt(Len(strEncrypted) / 2 - 1)) As Byte

            Dim lngCount As Long

            ' Each two-digit pair becomes one byte, read from the 1-based offset lngCount*2+1:
            ' "0AFF" (length 4) gives upper bound 1 and bytes 10 and 255.
            For lngCount = 0 To UBound(bteEncrypted)
                bteEncrypted(lngCount) = CByte("&H" & Mid(strEncrypted, (lngCount * 2) + 1, 2))
            Next

            ' *********************************************************************************

            Dim Rc2 As New RC2CryptoServiceProvider

            Dim rc2Decryptor As ICryptoTransform = Rc2.CreateDecryptor(bteKey, bteIV)
            Dim msDecrypt As New MemoryStream(bteEncrypted)
            Dim csDecrypt As New CryptoStream(msDecrypt, rc2Decryptor, CryptoStreamMode.Read)

            Dim srDecrypt As New StringBuilder

            Dim intChar As Integer = 0

            Do
                intChar = csDecrypt.ReadByte()
                If intChar <> -1 Then
                    ' ChrW maps each byte to the character with the same code, reversing
                    ' Encrypt's ASCII conversion.
                    srDecrypt.Append(ChrW(intChar))
                End If
            Loop While intChar <> -1

            strDecrypted = srDecrypt.ToString

            ' *********************************************************************************

        Catch excError As Exception
            ' The text is assigned only after the whole read, so any failure returns an empty
            ' string.
            ErrorEvent(excError, "Failed to decrypt data.", "(Decryption Error)", Nothing)
        End Try

        Return strDecrypted

    End Function

End Module
