Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by the five item lists: the sender's control name chooses which clsCharacter.Item
    ''' array to read, so a renamed list matches no Case and leaves arrItems as Nothing.
    ''' </summary>
    Private Sub lstItems_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstInventory.SelectedIndexChanged, lstBag1.SelectedIndexChanged, lstBag2.SelectedIndexChanged, lstBag3.SelectedIndexChanged, lstEquipped.SelectedIndexChanged
        ' Any error, such as no matching array, skips the failing statement and goes on to the
        ' next one, so the handler never raises.
        On Error Resume Next
        Dim intIndexLoc As Integer
        Dim arrItems() As clsCharacter.Item = Nothing
        Select Case sender.name
            Case "lstInventory"
                arrItems = TQChar.Inventory
            Case "lstBag1"
                arrItems = TQChar.Bag1
            Case "lstBag2"
                arrItems = TQChar.Bag2
            Case "lstBag3"
                arrItems = TQChar.Bag3
            Case "lstEquipped"
                arrItems = TQChar.Equipped
        End Select
        ' List rows start at 0 but items are read one element later, so row 0 shows arrItems(1) and
        ' row 2 shows arrItems(3).
        intIndexLoc = sender.SelectedIndex + 1
        Dim strInfo As String = "File Location: " & arrItems(intIndexLoc).lBaseName & vbNewLine & vbNewLine
        strInfo &= "Record: " & arrItems(intIndexLoc).Record & vbNewLine
        strInfo &= "Seed: " & arrItems(intIndexLoc).Seed & vbNewLine
        strInfo &= "Prefix: " & arrItems(intIndexLoc).PrefixName & vbNewLine
        strInfo &= "Suffix: " & arrItems(intIndexLoc).SuffixName & vbNewLine
        strInfo &= "Relic: " & arrItems(intIndexLoc).RelicName & vbNewLine
        strInfo &= "Grid Coord: " & arrItems(intIndexLoc).X & "," & arrItems(intIndexLoc).Y
        ' The caption drops the three-letter prefix from the control name, so "lstBag1" (7
        ' characters) keeps its right 4 and becomes "Bag1".
        MsgBox(strInfo, vbInformation + vbOKOnly, Strings.Right(sender.name, Len(sender.name) - 3))
    End Sub
    Private Sub mnuCharacterTitanCalcLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCharacterTitanCalcLink.Click
        Try
            Dim strLink As String = "http://www.titancalc.com/TitanCalc.asp?mastery="
            ' InputBox shows the link in an editable, selectable box so it can be copied; the
            ' value it returns is discarded.
            InputBox("Here is your generated TitanCalc link:", "TitanCalc Link", strLink)
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while generating TitanCalc link.", "(Generate TitanCalc Link Error)", Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Assigning the non-numeric text "Dkd" to an Integer throws an invalid cast, which exercises
    ''' ErrorEvent with this form passed as its last argument.
    ''' </summary>
    Public Sub RaiseTestError()
        Dim strText As String = "Dkd"
        Dim intValue As Integer
        Try
            intValue = strText
        Catch ex As Exception
            ErrorEvent(ex, "intBoo=strTest", "Test Error", Me)
        End Try
    End Sub
    Private Sub cmdErrorTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdErrorTest.Click
        Try
            Call RaiseTestError()
        Catch ex As Exception
            ErrorEvent(ex, "Calling test.", "Click Error", Me)
        End Try
    End Sub
    ''' <summary>
    ''' Encrypts test.txt from the working directory into test2.txt with RC2 and the key and IV that
    ''' RC2.Create generates for this object.
    ''' </summary>
    Private Sub cmdEncryptTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEncryptTest.Click
        Dim objRC2Encrypt As System.Security.Cryptography.RC2 = System.Security.Cryptography.RC2.Create()
        Dim fstmInput As System.IO.FileStream = Nothing
        Dim fstmOutput As System.IO.FileStream = Nothing
        Dim srrInput As System.IO.StreamReader = Nothing
        Dim swWriter As System.IO.StreamWriter = Nothing

        ' Create a new CryptoStream to use for encryption.
        Dim csStream As System.Security.Cryptography.CryptoStream = Nothing

        Dim strInputFilename As String, strOutputFilename As String
        strInputFilename = "test.txt" : strOutputFilename = "test2.txt"

        Dim strText As String
        fstmOutput = New System.IO.FileStream(strOutputFilename, System.IO.FileMode.Create, System.IO.FileAccess.Write)
        csStream = New System.Security.Cryptography.CryptoStream(fstmOutput, objRC2Encrypt.CreateEncryptor(), System.Security.Cryptography.CryptoStreamMode.Write)

        'Create a new StreamWriter that is opened for writing.
        swWriter = New System.IO.StreamWriter(csStream)
        srrInput = New System.IO.StreamReader(strInputFilename)
        strText = srrInput.ReadToEnd()
        swWriter.Write(strText)
        ' Closing the writer closes the CryptoStream, which writes the final padded block and then
        ' closes fstmOutput, so this close must run before test2.txt is complete.
        swWriter.Close()
        srrInput.Close()
    End Sub
    ''' <summary>
    ''' Makes the mailer behave like a modal dialog: the main form is disabled, and messages are
    ''' pumped until the mailer hides, so both forms keep repainting.
    ''' </summary>
    Private Sub mnuMailerTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMailerTool.Click
        Me.Enabled = False
        frmMailer.Show(Me)
        While frmMailer.Visible
            System.Windows.Forms.Application.DoEvents()
        End While
        ' Re-enabling only after the loop ends keeps the main form locked for as long as the
        ' mailer is visible.
        Me.Enabled = True
        Me.Focus()
    End Sub
    Private Sub cmdEncodingTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEncodingTest.Click
        ' Shows the code page number and then the name of the system's default ANSI encoding, in
        ' two separate boxes.
        MsgBox(System.Text.Encoding.Default.CodePage)
        MsgBox(System.Text.Encoding.Default.EncodingName)
    End Sub
    Private Sub cmdMailerTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMailerTool.Click
        ' Routes the button through the menu item so both paths share one handler.
        mnuMailerTool.PerformClick()
    End Sub
    Private Sub cmdHexTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHexTest.Click
        Dim strHex As String = "00E01400FC100000B04A1A0070617463682E646C6C00000070617463680016B0310000000000A8591A000000000000000000BE5C1A0030EE1400C45A1A0000000000000000000E5D1A004CEF140048591A000000000000000000785E1A00D0ED1400884B1A000000000000000000881A1B0010E01400E45A1A000000000000000000F2351B006CEF1400F8591A0000000000000000001E361B0080EE1400005A1A000000000000000000F8371B0088EE1400784B1A000000000000000000F6391B0000E01400DC5A1A000000000000000000203A1B0064EF14001EB0310000000000000000000CB031001EB03100000000000000000000000000000000000000"
        Dim strBytes As String = "{"
        ' Reads the text two hex digits at a time and appends each byte as a decimal preceded by a
        ' comma; "00E0" yields "{,0,224}".
        For i As Integer = 1 To Len(strHex) Step 2
            strBytes &= "," & CByte("&H" & Mid(strHex, i, 2))
        Next
        strBytes &= "}"
        Debug.Print(strBytes)
    End Sub
    Private Sub cmdRunAsTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRunAsTest.Click
        Try
            Dim psi As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo()

            psi.UseShellExecute = True

            psi.FileName = ""
            psi.WorkingDirectory = ""
            ' With UseShellExecute on, the "runas" verb asks the shell to start the process
            ' elevated; any failure is shown as a critical message box.
            psi.Verb = "runas"

            System.Diagnostics.Process.Start(psi)

        Catch ex As System.Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub mnuLinksUpdatedCommunityPatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLinksUpdatedCommunityPatch.Click
        OpenWeb("http://www.titanquest.net/tq-forum/threads/43479-REL-Patchfix-for-Fanpatch-1-17")
    End Sub
    Private Sub btnResetDeaths_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnResetDeaths.Click
        ' Does nothing when the character's save file is not on disk.
        If Not Exists(TQChar.File) Then Exit Sub
        CheckIsRunning()
        Try
            Dim intNewNumberOfDeaths As Integer = 0
            ' Writes 0 at the death-count location in the save through SetValue, passing the
            ' "deathresetbak" tag as it stands.
            TQChar.SetValue(TQChar.locNumberOfDeaths, intNewNumberOfDeaths, "deathresetbak")
            ' Updates the in-memory count and the text box only after SetValue returns, so a
            ' thrown error leaves all three values unchanged.
            TQChar.NumberOfDeaths = 0
            Me.txtNumberOfDeaths.Text = 0
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while attempting to reset number of deaths.", "(Reset Deaths Error)", Nothing)
        End Try
    End Sub
    Private Sub cmdResetDamageDealt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdResetDamageDealt.Click
        If Not Exists(TQChar.File) Then Exit Sub
        CheckIsRunning()
        Try
            ' The greatest damage is a Single, so SetValue writes four bytes of a float.
            Dim sngNewGreatestDamage As Single = 0
            TQChar.SetValue(TQChar.locGreatestDamageDealt, sngNewGreatestDamage, "damageresetbak")
            TQChar.GreatestDamageDealt = 0
            Me.txtGreatestDamage.Text = 0
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while attempting to reset greatest damage dealt.", "(Reset Damage Dealt Error)", Nothing)
        End Try
    End Sub
End Class
