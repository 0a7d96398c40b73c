Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Public variables

    ''' <summary>
    ''' The rename writes a temp copy of the save with the new name spliced in, renames the
    ''' character folder, then puts the temp copy in place of player.chr. The folder must be named
    ''' "_" plus the current name, because every new path is built by trimming
    ''' "_&lt;name&gt;\player.chr" off TQChar.File. For example, "C:\Saves\_Alice\player.chr" with
    ''' new name "Bob" gives the folder "C:\Saves\_Bob".
    ''' </summary>
    Private Sub cmdChangeCharacterName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeCharacterName.Click

        If Not modOther.Exists(TQChar.File) Then Exit Sub

        modOther.CheckIsRunning()

        Dim strNewName As String = InputBox("Enter a new character name below, no longer than 14 characters containing only letters, numbers, spaces, and these symbols (-_+'), if you enter anything else you risk messing up your characters as I don't have code in to check this yet:" & vbNewLine & vbNewLine & _
                        "NOTE: This will delete the character's backup folder if it exists.  To cancel this, leave the box below blank.  There will also be a backup of the character created (player.bak) if it doesn't already exist.", "Character Name", TQChar.Name)

        ' InputBox returns an empty string on Cancel as well as on a blank entry, so the second
        ' test covers both. The limit of 14 is the only check on the name's content.
        If Len(strNewName) > 14 Then
            MsgBox("Character's name is too long, must be 14 characters or fewer!", MsgBoxStyle.Exclamation, "Name Error")
            Exit Sub
        ElseIf Len(strNewName) < 1 Then
            Exit Sub
        ElseIf strNewName = TQChar.Name Then
            Exit Sub
        ElseIf Not modOther.Exists(TQChar.File) Then
            Exit Sub
        End If

        Try

            ' The backup is taken before any byte is written, so the save still exists in its old
            ' form if a later step in this block fails.
            TQChar.BackupCharacter("namebak")

            ' The timer stays off for the whole rewrite and folder move. It is switched back on at
            ' the end of the method, even after an error.
            tmrFixMe.Enabled = False

            ' Hides the list-reload message for the rename; FixMe sets it back after that reload.
            blnHideRefreshMSG = True

            ' FreeFile returns the same number until a file is opened on it, so the second handle
            ' adds one to get a distinct number before either FileOpen runs.
            Dim intFile As Integer = FreeFile()
            Dim intTempFile As Integer = FreeFile() + 1
            Dim i As Long
            Dim bytTempByte As Byte
            Dim lngEndLocation As Long
            Dim intNameLoc As Integer = 1
            Dim lngFileLength As Long

            ' Binary mode positions are 1-based. A FilePut without a position writes at the
            ' current position, which is how the copy loops below append in order.
            FileOpen(intFile, TQChar.File, OpenMode.Binary)
            FileOpen(intTempFile, TQChar.GetTempFile(), OpenMode.Binary)

            ' Copies everything up to and including the byte at locCharName, so the four-byte name
            ' length ends exactly at locCharName and the name text starts one byte after it.
            For i = 1 To TQChar.locCharName
                FileGet(intFile, bytTempByte, i)
                FilePut(intTempFile, bytTempByte)
            Next

            ' Len returns an Integer, so four bytes are written over positions locCharName-3 to
            ' locCharName, replacing the old length with the new character count.
            FilePut(intTempFile, Len(strNewName), TQChar.locCharName - 3)

            ' Writes the name as two bytes per character, the character code then zero, so "Bob"
            ' becomes B,0,o,0,b,0 at locCharName+1 to +6. Asc yields an Integer, so each odd step
            ' writes four bytes and the following steps overwrite the extra ones. The final even
            ' step leaves the write position right after the name.
            For i = 1 To (Len(strNewName) * 2)
                If i Mod 2 = 0 Then _
                    FilePut(intTempFile, CByte(0), TQChar.locCharName + i) _
                Else FilePut(intTempFile, Asc(Mid(strNewName, intNameLoc, 1)), TQChar.locCharName + i) : intNameLoc += 1
            Next

            ' First byte after the old name in the source file; for an old name "Alice" this is
            ' locCharName+11. Everything from here on is copied unchanged behind the new name, so
            ' the file grows or shrinks by twice the difference in name length.
            lngEndLocation = TQChar.locCharName + (Len(TQChar.Name) * 2) + 1
            lngFileLength = LOF(intFile)

            ' Appends at the current temp-file position, directly after the new name, overwriting
            ' any stray bytes left by the name loop.
            For i = lngEndLocation To lngFileLength
                FileGet(intFile, bytTempByte, i)
                FilePut(intTempFile, bytTempByte)
            Next

            ' Both handles are closed before the folder is moved and the files are replaced.
            FileClose(intTempFile)
            FileClose(intFile)

            ' Renames the character folder. The first path is the folder holding player.chr, and
            ' the second is its parent followed by "_" and the new name. The next lines expect the
            ' rewritten copy inside the moved folder as player.tmp.
            FileIO.FileSystem.MoveDirectory(Strings.Left(TQChar.File, Len(TQChar.File) - Len("player.chr") - 1), Strings.Left(TQChar.File, Len(TQChar.File) - (Len(TQChar.Name) + 2) - Len("player.chr")) & "_" & strNewName)
            ' player.chr is deleted before the copy, so between these two lines only player.tmp
            ' holds the save.
            Kill(Strings.Left(TQChar.File, Len(TQChar.File) - (Len(TQChar.Name) + 2) - Len("player.chr")) & "_" & strNewName & "\player.chr")
            FileCopy(Strings.Left(TQChar.File, Len(TQChar.File) - (Len(TQChar.Name) + 2) - Len("player.chr")) & "_" & strNewName & "\player.tmp", Strings.Left(TQChar.File, Len(TQChar.File) - (Len(TQChar.Name) + 2) - Len("player.chr")) & "_" & strNewName & "\player.chr")
            Kill(Strings.Left(TQChar.File, Len(TQChar.File) - (Len(TQChar.Name) + 2) - Len("player.chr")) & "_" & strNewName & "\player.tmp")

            ' Only expansion characters get this follow-up call, which is passed the new folder
            ' path.
            If TQChar.IT Then TQChar.FixCaravanFiles(Strings.Left(TQChar.File, Len(TQChar.File) - (Len(TQChar.Name) + 2) - Len("player.chr")) & "_" & strNewName, False, "", True)
            ' Set last in the Try block, so the Tag holds the new player.chr path only when every
            ' step above succeeded. TQChar keeps its old Name and File in this method.
            tmrFixMe.Tag = Strings.Left(TQChar.File, Len(TQChar.File) - (Len(TQChar.Name) + 2) - Len("player.chr")) & "_" & strNewName & "\player.chr"

        Catch ex As Exception

            ' The error is reported and the method carries on to the message and the timer
            ' re-enable below.
            modOther.ErrorEvent(ex, "Error occurred while attempting to change character name.", "(Character Rename Error)", Nothing)

        End Try

        ' Shown for base-game characters even when the rename above failed.
        If Not TQChar.IT Then
            MsgBox("Last Step (for those without the expansion):" & vbNewLine & _
                   "1)Load up the game, stop when you get to the main menu (do NOT select any of the menus!)." & vbNewLine & _
                   "2)Press alt+tab to minimize the game, load the Defiler/Defiler.NET/Portable.NET and click 'Patch Game', close the program used." & vbNewLine & _
                   "3)Go back to the game and load any characters you have modified into the game to resave them.  This only needs to be repeated if you modify a particular character again.", _
                   MsgBoxStyle.Information, "Last Step!")
        End If

        ' Re-enabled unconditionally, pairing with the disable before the rewrite.
        tmrFixMe.Enabled = True

    End Sub

    ''' <summary>
    ''' Every stat button below follows this pattern. It prompts with the displayed value, validates
    ''' it, and writes it to the save through SetValue with a per-field backup tag, then updates
    ''' TQChar and the display.
    ''' </summary>
    Private Sub cmdChangeExperience_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeExperience.Click

        If Not modOther.Exists(TQChar.File) Then Exit Sub

        modOther.CheckIsRunning()

        Dim NewExp As String

        NewExp = InputBox("Please enter the amount of experience you wish to have below (if you want it close to a custom character level, use the 'Level Me Up' feature; the maximum is 2,147,483,647):" & vbNewLine & vbNewLine & _
                          "NOTE: If one does not exist already, a backup file will be created for you (player.bak).  This will delete the character's 'Backup' folder however!", "Experience", txtExperience.Text)

        ' Empty means Cancel or a blank box. Each later branch that shows a message falls through
        ' to the end of the method, so invalid input never touches the save.
        If NewExp = "" Then
            Exit Sub
        ElseIf Not IsNumeric(NewExp) Then
            MsgBox("Input must be a valid number!")
        ElseIf CDbl(NewExp) = CDbl(txtExperience.Text) Then
            Exit Sub
        ElseIf CDbl(NewExp) > 2147483647 Then
            MsgBox("Experience cannot be greater than 2,147,483,647!", MsgBoxStyle.OkOnly, "Maximum")
        ElseIf CDbl(NewExp) < 0 Then
            MsgBox("Experience cannot be less than 0!", MsgBoxStyle.OkOnly, "Minimum")
        Else

            Try

                ' The file is written first, so if SetValue throws, TQChar and the text box keep
                ' their old values.
                TQChar.SetValue(TQChar.locExperience, CInt(NewExp), "experiencebak")
                TQChar.Experience = CInt(NewExp)
                txtExperience.Text = Format(CInt(NewExp), "#,##0")

            Catch ex As Exception

                modOther.ErrorEvent(ex, "Error occurred while attempting to change experience.", "(Experience Error)", Nothing)

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Same flow and limits as experience, writing to locGold with the goldbak tag.
    ''' </summary>
    Private Sub cmdChangeGold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeGold.Click

        If Not modOther.Exists(TQChar.File) Then Exit Sub

        modOther.CheckIsRunning()

        Dim NewGold As String

        NewGold = InputBox("Please enter the amount of gold you wish to have below (no greater than 2,147,483,647):" & vbNewLine & vbNewLine & _
                           "NOTE: If one does not exist already, a backup file will be created for you (player.bak).  This will delete the character's 'Backup' folder however!", "Gold", txtGold.Text)

        If NewGold = "" Then
            Exit Sub
        ElseIf Not IsNumeric(NewGold) Then
            MsgBox("Input must be a valid number!")
        ElseIf CDbl(NewGold) = CDbl(txtGold.Text) Then
            Exit Sub
        ElseIf CDbl(NewGold) > 2147483647 Then
            MsgBox("Gold cannot be greater than 2,147,483,647!", MsgBoxStyle.OkOnly, "Maximum")
        ElseIf CDbl(NewGold) < 0 Then
            MsgBox("Gold cannot be less than 0!", MsgBoxStyle.OkOnly, "Minimum")
        Else

            Try

                TQChar.SetValue(TQChar.locGold, CInt(NewGold), "goldbak")
                TQChar.Gold = CInt(NewGold)
                txtGold.Text = Format(CInt(NewGold), "#,##0")

            Catch ex As Exception

                modOther.ErrorEvent(ex, "Error occurred while attempting to change gold.", "(Gold Error)", Nothing)

            End Try

        End If

    End Sub

    'check to see if the game's data is available, if so set the menu options to the proper checks
    Private Sub mnuMain_DropDownOpened(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMain.DropDownOpened
        ' Any failure in the checks below is skipped and the next statement runs, so a bad path
        ' can leave an item in its previous state.
        On Error Resume Next
        If Not modOther.Exists(strGameDir) Then mnuMainDisableTQIntroVideos.Enabled = False
        If Not modOther.Exists(strITGameDir) Then mnuMainDisableITIntroVideo.Enabled = False
        ' An item is enabled when its game folder holds either Videos or VideosDis, and it is
        ' checked when only VideosDis is found. Videos is tested first, so if both exist the item
        ' shows unchecked.
        If modOther.Exists(strGameDir & "\Videos") Then
            mnuMainDisableTQIntroVideos.Enabled = True
            mnuMainDisableTQIntroVideos.Checked = False
        Else
            If modOther.Exists(strGameDir & "\VideosDis") Then
                mnuMainDisableTQIntroVideos.Enabled = True
                mnuMainDisableTQIntroVideos.Checked = True
            Else
                mnuMainDisableTQIntroVideos.Enabled = False
            End If
        End If
        ' Same test for the expansion folder.
        If modOther.Exists(strITGameDir & "\Videos") Then
            mnuMainDisableITIntroVideo.Enabled = True
            mnuMainDisableITIntroVideo.Checked = False
        Else
            If modOther.Exists(strITGameDir & "\VideosDis") Then
                mnuMainDisableITIntroVideo.Enabled = True
                mnuMainDisableITIntroVideo.Checked = True
            Else
                mnuMainDisableITIntroVideo.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' The four stat handlers use Single values capped at 100,000,000.
    ''' </summary>
    Private Sub cmdChangeHealth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeHealth.Click

        If Not modOther.Exists(TQChar.File) Then Exit Sub

        modOther.CheckIsRunning()

        Dim NewHealth As String

        NewHealth = InputBox("Please enter the # of health points you wish to have below up to a maximum of 100,000,000:" & vbNewLine & vbNewLine & _
                             "NOTE: If one does not exist already, a backup file will be created for you (player.bak).  This will delete the character's 'Backup' folder however!", "Health Points", lblHealth.Text)

        If NewHealth = "" Then
            Exit Sub
        ElseIf Not IsNumeric(NewHealth) Then
            MsgBox("Input must be a valid number!")
        ElseIf CSng(NewHealth) = CSng(lblHealth.Text) Then
            Exit Sub
        ElseIf CSng(NewHealth) > 100000000 Then
            MsgBox("Health cannot be greater than 100,000,000!", MsgBoxStyle.OkOnly, "Maximum")
        ElseIf CSng(NewHealth) < 0 Then
            MsgBox("Health cannot be less than 0!", MsgBoxStyle.OkOnly, "Minimum")
        Else

            Try

                ' SetValue receives a Single here, while experience and gold pass an Integer.
                TQChar.SetValue(TQChar.locHealth, CSng(NewHealth), "healthbak")
                TQChar.Health = CSng(NewHealth)
                ' The label shows the value rounded to a whole number, while the save gets the
                ' full Single.
                lblHealth.Text = Format(CSng(NewHealth), "#,##0")

            Catch ex As Exception

                modOther.ErrorEvent(ex, "Error occurred while attempting to change health.", "(Health Error)", Nothing)

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Energy follows the health flow, with locEnergy and the energybak tag.
    ''' </summary>
    Private Sub cmdChangeEnergy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeEnergy.Click

        If Not modOther.Exists(TQChar.File) Then Exit Sub

        modOther.CheckIsRunning()

        Dim NewEnergy As String

        NewEnergy = InputBox("Please enter the # of energy points you wish to have below up to a maximum of 100,000,000:" & vbNewLine & vbNewLine & _
                             "NOTE: If one does not exist already, a backup file will be created for you (player.bak).  This will delete the character's 'Backup' folder however!", "Energy Points", lblEnergy.Text)

        If NewEnergy = "" Then
            Exit Sub
        ElseIf Not IsNumeric(NewEnergy) Then
            MsgBox("Input must be a valid number!")
        ElseIf CSng(NewEnergy) = CSng(lblEnergy.Text) Then
            Exit Sub
        ElseIf CSng(NewEnergy) > 100000000 Then
            MsgBox("Energy cannot be greater than 100,000,000!", MsgBoxStyle.OkOnly, "Maximum")
        ElseIf CSng(NewEnergy) < 0 Then
            MsgBox("Energy cannot be less than 0!", MsgBoxStyle.OkOnly, "Minimum")
        Else

            Try

                TQChar.SetValue(TQChar.locEnergy, CSng(NewEnergy), "energybak")
                TQChar.Energy = CSng(NewEnergy)
                lblEnergy.Text = Format(CSng(NewEnergy), "#,##0")

            Catch ex As Exception

                modOther.ErrorEvent(ex, "Error occurred while attempting to change energy.", "(Energy Error)", Nothing)

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Strength follows the health flow, with locStrength and the strengthbak tag.
    ''' </summary>
    Private Sub cmdChangeStrength_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeStrength.Click

        If Not modOther.Exists(TQChar.File) Then Exit Sub

        modOther.CheckIsRunning()

        Dim NewStrength As String

        NewStrength = InputBox("Please enter the # of strength points you wish to have below up to a maximum of 100,000,000:" & vbNewLine & vbNewLine & _
                               "NOTE: If one does not exist already, a backup file will be created for you (player.bak).  This will delete the character's 'Backup' folder however!", "Strength Points", lblStrength.Text)

        If NewStrength = "" Then
            Exit Sub
        ElseIf Not IsNumeric(NewStrength) Then
            MsgBox("Input must be a valid number!")
        ElseIf CSng(NewStrength) = lblStrength.Text Then
            Exit Sub
        ElseIf CSng(NewStrength) > 100000000 Then
            MsgBox("Strength cannot be greater than 100,000,000!", MsgBoxStyle.OkOnly, "Maximum")
        ElseIf CSng(NewStrength) < 0 Then
            MsgBox("Strength cannot be less than 0!", MsgBoxStyle.OkOnly, "Minimum")
        Else

            Try

                TQChar.SetValue(TQChar.locStrength, CSng(NewStrength), "strengthbak")
                TQChar.Strength = CSng(NewStrength)
                lblStrength.Text = Format(CSng(NewStrength), "#,##0")

            Catch ex As Exception

                modOther.ErrorEvent(ex, "Error occurred while attempting to change strength.", "(Strength Error)", Nothing)

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Intelligence follows the strength flow, with locIntelligence and the intelligencebak tag.
    ''' </summary>
    Private Sub cmdChangeIntelligence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeIntelligence.Click

        If Not modOther.Exists(TQChar.File) Then Exit Sub

        modOther.CheckIsRunning()

        Dim NewIntelligence As String

        NewIntelligence = InputBox("Please enter the # of intelligence points you wish to have below up to a maximum of 100,000,000:" & vbNewLine & vbNewLine & _
                                   "NOTE: If one does not exist already, a backup file will be created for you (player.bak).  This will delete the character's 'Backup' folder however!", "Intelligence Points", lblIntelligence.Text)

        If NewIntelligence = "" Then
            Exit Sub
        ElseIf Not IsNumeric(NewIntelligence) Then
            MsgBox("Input must be a valid number!")
        ElseIf CSng(NewIntelligence) = lblIntelligence.Text Then
            Exit Sub
        ElseIf CSng(NewIntelligence) > 100000000 Then
            MsgBox("Intelligence cannot be greater than 100,000,000!", MsgBoxStyle.OkOnly, "Maximum")
        ElseIf CSng(NewIntelligence) < 0 Then
            MsgBox("Intelligence cannot be less than 0!", MsgBoxStyle.OkOnly, "Minimum")
        Else

            Try

                TQChar.SetValue(TQChar.locIntelligence, CSng(NewIntelligence), "intelligencebak")
                TQChar.Intelligence = CSng(NewIntelligence)
                lblIntelligence.Text = Format(CSng(NewIntelligence), "#,##0")

            Catch ex As Exception

                modOther.ErrorEvent(ex, "Error occurred while attempting to change intelligence.", "(Intelligence Error)", Nothing)

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Dexterity follows the strength flow, with locDexterity and the dexteritybak tag.
    ''' </summary>
    Private Sub cmdChangeDexterity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChangeDexterity.Click

        If Not modOther.Exists(TQChar.File) Then Exit Sub

        modOther.CheckIsRunning()

        Dim NewDex As String

        NewDex = InputBox("Please enter the # of dexterity points you wish to have below up to a maximum of 100,000,000:" & vbNewLine & vbNewLine & _
                          "NOTE: If one does not exist already, a backup file will be created for you (player.bak).  This will delete the character's 'Backup' folder however!", "Dexterity Points", lblDexterity.Text)

        If NewDex = "" Then
            Exit Sub
        ElseIf Not IsNumeric(NewDex) Then
            MsgBox("Input must be a valid number!")
        ElseIf CSng(NewDex) = lblDexterity.Text Then
            Exit Sub
        ElseIf CSng(NewDex) > 100000000 Then
            MsgBox("Dexterity cannot be greater than 100,000,000!", MsgBoxStyle.OkOnly, "Maximum")
        ElseIf CSng(NewDex) < 0 Then
            MsgBox("Dexterity cannot be less than 0!", MsgBoxStyle.OkOnly, "Minimum")
        Else

            Try

                TQChar.SetValue(TQChar.locDexterity, CSng(NewDex), "dexteritybak")
                TQChar.Dexterity = CSng(NewDex)
                lblDexterity.Text = Format(CSng(NewDex), "#,##0")

            Catch ex As Exception

                modOther.ErrorEvent(ex, "Error occurred while attempting to change dexterity.", "(Dexterity Error)", Nothing)

            End Try

        End If

    End Sub

End Class
