Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the loaded character into the Main folder in three stages. Any character already there
    ''' is backed up and removed. The selected files are then copied in, and the copy gets one byte
    ''' patched. Each stage has its own Try, so a failure while backing up stops before anything is
    ''' overwritten.
    ''' </summary>
    Private Sub mnuCharacterCopyToMainQuest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCharacterCopyToMainQuest.Click
        Dim filehandle As Integer, hWnd As Long, bytMainQuest As Byte, CharDir As String
        ' The game is treated as running when FindWindow returns a nonzero handle for a window
        ' whose class and title match. TQChar.IT picks which window is checked and which save root
        ' is used below.
        If TQChar.IT = True Then
            hWnd = FindWindow("Titan Quest: Immortal Throne", "Titan Quest: Immortal Throne")
            If hWnd <> 0 Then
                Call MsgBox("Titan Quest: Immortal Throne is currently running, this feature cannot be run while the character may be active!", MsgBoxStyle.Exclamation, "Game Running!")
                Exit Sub
            End If
        Else
            hWnd = FindWindow("Titan Quest", "Titan Quest")
            If hWnd <> 0 Then
                Call MsgBox("Titan Quest is currently running, this feature cannot be run while the character may be active!", MsgBoxStyle.Exclamation, "Game Running!")
                Exit Sub
            End If
        End If
        If TQChar.IT = True Then
            CharDir = TQChar.ITCharPath
        Else
            CharDir = TQChar.TQCharPath
        End If
        ' With no loaded file or no save root, every path below would be malformed, so the handler
        ' stops silently.
        If TQChar.File = "" Or CharDir = "" Then Exit Sub
        If MsgBox("Are you sure you want to copy character " & TQChar.Name & " to main quest singleplayer?" & vbCrLf & vbCrLf & "VERY IMPORTANT!!!! Doing this will delete the '\Backup' folder for that character if it exists, if you want to keep this back it up now!", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Are You Sure?") = MsgBoxResult.No Then Exit Sub
        Try
            ' The target is always CharDir\Main\_Name, so the folder name must be an underscore
            ' followed by the character's name. If player.chr is absent, no character is there and
            ' only the folder is created.
            If modOther.Exists(CharDir & "\Main\_" & TQChar.Name & "\player.chr") = False Then 'If it's not here, there's no existing backup
                If modOther.Exists(CharDir & "\Main\_" & TQChar.Name) = False Then
                    MkDir(CharDir & "\Main\_" & TQChar.Name)
                End If
            Else
                If MsgBox("Character appears to exist already, overwrite?  The character's files will be renamed and the character's existing backup folder will be renamed." & vbCrLf & CharDir & "\Main\_" & TQChar.Name & "\player.chr", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
                ' Old backups are removed before new ones are made, so each
                ' .existingcharacterbackup file holds only the character being replaced now.
                If modOther.Exists(CharDir & "\Main\_" & TQChar.Name & "\Backup") = True Then
                    FileIO.FileSystem.DeleteDirectory(CharDir & "\Main\_" & TQChar.Name & "\Backup", FileIO.DeleteDirectoryOption.DeleteAllContents)
                End If
                If modOther.Exists(CharDir & "\Main\_" & TQChar.Name & "\player.existingcharacterbackup") = True Then
                    Kill(CharDir & "\Main\_" & TQChar.Name & "\player.existingcharacterbackup")
                End If
                If modOther.Exists(CharDir & "\Main\_" & TQChar.Name & "\winsys.dxb.existingcharacterbackup") = True Then
                    Kill(CharDir & "\Main\_" & TQChar.Name & "\winsys.dxb.existingcharacterbackup")
                End If
                If modOther.Exists(CharDir & "\Main\_" & TQChar.Name & "\winsys.dxg.existingcharacterbackup") = True Then
                    Kill(CharDir & "\Main\_" & TQChar.Name & "\winsys.dxg.existingcharacterbackup")
                End If
                ' The renamed map folder is deleted first so that the later MoveDirectory into
                ' that name starts from an empty target.
                If modOther.Exists(CharDir & "\Main\_" & TQChar.Name & "\Levels_World_World01.map-Renamed by Defiler") = True Then
                    FileIO.FileSystem.DeleteDirectory(CharDir & "\Main\_" & TQChar.Name & "\Levels_World_World01.map-Renamed by Defiler", FileIO.DeleteDirectoryOption.DeleteAllContents)
                End If
                ' Copy then delete, rather than rename: player.chr must be copied before it is
                ' killed, or the existing character would be lost. The winsys files are optional
                ' and handled only when present.
                FileCopy(CharDir & "\Main\_" & TQChar.Name & "\player.chr", CharDir & "\Main\_" & TQChar.Name & "\player.existingcharacterbackup")
                If modOther.Exists(CharDir & "\Main\_" & TQChar.Name & "\winsys.dxb") = True Then
                    FileCopy(CharDir & "\Main\_" & TQChar.Name & "\winsys.dxb", CharDir & "\Main\_" & TQChar.Name & "\winsys.dxb.existingcharacterbackup")
                End If
                If modOther.Exists(CharDir & "\Main\_" & TQChar.Name & "\winsys.dxg") = True Then
                    FileCopy(CharDir & "\Main\_" & TQChar.Name & "\winsys.dxg", CharDir & "\Main\_" & TQChar.Name & "\winsys.dxg.existingcharacterbackup")
                End If
                Kill(CharDir & "\Main\_" & TQChar.Name & "\player.chr")
                If modOther.Exists(CharDir & "\Main\_" & TQChar.Name & "\winsys.dxb") = True Then
                    Kill(CharDir & "\Main\_" & TQChar.Name & "\winsys.dxb")
                End If
                If modOther.Exists(CharDir & "\Main\_" & TQChar.Name & "\winsys.dxg") = True Then
                    Kill(CharDir & "\Main\_" & TQChar.Name & "\winsys.dxg")
                End If
                ' The map folder is renamed with the replaced character's files, so the new
                ' player.chr does not start with the old character's map data.
                If modOther.Exists(CharDir & "\Main\_" & TQChar.Name & "\Levels_World_World01.map") = True Then
                    FileIO.FileSystem.MoveDirectory(CharDir & "\Main\_" & TQChar.Name & "\Levels_World_World01.map", CharDir & "\Main\_" & TQChar.Name & "\Levels_World_World01.map-Renamed by Defiler")
                End If
            End If
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while backing up existing files.", "(Copy To Main Quest Error)")
            Exit Sub
        End Try
        Try
            ' The Backup folder is deleted from the User side of the save root, not from the Main
            ' target; the confirmation prompt warns about this loss.
            If modOther.Exists(CharDir & "\User\_" & TQChar.Name & "\Backup") = True Then
                FileIO.FileSystem.DeleteDirectory(CharDir & "\User\_" & TQChar.Name & "\Backup", FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If
            ' The source is whatever TQChar.File points to, and it lands as player.chr in the Main
            ' folder created or cleared above.
            FileCopy(TQChar.File, CharDir & "\Main\_" & TQChar.Name & "\player.chr")
            ' Caravan files are copied only if they exist, under the fixed names winsys.dxb and
            ' winsys.dxg.
            If modOther.Exists(TQChar.GetCaravanFile1()) = True Then
                FileCopy(TQChar.GetCaravanFile1(), CharDir & "\Main\_" & TQChar.Name & "\winsys.dxb")
            End If
            If modOther.Exists(TQChar.GetCaravanFile2()) = True Then
                FileCopy(TQChar.GetCaravanFile2(), CharDir & "\Main\_" & TQChar.Name & "\winsys.dxg")
            End If
            ' From here on TQChar.File names the new Main copy, so the backup and the byte patch
            ' below act on the copy and leave the source untouched.
            TQChar.File = CharDir & "\Main\_" & TQChar.Name & "\player.chr"
            TQChar.BackupCharacter("mainquestcopybak")
            filehandle = FreeFile()
            bytMainQuest = 1
            FileOpen(filehandle, TQChar.File, OpenMode.Binary)
            ' Writes the single byte 1 (bytMainQuest is a Byte) at offset locMainQuest of the new
            ' copy. Binary mode positions are 1-based.
            FilePut(filehandle, bytMainQuest, TQChar.locMainQuest)
            FileClose(filehandle)
            If TQChar.IT = True Then
                TQChar.FixCaravanFiles("", False, "", True)
            End If
            If TQChar.IT = True Then
                MsgBox("All done!  Character transferred successfully.", MsgBoxStyle.Information, "Success!")
            Else
                MsgBox("Last Step (for those without the expansion):" & vbCrLf & "1)Load up the game, stop when you get to the main menu (do NOT select any of the menus!)." & vbCrLf & "2)Press alt+tab to minimize the game, load the Defiler/Defiler.NET/Portable.NET and click 'Patch Game', close the program used." & vbCrLf & "3)Go back to the game and load any characters you have modified into the game to resave them.  This only needs to be repeated if you modify a particular character again.", MsgBoxStyle.Information, "Last Step!")
            End If
            ' Disables the menu item after a successful transfer, so the same copy cannot be
            ' repeated straight away.
            mnuCharacterCopyToMainQuest.Enabled = False
            tmrFixMe.Tag = TQChar.File
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while copying new files.", "(Copy To Main Quest Error)")
        End Try
    End Sub

    ''' <summary>
    ''' Clones the loaded character into a sibling folder named _NewName. It builds a rewritten
    ''' player.tmp with the new name spliced in, copies the whole folder, then swaps player.tmp in
    ''' for the copied player.chr.
    ''' </summary>
    Private Sub mnuCharacterMakeACopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCharacterMakeACopy.Click
        Dim filehandle As Integer, tempfilehandle As Integer, CharName As String, filetopos As Long, bytOne As Byte, intNameLoc As Integer, hWnd As Long
        ' Unlike the main-quest copy, both game windows are checked here whatever TQChar.IT is.
        If Exists(TQChar.File) = False Then Exit Sub
        hWnd = FindWindow("Titan Quest", "Titan Quest")
        If hWnd <> 0 Then
            Call MsgBox("Titan Quest is currently running, this feature cannot be run while the character may be active!", MsgBoxStyle.Exclamation, "Game Running!")
            Exit Sub
        End If
        hWnd = FindWindow("Titan Quest: Immortal Throne", "Titan Quest: Immortal Throne")
        If hWnd <> 0 Then
            Call MsgBox("Titan Quest: Immortal Throne is currently running, this feature cannot be run while the character may be active!", MsgBoxStyle.Exclamation, "Game Running!")
            Exit Sub
        End If
        Call MsgBox("This feature is used to make a copy of the selected character (" & TQChar.Name & ").  It will leave your selected character fully intact and make a copy of it with the new character's name already edited for you in a directory created just for that character.  The character will also have it's unique ID cleared already, all you have to do is use the 'Patch Game' feature to be able to see it if you're playing regular Titan Quest, load it into the game, and resave it.  Enjoy! :)", MsgBoxStyle.Information, "Copy Description")
        CharName = InputBox("Enter a new character name below for the copy of your character, no longer than 14 characters containing only letters, numbers, spaces, and these symbols (-_+'), if you enter anything else you risk messing up your characters as I don't have code in to check this yet:" & vbCrLf & vbCrLf & "NOTE: To cancel this, leave the box below blank.  There will also be a backup of the character created (player.bak) if it doesn't already exist.", "Character Name", TQChar.Name)
        ' Only length is checked here. A cancelled InputBox returns an empty string, so an empty
        ' name ends the handler without a message, as the prompt promises.
        If Len(CharName) > 14 Then
            MsgBox("Character's name is too long, must be 14 characters or fewer!", MsgBoxStyle.Exclamation, "Name Error")
            Exit Sub
        End If
        If Len(CharName) < 1 Then
            Exit Sub
        End If
        ' Keeping the same name would make the target folder the source folder itself.
        If CharName = TQChar.Name Then
            Exit Sub
        End If
        Try
            TQChar.BackupCharacter("makeacopybak")
            filehandle = FreeFile()
            ' FreeFile returns the lowest unused number, and the first number is not open yet when
            ' this line runs. Calling FreeFile again would return the same value, so one is added
            ' to get a distinct handle.
            tempfilehandle = FreeFile() + 1
            FileOpen(filehandle, TQChar.File, OpenMode.Binary)
            FileOpen(tempfilehandle, TQChar.GetTempFile(), OpenMode.Binary)
            ' Bytes 1 through locCharName are copied unchanged, one at a time. Reads use explicit
            ' positions, while writes go to the temp file's current position.
            For filetopos = 1 To TQChar.locCharName
                FileGet(filehandle, bytOne, filetopos)
                FilePut(tempfilehandle, bytOne)
            Next filetopos
            ' These loops cover 16 bytes starting at locUniqueID and 20 bytes starting at
            ' locStreamData in the temp file, writing whatever byte is currently held in
            ' bytOne.
            For filetopos = TQChar.locUniqueID To TQChar.locUniqueID + 15
                FilePut(tempfilehandle, bytOne, filetopos)
            Next filetopos
            For filetopos = TQChar.locStreamData To TQChar.locStreamData + 19
                FilePut(tempfilehandle, bytOne, filetopos)
            Next filetopos
            ' Len returns an Integer, and FilePut writes an Integer as 4 bytes, so the name length
            ' fills locCharName-3 through locCharName and the text starts at locCharName+1.
            FilePut(tempfilehandle, Len(CharName), TQChar.locCharName - 3)
            intNameLoc = 1
            ' Each character takes two bytes: its code at odd offsets and a zero at even offsets.
            ' For "Ab" that is locCharName+1=65, +2=0, +3=98, +4=0.
            For filetopos = 1 To Len(CharName) * 2
                If filetopos Mod 2 = 0 Then
                    FilePut(tempfilehandle, CByte(0), TQChar.locCharName + filetopos)
                Else
                    FilePut(tempfilehandle, Asc(Mid$(CharName, intNameLoc, 1)), TQChar.locCharName + filetopos)
                    intNameLoc = intNameLoc + 1
                End If
            Next filetopos
            ' Copying resumes after the old name's 2*Len(Name) bytes, but writes continue right
            ' after the new name, so the file shifts by the length difference. Example: old name 5
            ' characters and new name 3 gives a tail read from locCharName+11 and written from
            ' locCharName+7, so the file is 4 bytes shorter.
            For filetopos = TQChar.locCharName + Len(TQChar.Name) * 2 + 1 To LOF(filehandle)
                FileGet(filehandle, bytOne, filetopos)
                FilePut(tempfilehandle, bytOne)
            Next filetopos
            FileClose(tempfilehandle)
            FileClose(filehandle)
            ' Both paths assume File ends in "\_Name\player.chr". For "C:\Save\_Bob\player.chr"
            ' (23 characters), the first Left removes 11 to give "C:\Save\_Bob". The second
            ' removes (3+2)+10 to give "C:\Save\", and appending "_Alice" gives "C:\Save\_Alice".
            FileIO.FileSystem.CopyDirectory(Strings.Left(TQChar.File, Len(TQChar.File) - Len("player.chr") - 1), Strings.Left(TQChar.File, Len(TQChar.File) - (Len(TQChar.Name) + 2) - Len("player.chr")) & "_" & CharName)
            ' The new character gets no inherited Backup folder, matching what the main-quest copy
            ' does for its source.
            If modOther.Exists(Strings.Left(TQChar.File, Len(TQChar.File) - (Len(TQChar.Name) + 2) - Len("player.chr")) & "_" & CharName & "\Backup") = True Then
                FileIO.FileSystem.DeleteDirectory(Strings.Left(TQChar.File, Len(TQChar.File) - (Len(TQChar.Name) + 2) - Len("player.chr")) & "_" & CharName & "\Backup", FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If
            ' The copied folder is expected to contain player.tmp, since the rewritten file was
            ' closed before the copy. It replaces the copied player.chr and is then removed from
            ' both folders.
            Kill(Strings.Left(TQChar.File, Len(TQChar.File) - (Len(TQChar.Name) + 2) - Len("player.chr")) & "_" & CharName & "\player.chr")
            FileCopy(Strings.Left(TQChar.File, Len(TQChar.File) - (Len(TQChar.Name) + 2) - Len("player.chr")) & "_" & CharName & "\player.tmp", Strings.Left(TQChar.File, Len(TQChar.File) - (Len(TQChar.Name) + 2) - Len("player.chr")) & "_" & CharName & "\player.chr")
            Kill(Strings.Left(TQChar.File, Len(TQChar.File) - (Len(TQChar.Name) + 2) - Len("player.chr")) & "_" & CharName & "\player.tmp")
            Kill(TQChar.GetTempFile())
            ' The new folder's path is passed so the caravan files fixed are the copy's, not the
            ' source's.
            If TQChar.IT = True Then
                TQChar.FixCaravanFiles(Strings.Left(TQChar.File, Len(TQChar.File) - (Len(TQChar.Name) + 2) - Len("player.chr")) & "_" & CharName, False, "", True)
            End If
            If TQChar.IT = False Then
                MsgBox("Last Step (for those without the expansion):" & vbCrLf & "1)Load up the game, stop when you get to the main menu (do NOT select any of the menus!)." & vbCrLf & "2)Press alt+tab to minimize the game, load the Defiler/Defiler.NET/Portable.NET and click 'Patch Game', close the program used." & vbCrLf & "3)Go back to the game and load any characters you have modified into the game to resave them.  This only needs to be repeated if you modify a particular character again.", MsgBoxStyle.Information, "Last Step!")
            End If
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred during copy process.", "(Make A Copy Error)")
        End Try
    End Sub

    ''' <summary>
    ''' Puts back the first-edit snapshots: player.ORIG, the map folder's -ORIG copy and
    ''' Backup-ORIG. Only player.ORIG is required. Each folder is restored only if its -ORIG copy
    ''' exists.
    ''' </summary>
    Private Sub mnuCharacterRestoreORIG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCharacterRestoreORIG.Click
        Try
            ' Cutting the last three characters turns "player.chr" into "player." so that "ORIG"
            ' makes "player.ORIG" in the same folder.
            If modOther.Exists(Strings.Left(TQChar.File, Len(TQChar.File) - 3) & "ORIG") = False Then
                MsgBox("A backup file needed for this operation (player.ORIG) was not found!  Cancelling operation.", MsgBoxStyle.Critical, "Error!")
                Exit Sub
            End If
            ' Replace strips the file name and leaves the character folder with its trailing
            ' backslash. This relies on "player.chr" not appearing anywhere else in the path.
            If modOther.Exists(Replace(TQChar.File, "player.chr", "") & "Levels_World_World01.map-ORIG") = False Then
                If MsgBox("A backup folder needed for this operation was not found!  This folder is not required, but you will have no map/quest data, continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Error!") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            If modOther.Exists(Replace(TQChar.File, "player.chr", "") & "Backup-ORIG") = False Then
                If MsgBox("A backup folder needed for this operation was not found!  This folder is not required, continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, "Error!") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            ' Two confirmations are required before anything is deleted. Every check above can
            ' only exit, never change files.
            If MsgBox("This feature is used for emergencies only.  The very first time you modify your character within this program, a backup is created of your character's backup folder, character file, and map/quest data (unless you edited the character with a Defiler version before 2.7.6, then it will be a backup of an edited character).  This feature is used to restore those backups and delete the modified files, essentially restoring your character to its original state before ever being edited (unless you had a version earlier than 2.7.6 and edited the character already).  Please make sure you know what you are doing before proceeding!  Continue with the restoration?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.Critical, "Character Restoration") = MsgBoxResult.No Then Exit Sub
            If MsgBox("Are you ABSOLUTELY sure you want to restore your original character with these created backups?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Character Restoration") = MsgBoxResult.No Then Exit Sub
            ' player.chr is replaced only if it currently exists. If it is missing, the .ORIG file
            ' is not copied in.
            If modOther.Exists(TQChar.File) = True Then
                Kill(TQChar.File)
                FileCopy(Strings.Left(TQChar.File, Len(TQChar.File) - 3) & "ORIG", TQChar.File)
            End If
            If modOther.Exists(Replace(TQChar.File, "player.chr", "") & "Levels_World_World01.map-ORIG") = True Then
                ' The live folder is deleted before the copy, so files added after the snapshot do
                ' not survive the restore.
                If modOther.Exists(Replace(TQChar.File, "player.chr", "") & "Levels_World_World01.map") = True Then
                    FileIO.FileSystem.DeleteDirectory(Replace(TQChar.File, "player.chr", "") & "Levels_World_World01.map", FileIO.DeleteDirectoryOption.DeleteAllContents)
                End If
                FileIO.FileSystem.CopyDirectory(Replace(TQChar.File, "player.chr", "") & "Levels_World_World01.map-ORIG", Replace(TQChar.File, "player.chr", "") & "Levels_World_World01.map")
            End If
            If modOther.Exists(Replace(TQChar.File, "player.chr", "") & "Backup-ORIG") = True Then
                If modOther.Exists(Replace(TQChar.File, "player.chr", "") & "Backup") = True Then
                    FileIO.FileSystem.DeleteDirectory(Replace(TQChar.File, "player.chr", "") & "Backup", FileIO.DeleteDirectoryOption.DeleteAllContents)
                End If
                FileIO.FileSystem.CopyDirectory(Replace(TQChar.File, "player.chr", "") & "Backup-ORIG", Replace(TQChar.File, "player.chr", "") & "Backup")
            End If
            ' Set only after all restores succeed, so a failed restore leaves the Tag unchanged.
            tmrFixMe.Tag = TQChar.File
            MsgBox("ORIG backup restoration was completed successfully for " & TQChar.Name & "!  Character will now be reloaded.", MsgBoxStyle.Information, "Success!")
        Catch ex As Exception
            ErrorEvent(ex, "Error occurred while restoring ORIG file backup.", "(Character ORIG Restoration Error)")
        End Try
    End Sub
End Class
