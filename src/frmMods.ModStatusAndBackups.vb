Partial Public Class frmMods
    Inherits System.Windows.Forms.Form

#Region "Titan Quest Mods Status"

    ''' <summary>
    ''' The base game's counterpart of modModsIT.CheckITMods. It first creates the backups of the
    ''' game files in frmMain.strGameDir that are missing, then sets each base-game mod's box from
    ''' the bytes in Game.dll (or the executable) for the detected version, with the offsets and
    ''' bytes of the mod's MouseUp handler. The new bytes give Checked, Enabled and blue text, the
    ''' original bytes unchecked, enabled and black. Any other bytes, or a version or mod for which
    ''' the handlers hold no bytes, leave the box unchecked and disabled.
    ''' </summary>
    Public Sub CheckTQMods()

        Dim strDll As String = frmMain.strGameDir & "\Game.dll", strExe As String, intTmp As Integer
        Dim strOld As String, strBase As String = ""
        ' Index of the version in the handlers' If chains: 1.30, 1.20, 1.15, 1.11, 1.08, 1.01; -1
        ' for any other.
        Dim intV As Integer = -1
        Select Case frmMain.TQChar.Version
            Case "1.30"
                intV = 0
            Case "1.20"
                intV = 1
            Case "1.15"
                intV = 2
            Case "1.11"
                intV = 3
            Case "1.08"
                intV = 4
            Case "1.01"
                intV = 5
        End Select

        Try
            BackupGameFiles(frmMain.strGameDir, New String() {"Game.dll", "Engine.dll", "Titan Quest.exe", "Titan QuestD.exe"}, False)
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while attempting to backup game files.", "(CheckTQMods() Error)", Nothing)
        End Try

        Try
            ShowModState(chkBmanPotionStacking, strDll, intV, New String() {"&HB4264 &HB42CE", "&HB4200 &HB426A", "&HB3B1B &HB3B85", "&HB4AC1 &HB4B2B", "&HB4E51 &HB4EBB", "&HB5062 &HB50CC"}, "898678030000 1BC040", "909090909090 33C090")
            ShowModState(chkBmanRelicsInUniques, strDll, intV, New String() {"&H9755A &H9755F", "&H974F6 &H974FB", "&H96E18 &H96E1D", "&H98113 &H98118", "&H983E5 &H983EA", "&H986F3 &H986F8"}, "7412 740D", "9090 9090")
            ShowModState(chkBmanShowDamage, strDll, intV, New String() {"&H38A34 &H38A6F &H38AB8", "&H38A26 &H38A61 &H38AAA", "&H3898F &H389CA &H38A13", "&H3858C &H385C7 &H38610", "&H3863F &H3867A &H386C3", "&H387AC &H387E7 &H38830"}, "0F85AD010000 4C 4C", "909090909090 3C 3C")
            ShowModState(chkBmanRelicsAreRelative, strDll, intV, New String() {"&H9707C", "&H97018", "&H9693A", "&H97C35", "&H97F07", "&H98221"}, "32DB", "B301")
            ShowModState(chkBmanRelicsInAll, strDll, intV, New String() {"&H9726C &H97271", "&H97208 &H9720D", "&H96B2A &H96B2F", "&H97E25 &H97E2A", "&H980F7 &H980FC", "&H98411 &H98416"}, "0F95C0 32C0", "B00190 EBF9")
            ShowModState(chkBmanRemoveBrokenItems, strDll, intV, New String() {"&H1A55E", "&H1A55E", "&H1A20A", "&H1A4DD", "&H1A27C", "&H1A2AA"}, "7408", "9090")
            ' The pet damage bytes are those of chkBmanShowPetDamage_MouseUp.
            ShowModState(chkBmanShowPetDamage, strDll, intV, New String() {"&H38B46", "&H38B38", "&H38AA1", "&H3869E", "&H38751", "&H388BE"}, "0F8592000000", "909090909090")
            ShowModState(chkSSDisableZeusSpeech, strDll, intV, New String() {"&H752C9", "&H75275", "&H7494C", "&H74216", "&H745E4", "&H749B3"}, "74", "EB")
            ' The original bytes at the second offset are 0F84 in 1.20, 0F85 in the other versions.
            If intV = 1 Then
                strOld = "0F84 0F84"
            Else
                strOld = "0F84 0F85"
            End If
            ShowModState(chkNoGoldDrops, strDll, intV, New String() {"&H7AA64 &H3C966", "&H7AA10 &H3C947", "&H7A137 &H3C88D", "&H79A1D &H3BEC2", "&H79D8D &H3C0A3", "&H7A0EF &H3C5A2"}, strOld, "90E9 90E9")

            ' RAVEN CHANCE MULTIPLIER AND CHEST ITEMS: both mods share the code their handlers
            ' write (1.30 and 1.20 only). With the code in, the count at base+2 and the Int32 at
            ' base+16 tell which of the two is on, and give the Tags the other handler reads.
            intTmp = -1
            If intV = 0 Then
                strBase = "&H120F11"
                intTmp = ModState(strDll, New String() {"&H7AF6D", "&H7AF9A"}, New String() {"8945688B4570894570", "8B45F83B45FC74"}, New String() {"E89F5F0A0090909090", "E88F5F0A009075"})
            ElseIf intV = 1 Then
                strBase = "&H120E11"
                intTmp = ModState(strDll, New String() {"&H7AF19", "&H7AF46"}, New String() {"8945688B4570894570", "8B45F83B45FC74"}, New String() {"E8F35E0A0090909090", "E8D75E0A009075"})
            End If
            chkRavenChanceMultiplier.Tag = 1
            chkRavenChanceMultiplier.Text = "Unique Chance Multiplier (Chests)"
            chkRavenChestItems.Tag = 0
            chkRavenChestItems.Text = "Increase Chest Items By #"
            ' Each box is set once, from its final state: a box switched on and off again would
            ' raise its CheckedChanged, which patches while the mods are being cleared.
            Dim intChance As Integer = intTmp, intChest As Integer = intTmp
            If intTmp = 1 Then
                Dim fs As New System.IO.FileStream(CleanStr(strDll), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                Dim br As New System.IO.BinaryReader(fs)
                fs.Position = CLng(strBase) + 16
                intTmp = br.ReadInt32
                If intTmp <> 0 Then
                    chkRavenChanceMultiplier.Tag = 1 + (intTmp / 77)
                    chkRavenChanceMultiplier.Text = "Unique Chance Multiplier X" & chkRavenChanceMultiplier.Tag & " (Chests)"
                    intChance = 1
                Else
                    intChance = 0
                End If
                fs.Position = CLng(strBase) + 2
                intTmp = br.ReadByte
                If intTmp <> 0 Then
                    chkRavenChestItems.Tag = intTmp
                    chkRavenChestItems.Text = "Increase Chest Items +" & intTmp
                    intChest = 1
                Else
                    intChest = 0
                End If
                fs.Close()
            End If
            SetModBox(chkRavenChanceMultiplier, intChance)
            SetModBox(chkRavenChestItems, intChest)

            ' PERMANENT PATCH GAME: the four bytes chkSSPermanentPatchGame_MouseUp reads at
            ' position &H3CB1 of the executable (1.30 and 1.20 only).
            intTmp = -1
            If Exists(frmMain.strGameDir & "\Titan Quest.exe") Then
                strExe = frmMain.strGameDir & "\Titan Quest.exe"
            Else
                strExe = frmMain.strGameDir & "\Titan QuestD.exe"
            End If
            If (intV = 0 Or intV = 1) And Exists(strExe) Then
                Dim fs As New System.IO.FileStream(CleanStr(strExe), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                fs.Position = &H3CB0
                Select Case New System.IO.BinaryReader(fs).ReadInt32
                    Case -19712
                        intTmp = 1
                    Case -19708
                        intTmp = 0
                End Select
                fs.Close()
            End If
            SetModBox(chkSSPermanentPatchGame, intTmp)

            ' The mods whose handlers hold no bytes for the base game.
            Dim chkNone() As CheckBox = New CheckBox() {chkSSAllowDecreaseMastery, chkSSIgnoreItemRequirements, chkSSRemoveDeathPenalty, chkSSRemoveSkillCooldown, chkSSUnlimitedEnergyPlayerMonsters, chkSSUnlimitedHealthPlayerMonsters, chkSSMoneyNeverGoesDown, chkSSUndoMasteryAnytime, chkMaxSoundFreezeTime, chkRavenExperienceMultiplier, chkRavenStatsPerLevel, chkRavenSkillsPerLevel, chkBmanFlyingBodies, chkBmanRockinCriticals}
            For i As Integer = 0 To UBound(chkNone)
                SetModBox(chkNone(i), -1)
            Next
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while checking TQ mods.", "(CheckTQMods() Error)", Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Sets a mod's box from the bytes in strFile at the offsets listed for version intV (offsets,
    ''' original and new bytes are space-separated); a version with no offsets disables the box.
    ''' </summary>
    Private Sub ShowModState(ByVal chk As CheckBox, ByVal strFile As String, ByVal intV As Integer, ByVal strOffsets() As String, ByVal strOld As String, ByVal strNew As String)
        If intV < 0 Or intV > UBound(strOffsets) Then
            SetModBox(chk, -1)
        Else
            SetModBox(chk, ModState(strFile, Split(strOffsets(intV)), Split(strOld), Split(strNew)))
        End If
    End Sub

    ''' <summary>
    ''' Returns 1 when every offset of strFile holds its new bytes, 0 when every one holds its
    ''' original bytes, and -1 otherwise or when the file does not exist.
    ''' </summary>
    Private Function ModState(ByVal strFile As String, ByVal strOffsets() As String, ByVal strOld() As String, ByVal strNew() As String) As Integer
        Dim blnOld As Boolean = True, blnNew As Boolean = True, strRead As String, i As Integer
        If Not Exists(strFile) Then Return -1
        Dim fs As New System.IO.FileStream(CleanStr(strFile), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
        Try
            For i = 0 To UBound(strOffsets)
                fs.Position = CLng(strOffsets(i))
                strRead = BitConverter.ToString(New System.IO.BinaryReader(fs).ReadBytes(Len(strOld(i)) \ 2)).Replace("-", "")
                blnOld = blnOld And strRead = strOld(i)
                blnNew = blnNew And strRead = strNew(i)
            Next
        Finally
            fs.Close()
        End Try
        If blnNew Then
            Return 1
        ElseIf blnOld Then
            Return 0
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' The three-state rule of CheckITMods: 1 installed (checked, enabled, blue), 0 absent
    ''' (unchecked, enabled, black), anything else unchecked and disabled.
    ''' </summary>
    Private Sub SetModBox(ByVal chk As CheckBox, ByVal intState As Integer)
        chk.Checked = (intState = 1)
        chk.Enabled = (intState = 0 Or intState = 1)
        If intState = 1 Then
            chk.ForeColor = Color.Blue
        Else
            chk.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Copies each of strFiles that exists in strDir to its backup, the same name with .bak, when
    ''' the backup is missing or blnReplace is set, and returns how many were copied.
    ''' </summary>
    Friend Function BackupGameFiles(ByVal strDir As String, ByVal strFiles() As String, ByVal blnReplace As Boolean) As Integer
        Dim strBak As String
        For Each strFile As String In strFiles
            strBak = strDir & "\" & IO.Path.GetFileNameWithoutExtension(strFile) & ".bak"
            If Exists(strDir & "\" & strFile) And (blnReplace Or Not Exists(strBak)) Then
                FileCopy(CleanStr(strDir & "\" & strFile), CleanStr(strBak))
                BackupGameFiles += 1
            End If
        Next
    End Function

#End Region

#Region "Main Menu"

    ''' <summary>
    ''' Creates the backups of both games' files again from the files as they are now: the same
    ''' backups CheckTQMods and CheckITMods create when they are missing.
    ''' </summary>
    Private Sub mnuMainCreateBackups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMainCreateBackups.Click
        Dim intCreated As Integer
        Try
            intCreated = BackupGameFiles(frmMain.strGameDir, New String() {"Game.dll", "Engine.dll", "Titan Quest.exe", "Titan QuestD.exe"}, True)
            intCreated += BackupGameFiles(frmMain.strITGameDir, New String() {"Game.dll", "Engine.dll", "Tqit.exe"}, True)
            If intCreated > 0 Then mnuMainRestoreFiles.Enabled = True
            MsgBox(CStr(intCreated) & " backup files created!", vbOKOnly + MsgBoxStyle.Information, "File Backup")
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while trying to create backups.", "(Create Backups Error)")
        End Try
    End Sub

    ''' <summary>
    ''' Started by tmrRefresh_Tick when a game window is found, with both pages locked. The warning
    ''' shows while either window exists; once both are gone it is hidden, this timer stops and a
    ''' refresh runs, which unlocks the pages and restarts tmrRefresh.
    ''' </summary>
    Private Sub tmrWarning_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWarning.Tick
        If FindWindow("Titan Quest", "Titan Quest") <> 0 Or FindWindow("Titan Quest: Immortal Throne", "Titan Quest: Immortal Throne") <> 0 Then
            lblWarning.Visible = True
        Else
            lblWarning.Visible = False
            tmrWarning.Enabled = False
            tmrRefresh_Tick(Me, e)
        End If
    End Sub

#End Region

End Class
