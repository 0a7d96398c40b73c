Module modModsIT

    ''' <summary>
    ''' CheckITMods first makes backups. It then opens game.dll, engine.dll and Tqit.exe from
    ''' frmMain.strITGameDir one after another, seeks to fixed offsets, and sets the matching
    ''' frmMods check boxes. Every box follows the same three-state rule. The value taken as
    ''' installed gives Checked, Enabled and blue text. The value taken as absent gives unchecked,
    ''' enabled and black. Any other bytes leave the box unchecked and disabled. Offsets are set
    ''' only when frmMain.TQChar.ITVersion is "1.10". Any other version leaves the offset at 0, so
    ''' the read is skipped and the box is disabled.
    ''' </summary>
    Public Sub CheckITMods()

        Dim b As Byte
        ' fs and br are reused for all three files. Each section opens a new stream over one file
        ' and closes it before the next section opens its own, so at most one of the three files
        ' is held by this reader at a time.
        Dim fs As System.IO.FileStream = Nothing
        Dim br As System.IO.BinaryReader = Nothing
        ' shtMultiplier takes the single 16-bit read (the monster unique multiplier), b every
        ' single-byte read, intTmp every 32-bit read, and sngFreezeTime the float that follows the
        ' freeze-time marker byte.
        Dim shtMultiplier As Short
        Dim intTmp As Integer
        ' intFpointer holds the legacy file number from FreeFile. It is used only for the FilePut
        ' writes into game.dll when the outdated mod is found.
        Dim intFpointer As Integer
        ' lngOffset is reset to 0 before every mod. A version without a known offset then skips
        ' the read instead of reusing the offset left by the previous mod.
        Dim lngOffset As Integer
        ' lngPointer names a second location that is read together with lngOffset: the shared
        ' divisor byte of the two chest mods and the float of the freeze-time mod. A value of 0
        ' means the version has no such location.
        Dim lngPointer As Integer
        Dim sngFreezeTime As Single

        ' Outer handler for the whole scan. An exception that escapes the per-file blocks stops
        ' every remaining check and is reported once at the end. One example is the end-of-stream
        ' error BinaryReader raises when a file is shorter than an offset plus its read width.
        ' Boxes not yet reached keep whatever state they had.
        Try

            ' Backup failures are caught on their own. A copy that fails is reported, but the mod
            ' checks below still run.
            Try

                ' A .bak is made only when none exists and the source file is present. The first
                ' run copies the file as it is at that moment, and later runs never overwrite that
                ' copy, even after mods have changed game.dll.
                If Exists(frmMain.strITGameDir & "\Game.bak") = False And Exists(frmMain.strITGameDir & "\Game.dll") = True Then
                    ' CleanStr is applied to both paths passed to FileCopy, while the existence
                    ' tests use the raw concatenated strings.
                    FileCopy(CleanStr(frmMain.strITGameDir & "\Game.dll"), CleanStr(frmMain.strITGameDir & "\Game.bak"))
                    ' MsgBox is modal, so the scan waits here until the user dismisses the notice.
                    ' The notice appears only on the run that creates the backup.
                    MsgBox("A backup file of your IT game.dll has been created for your convenience, if you encounter any problems, simply restore this file (game.bak).", MsgBoxStyle.OkOnly, "File Backup")
                End If

                ' Same rule for engine.dll, with its own message so the user knows which backup
                ' was created.
                If Exists(frmMain.strITGameDir & "\Engine.bak") = False And Exists(frmMain.strITGameDir & "\Engine.dll") = True Then
                    FileCopy(CleanStr(frmMain.strITGameDir & "\Engine.dll"), CleanStr(frmMain.strITGameDir & "\Engine.bak"))
                    MsgBox("A backup file of your IT engine.dll has been created for your convenience, if you encounter any problems, simply restore this file (engine.bak).", MsgBoxStyle.OkOnly, "File Backup")
                End If

                ' Same rule for the executable. The backup name replaces the .exe extension with
                ' .bak, matching the two library backups.
                If Exists(frmMain.strITGameDir & "\Tqit.bak") = False And Exists(frmMain.strITGameDir & "\Tqit.exe") = True Then
                    FileCopy(CleanStr(frmMain.strITGameDir & "\Tqit.exe"), CleanStr(frmMain.strITGameDir & "\Tqit.bak"))
                    MsgBox("A backup file of your Tqit.exe has been created for your convenience, if you encounter any problems, simply restore this file (Tqit.bak).", MsgBoxStyle.OkOnly, "File Backup")
                End If

            Catch ex As Exception

                ErrorEvent(ex, "Error occurred while attempting to backup game files.", "(CheckITMods() Error)", Nothing)

            End Try

            ' *****************************************************************************************************

            ' CHECK MODS IN GAME.DLL
            If Exists(frmMain.strITGameDir & "\Game.dll") = True And frmMain.TQChar.ITVersion <> "N/A" Then

                ' The game.dll section runs only when the file exists and a version was detected,
                ' meaning ITVersion is not "N/A".
                Try

                    ' The file is opened read-only with FileShare.ReadWrite. Other handles can
                    ' therefore still open it for writing while it is being scanned, including the
                    ' legacy FileOpen below.
                    fs = New System.IO.FileStream(frmMain.strITGameDir & "\Game.dll", IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                    br = New System.IO.BinaryReader(fs)

                Catch ex As Exception

                    ErrorEvent(ex, "Failed to open IT game.dll file to determine mods' status.  Please make sure the file exists and is not in use." & vbCrLf & vbCrLf & "File: " & frmMain.strITGameDir & "\Game.dll", "(CheckITMods() Error)", Nothing)
                    ' A failed open skips every game.dll check and jumps straight to the
                    ' CloseGameDll label.
                    GoTo CloseGameDll

                End Try

                ' STOP GOBLIN HOOLIGAN PATROLS
                If frmMain.TQChar.ITVersion = "1.10" Then

                    ' The outdated-mod check runs before any status read. Its removal is therefore
                    ' written even if a later read fails and the outer handler takes over.
                    ' Position 514687 is zero-based.
                    fs.Position = 514687
                    b = br.ReadByte

                    ' Only the byte value 235 at this position triggers removal. Any other value
                    ' leaves game.dll untouched.
                    If b = 235 Then
                        ' FreeFile returns a legacy file number not currently in use, so this
                        ' handle cannot clash with another FileOpen in the program.
                        intFpointer = FreeFile()
                        ' In OpenMode.Binary, FilePut addresses bytes by 1-based position.
                        ' Position 514688 in the writes below is therefore zero-based byte 514687,
                        ' the one just read and matched, and 514689 is the byte after it.
                        FileOpen(intFpointer, frmMain.strITGameDir & "\Game.dll", OpenMode.Binary, OpenAccess.Default, OpenShare.Shared)

                        ' The notice is shown before the writes, while the legacy handle is
                        ' already open.
                        MsgBox("An outdated version of the 'Ignore Item Requirements' mod was found, removing!", MsgBoxStyle.Exclamation, "Outdated Mod!")

                        ' RESTORE GOBLIN HOOLIGAN PATROLS OPCODES
                        FilePut(intFpointer, CByte(116), 514688)
                        FilePut(intFpointer, CByte(4), 514689)

                        ' Closing the handle completes the writes before the status checks
                        ' continue.
                        FileClose(intFpointer)
                    End If

                End If

                ' ITSS IGNORE ITEM REQUIREMENTS
                lngOffset = 0

                ' Only version 1.10 has an offset. CInt parses the "&H" prefix as hexadecimal, so
                ' "&HA49E9" becomes 674281.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&HA49E9")
                    frmMods.chkITSSIgnoreItemRequirements.Enabled = True
                Else
                    frmMods.chkITSSIgnoreItemRequirements.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    ' ReadInt32 takes four bytes in little-endian order, here 674281 to 674284,
                    ' and returns a signed value. That is why several signatures in this method
                    ' are negative.
                    intTmp = br.ReadInt32
                    ' 98078864 counts as installed and 98043517 as absent. Each block sets
                    ' fs.Position itself, so no block depends on where the previous read left the
                    ' stream.
                    If intTmp = 98078864 Then
                        frmMods.chkITSSIgnoreItemRequirements.Checked = True
                        frmMods.chkITSSIgnoreItemRequirements.Enabled = True
                        ' Blue marks installed mods. Every other branch sets black explicitly, so
                        ' a colour left from an earlier scan is always replaced.
                        frmMods.chkITSSIgnoreItemRequirements.ForeColor = Color.Blue
                    ElseIf intTmp = 98043517 Then
                        frmMods.chkITSSIgnoreItemRequirements.Checked = False
                        frmMods.chkITSSIgnoreItemRequirements.Enabled = True
                        frmMods.chkITSSIgnoreItemRequirements.ForeColor = Color.Black
                    Else
                        ' Unrecognised bytes disable the box. A disabled check box cannot be
                        ' clicked, so this mod cannot be toggled from the form until the file
                        ' holds one of the two known values.
                        frmMods.chkITSSIgnoreItemRequirements.Checked = False
                        frmMods.chkITSSIgnoreItemRequirements.Enabled = False
                        frmMods.chkITSSIgnoreItemRequirements.ForeColor = Color.Black
                    End If
                End If

                ' ITSS REMOVE DEATH PENALTY
                lngOffset = 0

                ' "&H8E81C" is 583708. The installed and absent values here are both negative
                ' because the last of the four bytes read, the most significant one under
                ' little-endian order, has its high bit set.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H8E81C")
                    frmMods.chkITSSRemoveDeathPenalty.Enabled = True
                Else
                    frmMods.chkITSSRemoveDeathPenalty.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = -393178992 Then
                        frmMods.chkITSSRemoveDeathPenalty.Checked = True
                        frmMods.chkITSSRemoveDeathPenalty.Enabled = True
                        frmMods.chkITSSRemoveDeathPenalty.ForeColor = Color.Blue
                    ElseIf intTmp = -400286503 Then
                        frmMods.chkITSSRemoveDeathPenalty.Checked = False
                        frmMods.chkITSSRemoveDeathPenalty.Enabled = True
                        frmMods.chkITSSRemoveDeathPenalty.ForeColor = Color.Black
                    Else
                        frmMods.chkITSSRemoveDeathPenalty.Checked = False
                        frmMods.chkITSSRemoveDeathPenalty.Enabled = False
                        frmMods.chkITSSRemoveDeathPenalty.ForeColor = Color.Black
                    End If
                End If

                ' ITSS REMOVE SKILL COOLDOWN
                lngOffset = 0

                ' The skill cooldown read is at 1019907. Its installed value, -1869574000, is the
                ' same one used by Money Never Goes Down and by both Unlimited Health and
                ' Unlimited Energy. Only the offset tells these four mods apart, while each has
                ' its own absent value.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&HF9003")
                    frmMods.chkITSSRemoveSkillCooldown.Enabled = True
                Else
                    frmMods.chkITSSRemoveSkillCooldown.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = -1869574000 Then
                        frmMods.chkITSSRemoveSkillCooldown.Checked = True
                        frmMods.chkITSSRemoveSkillCooldown.Enabled = True
                        frmMods.chkITSSRemoveSkillCooldown.ForeColor = Color.Blue
                    ElseIf intTmp = -999448 Then
                        frmMods.chkITSSRemoveSkillCooldown.Checked = False
                        frmMods.chkITSSRemoveSkillCooldown.Enabled = True
                        frmMods.chkITSSRemoveSkillCooldown.ForeColor = Color.Black
                    Else
                        frmMods.chkITSSRemoveSkillCooldown.Checked = False
                        frmMods.chkITSSRemoveSkillCooldown.Enabled = False
                        frmMods.chkITSSRemoveSkillCooldown.ForeColor = Color.Black
                    End If
                End If

                ' ITSS DISABLE ZEUS SPEECH
                lngOffset = 0

                ' The Zeus speech read is at 508918. The installed value 227221483 and the absent
                ' value 227221364 differ by only 119.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H7C3F6")
                    frmMods.chkITSSDisableZeusSpeech.Enabled = True
                Else
                    frmMods.chkITSSDisableZeusSpeech.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = 227221483 Then
                        frmMods.chkITSSDisableZeusSpeech.Checked = True
                        frmMods.chkITSSDisableZeusSpeech.Enabled = True
                        frmMods.chkITSSDisableZeusSpeech.ForeColor = Color.Blue
                    ElseIf intTmp = 227221364 Then
                        frmMods.chkITSSDisableZeusSpeech.Checked = False
                        frmMods.chkITSSDisableZeusSpeech.Enabled = True
                        frmMods.chkITSSDisableZeusSpeech.ForeColor = Color.Black
                    Else
                        frmMods.chkITSSDisableZeusSpeech.Checked = False
                        frmMods.chkITSSDisableZeusSpeech.Enabled = False
                        frmMods.chkITSSDisableZeusSpeech.ForeColor = Color.Black
                    End If
                End If

                ' ITSS MONEY NEVER GOES DOWN
                lngOffset = 0

                ' Money Never Goes Down reads 49564 ("&HC19C"). Like the skill cooldown block, it
                ' takes -1869574000 as installed, but its absent value is 69485611.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&HC19C")
                    frmMods.chkITSSMoneyNeverGoesDown.Enabled = True
                Else
                    frmMods.chkITSSMoneyNeverGoesDown.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = -1869574000 Then
                        frmMods.chkITSSMoneyNeverGoesDown.Checked = True
                        frmMods.chkITSSMoneyNeverGoesDown.Enabled = True
                        frmMods.chkITSSMoneyNeverGoesDown.ForeColor = Color.Blue
                    ElseIf intTmp = 69485611 Then
                        frmMods.chkITSSMoneyNeverGoesDown.Checked = False
                        frmMods.chkITSSMoneyNeverGoesDown.Enabled = True
                        frmMods.chkITSSMoneyNeverGoesDown.ForeColor = Color.Black
                    Else
                        frmMods.chkITSSMoneyNeverGoesDown.Checked = False
                        frmMods.chkITSSMoneyNeverGoesDown.Enabled = False
                        frmMods.chkITSSMoneyNeverGoesDown.ForeColor = Color.Black
                    End If
                End If

                ' ITSS UNLIMITED HEALTH PLAYER MONSTERS
                lngOffset = 0

                ' Unlimited Health reads 108950 and Unlimited Energy, below, reads 108910, 40
                ' bytes earlier. Both share the installed value, but their absent values (69493976
                ' and 69485785) differ, so each block recognises only its own location.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H1A996")
                    frmMods.chkITSSUnlimitedHealthPlayerMonsters.Enabled = True
                Else
                    frmMods.chkITSSUnlimitedHealthPlayerMonsters.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = -1869574000 Then
                        frmMods.chkITSSUnlimitedHealthPlayerMonsters.Checked = True
                        frmMods.chkITSSUnlimitedHealthPlayerMonsters.Enabled = True
                        frmMods.chkITSSUnlimitedHealthPlayerMonsters.ForeColor = Color.Blue
                    ElseIf intTmp = 69493976 Then
                        frmMods.chkITSSUnlimitedHealthPlayerMonsters.Checked = False
                        frmMods.chkITSSUnlimitedHealthPlayerMonsters.Enabled = True
                        frmMods.chkITSSUnlimitedHealthPlayerMonsters.ForeColor = Color.Black
                    Else
                        frmMods.chkITSSUnlimitedHealthPlayerMonsters.Checked = False
                        frmMods.chkITSSUnlimitedHealthPlayerMonsters.Enabled = False
                        frmMods.chkITSSUnlimitedHealthPlayerMonsters.ForeColor = Color.Black
                    End If
                End If

                ' ITSS UNLIMITED ENERGY PLAYER MONSTERS
                lngOffset = 0

                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H1A96E")
                    frmMods.chkITSSUnlimitedEnergyPlayerMonsters.Enabled = True
                Else
                    frmMods.chkITSSUnlimitedEnergyPlayerMonsters.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = -1869574000 Then
                        frmMods.chkITSSUnlimitedEnergyPlayerMonsters.Checked = True
                        frmMods.chkITSSUnlimitedEnergyPlayerMonsters.Enabled = True
                        frmMods.chkITSSUnlimitedEnergyPlayerMonsters.ForeColor = Color.Blue
                    ElseIf intTmp = 69485785 Then
                        frmMods.chkITSSUnlimitedEnergyPlayerMonsters.Checked = False
                        frmMods.chkITSSUnlimitedEnergyPlayerMonsters.Enabled = True
                        frmMods.chkITSSUnlimitedEnergyPlayerMonsters.ForeColor = Color.Black
                    Else
                        frmMods.chkITSSUnlimitedEnergyPlayerMonsters.Checked = False
                        frmMods.chkITSSUnlimitedEnergyPlayerMonsters.Enabled = False
                        frmMods.chkITSSUnlimitedEnergyPlayerMonsters.ForeColor = Color.Black
                    End If
                End If

                'DISPLAY ANGER IN STATS
                lngOffset = 0

                ' Display Anger reads 285249. Its two signatures, -1903325040 and -1903359116,
                ' differ by 34076.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H45A41")
                    frmMods.chkITSSDisplayAnger.Enabled = True
                Else
                    frmMods.chkITSSDisplayAnger.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = -1903325040 Then
                        frmMods.chkITSSDisplayAnger.Checked = True
                        frmMods.chkITSSDisplayAnger.Enabled = True
                        frmMods.chkITSSDisplayAnger.ForeColor = Color.Blue
                    ElseIf intTmp = -1903359116 Then
                        frmMods.chkITSSDisplayAnger.Checked = False
                        frmMods.chkITSSDisplayAnger.Enabled = True
                        frmMods.chkITSSDisplayAnger.ForeColor = Color.Black
                    Else
                        frmMods.chkITSSDisplayAnger.Checked = False
                        frmMods.chkITSSDisplayAnger.Enabled = False
                        frmMods.chkITSSDisplayAnger.ForeColor = Color.Black
                    End If
                End If

                ' LESSER FLYING BODIES
                lngOffset = 0

                ' Lesser Flying Bodies and the Flying Bodies block further down read the same four
                ' bytes at 232516 ("&H38C44"). 270014984 means this variant is installed,
                ' 270194208 means the other one is, and 269938848 means neither. The ElseIf treats
                ' the other variant's value as absent, so this box stays enabled and can still be
                ' switched.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H38C44")
                    frmMods.chkITSSLesserFlyingBodies.Enabled = True
                Else
                    frmMods.chkITSSLesserFlyingBodies.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = 270014984 Then
                        frmMods.chkITSSLesserFlyingBodies.Checked = True
                        frmMods.chkITSSLesserFlyingBodies.Enabled = True
                        frmMods.chkITSSLesserFlyingBodies.ForeColor = Color.Blue
                    ElseIf intTmp = 269938848 Or intTmp = 270194208 Then
                        frmMods.chkITSSLesserFlyingBodies.Checked = False
                        frmMods.chkITSSLesserFlyingBodies.Enabled = True
                        frmMods.chkITSSLesserFlyingBodies.ForeColor = Color.Black
                    Else
                        frmMods.chkITSSLesserFlyingBodies.Checked = False
                        frmMods.chkITSSLesserFlyingBodies.Enabled = False
                        frmMods.chkITSSLesserFlyingBodies.ForeColor = Color.Black
                    End If
                End If

                ' ITSS ALL BAGS
                lngOffset = 0

                ' All Bags reads 887544. The installed value is negative and the absent value
                ' positive, so the two differ in the most significant byte as well.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&HD8AF8")
                    frmMods.chkITSSAllBags.Enabled = True
                Else
                    frmMods.chkITSSAllBags.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = -1878802301 Then
                        frmMods.chkITSSAllBags.Checked = True
                        frmMods.chkITSSAllBags.Enabled = True
                        frmMods.chkITSSAllBags.ForeColor = Color.Blue
                    ElseIf intTmp = 276742277 Then
                        frmMods.chkITSSAllBags.Checked = False
                        frmMods.chkITSSAllBags.Enabled = True
                        frmMods.chkITSSAllBags.ForeColor = Color.Black
                    Else
                        frmMods.chkITSSAllBags.Checked = False
                        frmMods.chkITSSAllBags.Enabled = False
                        frmMods.chkITSSAllBags.ForeColor = Color.Black
                    End If
                End If

                ' REMOVE COST OF RECLAIMING
                lngOffset = 0

                ' Remove Reclaim Cost reads 1135027 ("&H1151B3").
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H1151B3")
                    frmMods.chkITSSRemoveReclaimCost.Enabled = True
                Else
                    frmMods.chkITSSRemoveReclaimCost.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    ' This block reads a single byte instead of an Int32. 235 counts as installed
                    ' and 126 as absent.
                    b = br.ReadByte

                    If b = 235 Then
                        frmMods.chkITSSRemoveReclaimCost.Checked = True
                        frmMods.chkITSSRemoveReclaimCost.Enabled = True
                        frmMods.chkITSSRemoveReclaimCost.ForeColor = Color.Blue
                    ElseIf b = 126 Then
                        frmMods.chkITSSRemoveReclaimCost.Checked = False
                        frmMods.chkITSSRemoveReclaimCost.Enabled = True
                        frmMods.chkITSSRemoveReclaimCost.ForeColor = Color.Black
                    Else
                        frmMods.chkITSSRemoveReclaimCost.Checked = False
                        frmMods.chkITSSRemoveReclaimCost.Enabled = False
                        frmMods.chkITSSRemoveReclaimCost.ForeColor = Color.Black
                    End If
                End If

                ' POTION STACKING
                lngOffset = 0

                ' Potion stacking reads 842890. Its installed value -2037840149 is 117 above the
                ' absent value -2037840266.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&HCDC8A")
                    frmMods.chkITBmanPotionStacking.Enabled = True
                Else
                    frmMods.chkITBmanPotionStacking.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = -2037840149 Then
                        frmMods.chkITBmanPotionStacking.Checked = True
                        frmMods.chkITBmanPotionStacking.Enabled = True
                        frmMods.chkITBmanPotionStacking.ForeColor = Color.Blue
                    ElseIf intTmp = -2037840266 Then
                        frmMods.chkITBmanPotionStacking.Checked = False
                        frmMods.chkITBmanPotionStacking.Enabled = True
                        frmMods.chkITBmanPotionStacking.ForeColor = Color.Black
                    Else
                        frmMods.chkITBmanPotionStacking.Checked = False
                        frmMods.chkITBmanPotionStacking.Enabled = False
                        frmMods.chkITBmanPotionStacking.ForeColor = Color.Black
                    End If
                End If

                ' FLYING BODIES
                lngOffset = 0

                ' This uses the same shared location as Lesser Flying Bodies with the roles
                ' swapped. 270194208 checks this box, while 269938848 and 270014984 leave it
                ' enabled but unchecked. The location holds one value at a time, so at most one of
                ' the two boxes can ever be checked.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H38C44")
                    frmMods.chkITBmanFlyingBodies.Enabled = True
                Else
                    frmMods.chkITBmanFlyingBodies.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = 270194208 Then
                        frmMods.chkITBmanFlyingBodies.Checked = True
                        frmMods.chkITBmanFlyingBodies.Enabled = True
                        frmMods.chkITBmanFlyingBodies.ForeColor = Color.Blue
                    ElseIf intTmp = 269938848 Or intTmp = 270014984 Then
                        frmMods.chkITBmanFlyingBodies.Checked = False
                        frmMods.chkITBmanFlyingBodies.Enabled = True
                        frmMods.chkITBmanFlyingBodies.ForeColor = Color.Black
                    Else
                        frmMods.chkITBmanFlyingBodies.Checked = False
                        frmMods.chkITBmanFlyingBodies.Enabled = False
                        frmMods.chkITBmanFlyingBodies.ForeColor = Color.Black
                    End If
                End If

                ' SHOW DAMAGE
                lngOffset = 0

                ' Show Damage reads 233131, 615 bytes after the shared flying-bodies location and
                ' 299 bytes before Show Pet Damage.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H38EAB")
                    frmMods.chkITBmanShowDamage.Enabled = True
                Else
                    frmMods.chkITBmanShowDamage.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = 3638543 Then
                        frmMods.chkITBmanShowDamage.Checked = True
                        frmMods.chkITBmanShowDamage.Enabled = True
                        frmMods.chkITBmanShowDamage.ForeColor = Color.Blue
                    ElseIf intTmp = 28083471 Then
                        frmMods.chkITBmanShowDamage.Checked = False
                        frmMods.chkITBmanShowDamage.Enabled = True
                        frmMods.chkITBmanShowDamage.ForeColor = Color.Black
                    Else
                        frmMods.chkITBmanShowDamage.Checked = False
                        frmMods.chkITBmanShowDamage.Enabled = False
                        frmMods.chkITBmanShowDamage.ForeColor = Color.Black
                    End If
                End If

                ' ROCKIN CRITICALS
                lngOffset = 0

                ' Rockin Criticals reads 324633. The monster unique multiplier reads 102 bytes
                ' further on, at 324735.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H4F419")
                    frmMods.chkITBmanRockinCriticals.Enabled = True
                Else
                    frmMods.chkITBmanRockinCriticals.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = -598686775 Then
                        frmMods.chkITBmanRockinCriticals.Checked = True
                        frmMods.chkITBmanRockinCriticals.Enabled = True
                        frmMods.chkITBmanRockinCriticals.ForeColor = Color.Blue
                    ElseIf intTmp = -2081649835 Then
                        frmMods.chkITBmanRockinCriticals.Checked = False
                        frmMods.chkITBmanRockinCriticals.Enabled = True
                        frmMods.chkITBmanRockinCriticals.ForeColor = Color.Black
                    Else
                        frmMods.chkITBmanRockinCriticals.Checked = False
                        frmMods.chkITBmanRockinCriticals.Enabled = False
                        frmMods.chkITBmanRockinCriticals.ForeColor = Color.Black
                    End If
                End If

                ' RELICS IN UNIQUES
                lngOffset = 0

                ' Relics in Uniques reads 698947, Relics in All 698142 and Relics Are Relative
                ' 697646. All three lie within 1301 bytes of each other, and each has its own pair
                ' of signatures.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&HAAA43")
                    frmMods.chkITBmanRelicsInUniques.Enabled = True
                Else
                    frmMods.chkITBmanRelicsInUniques.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = -125595504 Then
                        frmMods.chkITBmanRelicsInUniques.Checked = True
                        frmMods.chkITBmanRelicsInUniques.Enabled = True
                        frmMods.chkITBmanRelicsInUniques.ForeColor = Color.Blue
                    ElseIf intTmp = -125627788 Then
                        frmMods.chkITBmanRelicsInUniques.Checked = False
                        frmMods.chkITBmanRelicsInUniques.Enabled = True
                        frmMods.chkITBmanRelicsInUniques.ForeColor = Color.Black
                    Else
                        frmMods.chkITBmanRelicsInUniques.Checked = False
                        frmMods.chkITBmanRelicsInUniques.Enabled = False
                        frmMods.chkITBmanRelicsInUniques.ForeColor = Color.Black
                    End If
                End If

                ' RELICS IN ALL
                lngOffset = 0

                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&HAA71E")
                    frmMods.chkITBmanRelicsInAll.Enabled = True
                Else
                    frmMods.chkITBmanRelicsInAll.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = -342883920 Then
                        frmMods.chkITBmanRelicsInAll.Checked = True
                        frmMods.chkITBmanRelicsInAll.Enabled = True
                        frmMods.chkITBmanRelicsInAll.ForeColor = Color.Blue
                    ElseIf intTmp = -339700465 Then
                        frmMods.chkITBmanRelicsInAll.Checked = False
                        frmMods.chkITBmanRelicsInAll.Enabled = True
                        frmMods.chkITBmanRelicsInAll.ForeColor = Color.Black
                    Else
                        frmMods.chkITBmanRelicsInAll.Checked = False
                        frmMods.chkITBmanRelicsInAll.Enabled = False
                        frmMods.chkITBmanRelicsInAll.ForeColor = Color.Black
                    End If
                End If

                ' RELICS ARE RELATIVE
                lngOffset = 0

                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&HAA52E")
                    frmMods.chkITBmanRelicsAreRelative.Enabled = True
                Else
                    frmMods.chkITBmanRelicsAreRelative.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = 1301086643 Then
                        frmMods.chkITBmanRelicsAreRelative.Checked = True
                        frmMods.chkITBmanRelicsAreRelative.Enabled = True
                        frmMods.chkITBmanRelicsAreRelative.ForeColor = Color.Blue
                    ElseIf intTmp = 1301142322 Then
                        frmMods.chkITBmanRelicsAreRelative.Checked = False
                        frmMods.chkITBmanRelicsAreRelative.Enabled = True
                        frmMods.chkITBmanRelicsAreRelative.ForeColor = Color.Black
                    Else
                        frmMods.chkITBmanRelicsAreRelative.Checked = False
                        frmMods.chkITBmanRelicsAreRelative.Enabled = False
                        frmMods.chkITBmanRelicsAreRelative.ForeColor = Color.Black
                    End If
                End If

                ' REMOVE BROKEN ITEMS
                lngOffset = 0

                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&HE18D")
                Else
                    frmMods.chkITBmanRemoveBrokenItems.Enabled = False
                End If

                ' Remove Broken Items reads 57741 ("&HE18D"). Its installed value 1301123216 is
                ' also the installed value for Show Pet Damage, which reads a different offset.
                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = 1301123216 Then
                        frmMods.chkITBmanRemoveBrokenItems.Checked = True
                        frmMods.chkITBmanRemoveBrokenItems.Enabled = True
                        frmMods.chkITBmanRemoveBrokenItems.ForeColor = Color.Blue
                    ElseIf intTmp = 1301088372 Then
                        frmMods.chkITBmanRemoveBrokenItems.Checked = False
                        frmMods.chkITBmanRemoveBrokenItems.Enabled = True
                        frmMods.chkITBmanRemoveBrokenItems.ForeColor = Color.Black
                    Else
                        frmMods.chkITBmanRemoveBrokenItems.Checked = False
                        frmMods.chkITBmanRemoveBrokenItems.Enabled = False
                        frmMods.chkITBmanRemoveBrokenItems.ForeColor = Color.Black
                    End If
                End If

                ' REMOVE ARTIFACT INGREDIENTS
                lngOffset = 0

                ' At 1605190 ("&H187E46") this is the highest offset read in game.dll. The file
                ' must be at least 1605194 bytes long, or ReadInt32 throws and the outer handler
                ' ends the whole scan.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H187E46")
                    frmMods.chkITBmanNoArtifactIngredients.Enabled = True
                Else
                    frmMods.chkITBmanNoArtifactIngredients.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = 1968388468 Then
                        frmMods.chkITBmanNoArtifactIngredients.Checked = True
                        frmMods.chkITBmanNoArtifactIngredients.Enabled = True
                        frmMods.chkITBmanNoArtifactIngredients.ForeColor = Color.Blue
                    ElseIf intTmp = 1968386932 Then
                        frmMods.chkITBmanNoArtifactIngredients.Checked = False
                        frmMods.chkITBmanNoArtifactIngredients.Enabled = True
                        frmMods.chkITBmanNoArtifactIngredients.ForeColor = Color.Black
                    Else
                        frmMods.chkITBmanNoArtifactIngredients.Checked = False
                        frmMods.chkITBmanNoArtifactIngredients.Enabled = False
                        frmMods.chkITBmanNoArtifactIngredients.ForeColor = Color.Black
                    End If
                End If

                ' UNIQUE CHANCE MULTIPLIER (MONSTERS)
                lngOffset = 0

                ' The monster unique multiplier reads two bytes at 324735 ("&H4F47F") instead of
                ' four.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H4F47F")
                    frmMods.chkITBmanUniqueChanceMultiplier.Enabled = True
                Else
                    frmMods.chkITBmanUniqueChanceMultiplier.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    ' ReadInt16 is signed and little-endian, so shtMultiplier ranges from -32768 to
                    ' 32767.
                    shtMultiplier = br.ReadInt16
                    ' -4019 is the absent value, and any value from 1 to 30000 is taken as the
                    ' multiplier itself. For example, shtMultiplier = 5 checks the box. Zero,
                    ' negatives other than -4019 and values above 30000 disable it.
                    If shtMultiplier <> -4019 And shtMultiplier >= 1 And shtMultiplier <= 30000 Then
                        frmMods.chkITBmanUniqueChanceMultiplier.Checked = True
                        frmMods.chkITBmanUniqueChanceMultiplier.Enabled = True
                        frmMods.chkITBmanUniqueChanceMultiplier.ForeColor = Color.Blue
                        ' The caption shows the multiplier read from the file, so with
                        ' shtMultiplier = 5 it reads "Unique Chance Multiplier X5 (Monsters) (v1.10)".
                        ' The other two branches restore the plain caption, so no "X" figure from an
                        ' earlier scan remains.
                        frmMods.chkITBmanUniqueChanceMultiplier.Text = "Unique Chance Multiplier X" & shtMultiplier & " (Monsters) (v1.10)"
                    ElseIf shtMultiplier = -4019 Then
                        frmMods.chkITBmanUniqueChanceMultiplier.Checked = False
                        frmMods.chkITBmanUniqueChanceMultiplier.Enabled = True
                        frmMods.chkITBmanUniqueChanceMultiplier.ForeColor = Color.Black
                        frmMods.chkITBmanUniqueChanceMultiplier.Text = "Unique Chance Multiplier (Monsters) (v1.10)"
                    Else
                        frmMods.chkITBmanUniqueChanceMultiplier.Checked = False
                        frmMods.chkITBmanUniqueChanceMultiplier.Enabled = False
                        frmMods.chkITBmanUniqueChanceMultiplier.ForeColor = Color.Black
                        frmMods.chkITBmanUniqueChanceMultiplier.Text = "Unique Chance Multiplier (Monsters) (v1.10)"
                    End If
                End If

                ' REMOVE COMMON ITEMS
                lngOffset = 0

                ' Remove Common Items reads 717858, and Remove Uncommon Items below reads 720652,
                ' 2794 bytes later. Both installed values are negative while the absent values are
                ' positive.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&HAF422")
                    frmMods.chkITBmanRemoveCommonItems.Enabled = True
                Else
                    frmMods.chkITBmanRemoveCommonItems.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = -100636695 Then
                        frmMods.chkITBmanRemoveCommonItems.Checked = True
                        frmMods.chkITBmanRemoveCommonItems.Enabled = True
                        frmMods.chkITBmanRemoveCommonItems.ForeColor = Color.Blue
                    ElseIf intTmp = 57691787 Then
                        frmMods.chkITBmanRemoveCommonItems.Checked = False
                        frmMods.chkITBmanRemoveCommonItems.Enabled = True
                        frmMods.chkITBmanRemoveCommonItems.ForeColor = Color.Black
                    Else
                        frmMods.chkITBmanRemoveCommonItems.Checked = False
                        frmMods.chkITBmanRemoveCommonItems.Enabled = False
                        frmMods.chkITBmanRemoveCommonItems.ForeColor = Color.Black
                    End If
                End If

                ' REMOVE UNCOMMON ITEMS
                lngOffset = 0

                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&HAFF0C")
                    frmMods.chkITBmanRemoveUncommonItems.Enabled = True
                Else
                    frmMods.chkITBmanRemoveUncommonItems.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = -181576215 Then
                        frmMods.chkITBmanRemoveUncommonItems.Checked = True
                        frmMods.chkITBmanRemoveUncommonItems.Enabled = True
                        frmMods.chkITBmanRemoveUncommonItems.ForeColor = Color.Blue
                    ElseIf intTmp = 1996485003 Then
                        frmMods.chkITBmanRemoveUncommonItems.Checked = False
                        frmMods.chkITBmanRemoveUncommonItems.Enabled = True
                        frmMods.chkITBmanRemoveUncommonItems.ForeColor = Color.Black
                    Else
                        frmMods.chkITBmanRemoveUncommonItems.Checked = False
                        frmMods.chkITBmanRemoveUncommonItems.Enabled = False
                        frmMods.chkITBmanRemoveUncommonItems.ForeColor = Color.Black
                    End If
                End If

                ' SHOW PET DAMAGE
                lngOffset = 0

                ' Show Pet Damage reads 233430. It shares its installed value 1301123216 with
                ' Remove Broken Items but has its own absent value, 1301118069.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H38FD6")
                    frmMods.chkITBmanShowPetDamage.Enabled = True
                Else
                    frmMods.chkITBmanShowPetDamage.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = 1301123216 Then
                        frmMods.chkITBmanShowPetDamage.Checked = True
                        frmMods.chkITBmanShowPetDamage.Enabled = True
                        frmMods.chkITBmanShowPetDamage.ForeColor = Color.Blue
                    ElseIf intTmp = 1301118069 Then
                        frmMods.chkITBmanShowPetDamage.Checked = False
                        frmMods.chkITBmanShowPetDamage.Enabled = True
                        frmMods.chkITBmanShowPetDamage.ForeColor = Color.Black
                    Else
                        frmMods.chkITBmanShowPetDamage.Checked = False
                        frmMods.chkITBmanShowPetDamage.Enabled = False
                        frmMods.chkITBmanShowPetDamage.ForeColor = Color.Black
                    End If
                End If

                ' SHOW HIDDEN ITEMS
                lngOffset = 0

                ' Show Hidden reads 691458 ("&HA8D02").
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&HA8D02")
                    frmMods.chkITBmanShowHidden.Enabled = True
                Else
                    frmMods.chkITBmanShowHidden.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = 1787844696 Then
                        frmMods.chkITBmanShowHidden.Checked = True
                        frmMods.chkITBmanShowHidden.Enabled = True
                        frmMods.chkITBmanShowHidden.ForeColor = Color.Blue
                    ElseIf intTmp = 1781289215 Then
                        frmMods.chkITBmanShowHidden.Checked = False
                        frmMods.chkITBmanShowHidden.Enabled = True
                        frmMods.chkITBmanShowHidden.ForeColor = Color.Black
                    Else
                        frmMods.chkITBmanShowHidden.Checked = False
                        frmMods.chkITBmanShowHidden.Enabled = False
                        frmMods.chkITBmanShowHidden.ForeColor = Color.Black
                    End If
                End If

                ' EXPERIENCE MULTIPLIER
                lngOffset = 0

                ' The experience multiplier reads one byte at 1364735 ("&H14D2FF").
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H14D2FF")
                    frmMods.chkITRavenExperienceMultiplier.Enabled = True
                Else
                    frmMods.chkITRavenExperienceMultiplier.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    b = br.ReadByte
                    ' 1 to 250 is taken as installed, with the byte as the multiplier. 0 is
                    ' absent, and 251 to 255 disable the box. For example, byte 3 gives the
                    ' caption "Experience Multiplier X3 (v1.10)".
                    If b >= 1 And b <= 250 Then
                        frmMods.chkITRavenExperienceMultiplier.Checked = True
                        frmMods.chkITRavenExperienceMultiplier.Enabled = True
                        frmMods.chkITRavenExperienceMultiplier.ForeColor = Color.Blue
                        frmMods.chkITRavenExperienceMultiplier.Text = "Experience Multiplier X" & b & " (v1.10)"
                    ElseIf b = 0 Then
                        frmMods.chkITRavenExperienceMultiplier.Checked = False
                        frmMods.chkITRavenExperienceMultiplier.Enabled = True
                        frmMods.chkITRavenExperienceMultiplier.ForeColor = Color.Black
                        frmMods.chkITRavenExperienceMultiplier.Text = "Experience Multiplier (v1.10)"
                    Else
                        frmMods.chkITRavenExperienceMultiplier.Checked = False
                        frmMods.chkITRavenExperienceMultiplier.Enabled = False
                        frmMods.chkITRavenExperienceMultiplier.ForeColor = Color.Black
                        frmMods.chkITRavenExperienceMultiplier.Text = "Experience Multiplier (v1.10)"
                    End If
                End If

                ' STATS PER LEVEL
                lngOffset = 0

                ' Stats per level reads 1364785, 50 bytes after the experience byte, using the
                ' same ranges. A byte of 4 gives "Stat Points Gained Per Level Is 4 (v1.10)", and
                ' 0 restores the plain caption.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H14D331")
                    frmMods.chkITRavenStatsPerLevel.Enabled = True
                Else
                    frmMods.chkITRavenStatsPerLevel.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    b = br.ReadByte
                    If b >= 1 And b <= 250 Then
                        frmMods.chkITRavenStatsPerLevel.Checked = True
                        frmMods.chkITRavenStatsPerLevel.Enabled = True
                        frmMods.chkITRavenStatsPerLevel.ForeColor = Color.Blue
                        frmMods.chkITRavenStatsPerLevel.Text = "Stat Points Gained Per Level Is " & b & " (v1.10)"
                    ElseIf b = 0 Then
                        frmMods.chkITRavenStatsPerLevel.Checked = False
                        frmMods.chkITRavenStatsPerLevel.Enabled = True
                        frmMods.chkITRavenStatsPerLevel.ForeColor = Color.Black
                        frmMods.chkITRavenStatsPerLevel.Text = "Stat Points Gained Per Level (v1.10)"
                    Else
                        frmMods.chkITRavenStatsPerLevel.Checked = False
                        frmMods.chkITRavenStatsPerLevel.Enabled = False
                        frmMods.chkITRavenStatsPerLevel.ForeColor = Color.Black
                        frmMods.chkITRavenStatsPerLevel.Text = "Stat Points Gained Per Level (v1.10)"
                    End If
                End If

                ' SKILLS PER LEVEL
                lngOffset = 0

                ' Skills per level reads 1364833, 48 bytes after the stats byte, using the same 1
                ' to 250, 0 and otherwise rule and the same caption pattern with the byte
                ' inserted.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H14D361")
                    frmMods.chkITRavenSkillsPerLevel.Enabled = True
                Else
                    frmMods.chkITRavenSkillsPerLevel.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    b = br.ReadByte
                    If b >= 1 And b <= 250 Then
                        frmMods.chkITRavenSkillsPerLevel.Checked = True
                        frmMods.chkITRavenSkillsPerLevel.Enabled = True
                        frmMods.chkITRavenSkillsPerLevel.ForeColor = Color.Blue
                        frmMods.chkITRavenSkillsPerLevel.Text = "Skill Points Gained Per Level Is " & b & " (v1.10)"
                    ElseIf b = 0 Then
                        frmMods.chkITRavenSkillsPerLevel.Checked = False
                        frmMods.chkITRavenSkillsPerLevel.Enabled = True
                        frmMods.chkITRavenSkillsPerLevel.ForeColor = Color.Black
                        frmMods.chkITRavenSkillsPerLevel.Text = "Skill Points Gained Per Level (v1.10)"
                    Else
                        frmMods.chkITRavenSkillsPerLevel.Checked = False
                        frmMods.chkITRavenSkillsPerLevel.Enabled = False
                        frmMods.chkITRavenSkillsPerLevel.ForeColor = Color.Black
                        frmMods.chkITRavenSkillsPerLevel.Text = "Skill Points Gained Per Level (v1.10)"
                    End If
                End If

                ' CHANCE MULTIPLIER

                lngOffset = 0
                ' The chest chance multiplier combines two locations: an Int32 at 1364860
                ' ("&H14D37C") and a single byte at 1364881 ("&H14D391"), 21 bytes later. The byte
                ' chooses the divisor and the Int32 the amount.
                lngPointer = 0

                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H14D37C")
                    lngPointer = CInt("&H14D391")
                    frmMods.chkITRavenChanceMultiplier.Enabled = True
                Else
                    frmMods.chkITRavenChanceMultiplier.Enabled = False
                End If

                ' The block is gated on lngPointer, which, like lngOffset, is non-zero only for
                ' version 1.10.
                If lngPointer > 0 Then

                    ' The divisor byte is read first into b. The Int32 read that follows goes into
                    ' intTmp, so b still holds the divisor when the branches test it.
                    fs.Position = lngPointer
                    b = br.ReadByte

                    ' MOD
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32

                    ' Installed requires both a non-zero Int32 and a divisor byte of 77. In VB,
                    ' "/" on Integers yields a Double, and "+" binds before "&". For example,
                    ' intTmp 154 gives 1 + 154/77 = 3 and the caption "Unique Chance Multiplier X3
                    ' (Chests) (v1.10)".
                    If intTmp <> 0 And b = 77 Then
                        frmMods.chkITRavenChanceMultiplier.Checked = True
                        frmMods.chkITRavenChanceMultiplier.Enabled = True
                        frmMods.chkITRavenChanceMultiplier.ForeColor = Color.Blue
                        frmMods.chkITRavenChanceMultiplier.Text = "Unique Chance Multiplier X" & 1 + (intTmp / 77) & " (Chests) (v1.10)"
                        ' Tag keeps the computed multiplier, a Double, alongside the caption.
                        ' Every branch assigns Tag, so no value from an earlier scan survives.
                        frmMods.chkITRavenChanceMultiplier.Tag = 1 + (intTmp / 77)
                    ElseIf b = 75 Then
                        frmMods.chkITRavenChanceMultiplier.Text = "Unique Chance Multiplier X" & 1 + (intTmp / 75) & " (Chests) (v1.10)"
                        frmMods.chkITRavenChanceMultiplier.Tag = 1 + (intTmp / 75)
                    ElseIf b = 50 Then
                        frmMods.chkITRavenChanceMultiplier.Text = "Unique Chance Multiplier X" & 1 + (intTmp / 50) & " (Chests) (v1.10)"
                        frmMods.chkITRavenChanceMultiplier.Tag = 1 + (intTmp / 50)
                    ElseIf intTmp = 0 Then
                        frmMods.chkITRavenChanceMultiplier.Checked = False
                        frmMods.chkITRavenChanceMultiplier.Enabled = True
                        frmMods.chkITRavenChanceMultiplier.ForeColor = Color.Black
                        frmMods.chkITRavenChanceMultiplier.Text = "Unique Chance Multiplier (Chests) (v1.10)"
                        frmMods.chkITRavenChanceMultiplier.Tag = 1
                    Else
                        frmMods.chkITRavenChanceMultiplier.Checked = False
                        frmMods.chkITRavenChanceMultiplier.Enabled = False
                        frmMods.chkITRavenChanceMultiplier.ForeColor = Color.Black
                        frmMods.chkITRavenChanceMultiplier.Text = "Unique Chance Multiplier (Chests) (v1.10)"
                        frmMods.chkITRavenChanceMultiplier.Tag = 1
                    End If

                End If

                ' CHEST ITEMS
                lngOffset = 0
                ' Chest items use the same divisor byte at 1364881 as the chance multiplier. The
                ' item count comes from its own byte at 1364846 ("&H14D36E"), 14 bytes before the
                ' chance Int32.
                lngPointer = 0

                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H14D36E")
                    lngPointer = CInt("&H14D391")
                    frmMods.chkITRavenChestItems.Enabled = True
                Else
                    frmMods.chkITRavenChestItems.Enabled = False
                End If

                If lngPointer > 0 Then

                    ' Only one byte is read for the count, so the value shown ranges from 1 to 255
                    ' when installed.
                    fs.Position = lngOffset
                    b = br.ReadByte

                    ' Any non-zero byte counts as installed and is shown as the number of extra
                    ' items. For example, b = 2 gives "Increase Chest Items +2 (v1.10)" and Tag 2,
                    ' and b = 0 gives the "By #" caption with Tag 0.
                    If b <> 0 Then
                        ' MOD
                        frmMods.chkITRavenChestItems.Checked = True
                        frmMods.chkITRavenChestItems.Enabled = True
                        frmMods.chkITRavenChestItems.ForeColor = Color.Blue
                        frmMods.chkITRavenChestItems.Text = "Increase Chest Items +" & b & " (v1.10)"
                        frmMods.chkITRavenChestItems.Tag = b
                    Else

                        If b = 0 Then
                            ' NO MOD
                            frmMods.chkITRavenChestItems.Checked = False
                            frmMods.chkITRavenChestItems.Enabled = True
                            frmMods.chkITRavenChestItems.ForeColor = Color.Black
                            frmMods.chkITRavenChestItems.Text = "Increase Chest Items By # (v1.10)"
                            frmMods.chkITRavenChestItems.Tag = 0
                        Else
                            ' INVALID
                            frmMods.chkITRavenChestItems.Checked = False
                            frmMods.chkITRavenChestItems.Enabled = False
                            frmMods.chkITRavenChestItems.ForeColor = Color.Black
                            frmMods.chkITRavenChestItems.Text = "Increase Chest Items By # (v1.10)"
                            frmMods.chkITRavenChestItems.Tag = 0
                        End If

                    End If

                    ' The shared divisor byte is read again only after this box's state, caption
                    ' and Tag have been set for the current scan.
                    fs.Position = lngPointer
                    b = br.ReadByte

                    ' THIS IS TO SET THE TAG PROPERTY
                    If b = 50 Or b = 75 Then
                        ' The form's MouseUp handler is called directly, with Nothing for both the
                        ' sender and the event arguments, and only when the divisor byte is 50 or
                        ' 75.
                        frmMods.chkITRavenChestItems_MouseUp(Nothing, Nothing)
                    End If

                End If

                ' NO GOLD DROPS
                lngOffset = 0

                ' No Gold Drops reads 533597 ("&H8245D"). Its two signatures differ by 25985.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H8245D")
                    frmMods.chkITNoGoldDrops.Enabled = True
                Else
                    frmMods.chkITNoGoldDrops.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = 16443792 Then
                        frmMods.chkITNoGoldDrops.Checked = True
                        frmMods.chkITNoGoldDrops.Enabled = True
                        frmMods.chkITNoGoldDrops.ForeColor = Color.Blue
                    ElseIf intTmp = 16417807 Then
                        frmMods.chkITNoGoldDrops.Checked = False
                        frmMods.chkITNoGoldDrops.Enabled = True
                        frmMods.chkITNoGoldDrops.ForeColor = Color.Black
                    Else
                        frmMods.chkITNoGoldDrops.Checked = False
                        frmMods.chkITNoGoldDrops.Enabled = False
                        frmMods.chkITNoGoldDrops.ForeColor = Color.Black
                    End If
                End If

                ' SLOW CAST FIX (v1.03)
                lngOffset = 0

                ' At 392 ("&H188"), this is the lowest offset read in any of the three files.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H188")
                    frmMods.chkITLoSSlowCastFix.Enabled = True
                Else
                    frmMods.chkITLoSSlowCastFix.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    ' Installed requires both the signature 3256358 and a Patch.dll in the game
                    ' folder. The same signature without Patch.dll, or 1723056, counts as absent.
                    ' Deleting Patch.dll alone therefore turns the box unchecked but still
                    ' enabled.
                    If intTmp = 3256358 And Exists(frmMain.strITGameDir & "\Patch.dll") Then
                        frmMods.chkITLoSSlowCastFix.Checked = True
                        frmMods.chkITLoSSlowCastFix.Enabled = True
                        frmMods.chkITLoSSlowCastFix.ForeColor = Color.Blue
                    ElseIf intTmp = 1723056 Or (intTmp = 3256358 And Exists(frmMain.strITGameDir & "\Patch.dll") = False) Then
                        frmMods.chkITLoSSlowCastFix.Checked = False
                        frmMods.chkITLoSSlowCastFix.Enabled = True
                        frmMods.chkITLoSSlowCastFix.ForeColor = Color.Black
                    Else
                        frmMods.chkITLoSSlowCastFix.Checked = False
                        frmMods.chkITLoSSlowCastFix.Enabled = False
                        frmMods.chkITLoSSlowCastFix.ForeColor = Color.Black
                    End If
                End If

' This label is reached both after the last check and through the GoTo after a failed open. It
' closes the handles before the engine.dll section reuses fs and br.
CloseGameDll:
                ' Closing br after fs closes the same stream a second time, which FileStream
                ' accepts without error.
                If fs IsNot Nothing Then fs.Close()
                If br IsNot Nothing Then br.Close()

            End If

            ' *****************************************************************************************************

            ' CHECK MODS IN ENGINE.DLL
            If Exists(frmMain.strITGameDir & "\Engine.dll") = True And frmMain.TQChar.ITVersion <> "N/A" Then

                ' The engine.dll section mirrors game.dll: the same existence and version test,
                ' the same read-only shared open, and the same jump to its own label on failure.
                Try

                    fs = New System.IO.FileStream(frmMain.strITGameDir & "\Engine.dll", IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                    br = New System.IO.BinaryReader(fs)

                Catch ex As Exception

                    ErrorEvent(ex, "Failed to open IT engine.dll file to determine mods' status.  Please make sure the file exists and is not in use." & vbCrLf & vbCrLf & "File: " & frmMain.strITGameDir & "\Engine.dll", "(CheckITMods() Error)", Nothing)
                    GoTo CloseEngineDll

                End Try

                ' MAX SOUND FREEZE TIME
                lngOffset = 0
                lngPointer = 0

                ' Freeze Time Of Day reads a marker byte at 59874 ("&HE9E2"). 185 counts as
                ' installed and 139 as absent.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&HE9E2")
                    frmMods.chkITMaxSoundFreezeTime.Enabled = True
                Else
                    frmMods.chkITMaxSoundFreezeTime.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    b = br.ReadByte
                    If b = 185 Then
                        frmMods.chkITMaxSoundFreezeTime.Checked = True
                        frmMods.chkITMaxSoundFreezeTime.Enabled = True
                        frmMods.chkITMaxSoundFreezeTime.ForeColor = Color.Blue
                        ' SET STATE CONTROLS
                        If frmMain.TQChar.ITVersion = "1.10" Then lngPointer = CInt("&HE9E3")

                        ' The float starts at 59875, the byte right after the marker, and spans
                        ' 59875 to 59878. ReadSingle takes those four bytes little-endian as an
                        ' IEEE single-precision value.
                        If lngPointer > 0 Then
                            fs.Position = lngPointer
                            sngFreezeTime = br.ReadSingle
                            ' Concatenating sngFreezeTime with & formats it using the current
                            ' culture. A value of 12.5 shows as "Freeze Time Of Day <12.5> (v1.10)"
                            ' here, but with a comma on locales that use a comma as the decimal
                            ' separator.
                            frmMods.chkITMaxSoundFreezeTime.Text = "Freeze Time Of Day <" & sngFreezeTime & "> (v1.10)"
                        End If

                    Else
                        ' Without the marker, the caption is reset to the plain text in both
                        ' remaining branches, so no time value from an earlier scan stays on the
                        ' box.
                        If b = 139 Then
                            frmMods.chkITMaxSoundFreezeTime.Checked = False
                            frmMods.chkITMaxSoundFreezeTime.Enabled = True
                            frmMods.chkITMaxSoundFreezeTime.ForeColor = Color.Black
                            frmMods.chkITMaxSoundFreezeTime.Text = "Freeze Time Of Day (v1.10)"
                        Else
                            frmMods.chkITMaxSoundFreezeTime.Checked = False
                            frmMods.chkITMaxSoundFreezeTime.Enabled = False
                            frmMods.chkITMaxSoundFreezeTime.ForeColor = Color.Black
                            frmMods.chkITMaxSoundFreezeTime.Text = "Freeze Time Of Day (v1.10)"
                        End If
                    End If
                End If

                ' FIXED MAGIC EFFICIENCY
                lngOffset = 0

                ' chkITRickSocketFix reads one byte at 1460751 ("&H164A0F"). 17 counts as
                ' installed and 1 as absent.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H164A0F")
                    frmMods.chkITRickSocketFix.Enabled = True
                Else
                    frmMods.chkITRickSocketFix.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    b = br.ReadByte

                    If b = 17 Then
                        frmMods.chkITRickSocketFix.Checked = True
                        frmMods.chkITRickSocketFix.Enabled = True
                        frmMods.chkITRickSocketFix.ForeColor = Color.Blue
                    ElseIf b = 1 Then
                        frmMods.chkITRickSocketFix.Checked = False
                        frmMods.chkITRickSocketFix.Enabled = True
                        frmMods.chkITRickSocketFix.ForeColor = Color.Black
                    Else
                        frmMods.chkITRickSocketFix.Checked = False
                        frmMods.chkITRickSocketFix.Enabled = False
                        frmMods.chkITRickSocketFix.ForeColor = Color.Black
                    End If
                End If

                ' RNG FIX
                lngOffset = 0

                ' chkITEJFuddRNGFix reads one byte at 1537307 ("&H17751B"). 204 counts as
                ' installed and 0 as absent.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H17751B")
                    frmMods.chkITEJFuddRNGFix.Enabled = True
                Else
                    frmMods.chkITEJFuddRNGFix.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    b = br.ReadByte

                    If b = 204 Then
                        frmMods.chkITEJFuddRNGFix.Checked = True
                        frmMods.chkITEJFuddRNGFix.Enabled = True
                        frmMods.chkITEJFuddRNGFix.ForeColor = Color.Blue
                    ElseIf b = 0 Then
                        frmMods.chkITEJFuddRNGFix.Checked = False
                        frmMods.chkITEJFuddRNGFix.Enabled = True
                        frmMods.chkITEJFuddRNGFix.ForeColor = Color.Black
                    Else
                        frmMods.chkITEJFuddRNGFix.Checked = False
                        frmMods.chkITEJFuddRNGFix.Enabled = False
                        frmMods.chkITEJFuddRNGFix.ForeColor = Color.Black
                    End If
                End If

' The handles are closed in the same order as in the game.dll section, and fs is then reused for
' Tqit.exe.
CloseEngineDll:
                If fs IsNot Nothing Then fs.Close()
                If br IsNot Nothing Then br.Close()

            End If

            ' SET STATE AND CONTROLS FOR THOSE HARD TO CHECK MODS
            frmMods.chkITSSUndoMasteryAnytime.Enabled = True
            ' These three boxes are enabled before Tqit.exe is opened. If that open fails, or the
            ' size test ends the method, they stay enabled with whatever Checked state they
            ' already had.
            frmMods.chkITSSNoArtifactIngredients.Enabled = True
            frmMods.chkITBmanShowItemsToggle.Enabled = True

            ' *****************************************************************************************************

            ' CHECK MODS IN TQIT.EXE
            If Exists(frmMain.strITGameDir & "\Tqit.exe") = True And Exists(frmMain.strITGameDir & "\TqitD.exe") = False And frmMain.TQChar.ITVersion <> "N/A" Then

                If Exists(frmMain.strITGameDir & "\Tqit.exe") = True Then

                    Try

                        ' The executable is opened the same way as the libraries: read-only with
                        ' shared read and write access.
                        fs = New System.IO.FileStream(frmMain.strITGameDir & "\Tqit.exe", IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                        br = New System.IO.BinaryReader(fs)

                    Catch ex As Exception

                        ErrorEvent(ex, "Failed to open IT executable file to determine mods' status.  Please make sure the file exists and is not in use." & vbCrLf & vbCrLf & "File: " & frmMain.strITGameDir & "\Tqit.exe", "(CheckITMods() Error)", Nothing)
                        ' A failed open here leaves the method at once instead of jumping to a
                        ' closing label.
                        Exit Sub

                    End Try

                    ' IS THIS FILE TQIT.EXE OR VERSION CHECKER OR INCOMPLETE?
                    If fs.Length < 1000000 Then
                        ' An executable under 1,000,000 bytes is closed and the method ends
                        ' without reading it. The three offsets read below (605227, 427225 and
                        ' 757014) all lie well under that size, so every read past this test stays
                        ' inside the file.
                        fs.Close()
                        br.Close()
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If

                ' ITSS UNDO MASTERY ANYTIME
                lngOffset = 0

                ' Undo Mastery Anytime reads one byte at 605227 ("&H93C2B"). 235 counts as
                ' installed and 116 as absent.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H93C2B")
                    frmMods.chkITSSUndoMasteryAnytime.Enabled = True
                Else
                    frmMods.chkITSSUndoMasteryAnytime.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    b = br.ReadByte

                    If b = 235 Then
                        frmMods.chkITSSUndoMasteryAnytime.Checked = True
                        frmMods.chkITSSUndoMasteryAnytime.Enabled = True
                        frmMods.chkITSSUndoMasteryAnytime.ForeColor = Color.Blue
                    ElseIf b = 116 Then
                        frmMods.chkITSSUndoMasteryAnytime.Checked = False
                        frmMods.chkITSSUndoMasteryAnytime.Enabled = True
                        frmMods.chkITSSUndoMasteryAnytime.ForeColor = Color.Black
                    Else
                        frmMods.chkITSSUndoMasteryAnytime.Checked = False
                        frmMods.chkITSSUndoMasteryAnytime.Enabled = False
                        frmMods.chkITSSUndoMasteryAnytime.ForeColor = Color.Black
                    End If

                End If
                ' ITSS NO ITEM INGREDIENTS = 1.1b
                lngOffset = 0

                ' No Artifact Ingredients reads one byte at 427225 ("&H684D9"). 144 counts as
                ' installed and 116 as absent.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&H684D9")
                    frmMods.chkITSSNoArtifactIngredients.Enabled = True
                Else
                    frmMods.chkITSSNoArtifactIngredients.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    b = br.ReadByte

                    If b = 144 Then
                        frmMods.chkITSSNoArtifactIngredients.Checked = True
                        frmMods.chkITSSNoArtifactIngredients.Enabled = True
                        frmMods.chkITSSNoArtifactIngredients.ForeColor = Color.Blue
                    ElseIf b = 116 Then
                        frmMods.chkITSSNoArtifactIngredients.Checked = False
                        frmMods.chkITSSNoArtifactIngredients.Enabled = True
                        frmMods.chkITSSNoArtifactIngredients.ForeColor = Color.Black
                    Else
                        frmMods.chkITSSNoArtifactIngredients.Checked = False
                        frmMods.chkITSSNoArtifactIngredients.Enabled = False
                        frmMods.chkITSSNoArtifactIngredients.ForeColor = Color.Black
                    End If

                End If

                ' SHOW ITEMS TOGGLE
                lngOffset = 0

                ' Show Items Toggle reads an Int32 at 757014 ("&HB8D16"), the highest offset read
                ' in the executable.
                If (frmMain.TQChar.ITVersion = "1.10") Then
                    lngOffset = CInt("&HB8D16")
                    frmMods.chkITBmanShowItemsToggle.Enabled = True
                Else
                    frmMods.chkITBmanShowItemsToggle.Enabled = False
                End If

                If lngOffset > 0 Then
                    fs.Position = lngOffset
                    intTmp = br.ReadInt32
                    If intTmp = 704754515 Then
                        frmMods.chkITBmanShowItemsToggle.Checked = True
                        frmMods.chkITBmanShowItemsToggle.Enabled = True
                        frmMods.chkITBmanShowItemsToggle.ForeColor = Color.Blue
                    ElseIf intTmp = 1394665603 Then
                        frmMods.chkITBmanShowItemsToggle.Checked = False
                        frmMods.chkITBmanShowItemsToggle.Enabled = True
                        frmMods.chkITBmanShowItemsToggle.ForeColor = Color.Black
                    Else
                        frmMods.chkITBmanShowItemsToggle.Checked = False
                        frmMods.chkITBmanShowItemsToggle.Enabled = False
                        frmMods.chkITBmanShowItemsToggle.ForeColor = Color.Black
                    End If
                End If

                ' Both handles are closed only if they are set. Only a successful open reaches
                ' this point, since a failed open or a short file has already left the method.
                If fs IsNot Nothing Then fs.Close()
                If br IsNot Nothing Then br.Close()

            Else
                ' The three executable boxes are disabled when TqitD.exe is present, Tqit.exe is
                ' missing or the version is "N/A". This undoes the enabling done just before the
                ' executable test.
                frmMods.chkITSSUndoMasteryAnytime.Enabled = False
                frmMods.chkITSSNoArtifactIngredients.Enabled = False
                frmMods.chkITBmanShowItemsToggle.Enabled = False
            End If

        Catch ex As Exception

            ' Catches anything the per-file code did not handle, including end-of-stream reads.
            ' Checks after the failing one are skipped, and their boxes keep their earlier state.
            ErrorEvent(ex, "Error occurred while checking IT mods.", "(CheckITMods() Error)", Nothing)

        End Try

    End Sub

End Module
