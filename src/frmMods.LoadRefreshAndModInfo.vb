Partial Public Class frmMods
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This checkbox and the next form a pair that load refuses to leave both checked; when both
    ''' are checked it clears the no-artifact-ingredients one.
    ''' </summary>
    Friend WithEvents chkITBmanRemoveUncommonItems As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Runs three independent Try blocks in a fixed order: show versions and paths and add or
    ''' remove the tabs, then run one refresh and check backups and the conflicting pair, then load
    ''' profiles. Each block reports its own failure through ErrorEvent and the next block still
    ''' runs, so a bad game path does not stop profiles from loading.
    ''' </summary>
    Private Sub frmMods_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = frmMain.Icon
        ' Loop counter for the profile copy; as a Short it overflows past 32767 entries, and that
        ' exception is caught by the profile block's handler.
        Dim x As Short
        ' Declared without a type, so it is an Object that first holds the file text and then the
        ' String array that Split returns.
        Dim arrModProfiles
        'refresh versions in title
        Try
            ' A version of "N/A" is the value the checks below treat as no installed version.
            Me.Text = "Mods [TQ v" & frmMain.TQChar.Version & "] [IT v" & frmMain.TQChar.ITVersion & "]"
            ' The doubled quotes wrap the path in quotation marks, so a path with spaces, or an
            ' empty one, is visible as such in the label.
            lblPathInfo.Text = "Titan Quest path is """ & frmMain.strGameDir & """"
            ' The expansion line is added only when an expansion path is set; an empty path leaves
            ' the label showing the base game path alone.
            If frmMain.strITGameDir <> "" Then
                lblPathInfo.Text = lblPathInfo.Text & vbNewLine & "Immortal Throne path is """ & frmMain.strITGameDir & """"
            End If
            ' Uses Or, not OrElse, so all three tests are evaluated even when the path is empty. A
            ' page that fails is removed outright rather than disabled, and the user is told why.
            If frmMain.TQChar.Version = "N/A" Or frmMain.strGameDir = "" Or Not Exists(frmMain.strGameDir) Then
                tabMain.TabPages.Remove(TQ)
                tabMain.SelectedIndex = -1
                MsgBox("You must have a game version and game path for Titan Quest set before you can use mods for it, they will be disabled until you do.", MsgBoxStyle.Information, "Game Version")
            Else
                ' The page may already be gone from an earlier pass, so it is put back at the
                ' front only when IndexOf reports it missing, which avoids a duplicate insert.
                If tabMain.TabPages.IndexOf(TQ) = -1 Then
                    tabMain.TabPages.Insert(0, TQ)
                End If
            End If
            ' Selects the first page; the expansion branch below then moves the selection to index
            ' 1 when the expansion page is kept, so the expansion tab is shown first whenever it
            ' is usable.
            tabMain.SelectedIndex = 0
            ' Unlike the base game, a missing expansion setup removes the page silently, with no
            ' message.
            If frmMain.TQChar.ITVersion = "N/A" Or frmMain.strITGameDir = "" Or Not Exists(frmMain.strITGameDir) Then
                tabMain.TabPages.Remove(IT)
            Else
                If tabMain.TabPages.IndexOf(IT) = -1 Then
                    tabMain.TabPages.Insert(1, IT)
                End If
                tabMain.SelectedIndex = 1
            End If
        Catch ex As Exception
            ' Reports the failure and lets load continue with the backup and profile blocks below.
            ErrorEvent(ex, "Failed to load current versions.", "(Mods Screen Startup Error)", Nothing)
        End Try
        'for TQ, with the file-based mod system there is less robust reporting on what mods are active, due to this checks on them are limited
        Try
            ' Runs one refresh right away, so the pages are enabled or disabled and the mod checks
            ' have run before the backup and conflict checks read the form, rather than waiting
            ' for the first timer tick.
            tmrRefresh_Tick(Me, e)
            'check for backups
            If Exists(frmMain.strGameDir & "\Game.bak") Then mnuMainRestoreFiles.Enabled = True
            If Exists(frmMain.strGameDir & "\Engine.bak") Then mnuMainRestoreFiles.Enabled = True
            If Exists(frmMain.strGameDir & "\Titan Quest.bak") Then mnuMainRestoreFiles.Enabled = True
            If Exists(frmMain.strGameDir & "\Titan QuestD.bak") Then mnuMainRestoreFiles.Enabled = True
            ' The same test for the expansion folder, which has its own executable backup name.
            If Exists(frmMain.strITGameDir & "\Game.bak") Then mnuMainRestoreFiles.Enabled = True
            If Exists(frmMain.strITGameDir & "\Engine.bak") Then mnuMainRestoreFiles.Enabled = True
            If Exists(frmMain.strITGameDir & "\Tqit.bak") Then mnuMainRestoreFiles.Enabled = True
            ' The conflict rule is that these two mods may not both be checked. When they are, the
            ' user is warned and the no-artifact-ingredients box is the one cleared, leaving the
            ' uncommon-items one active.
            If chkITBmanNoArtifactIngredients.Checked And chkITBmanRemoveUncommonItems.Checked Then
                MsgBox("Conflicting mods were found:" & vbNewLine & "Tolvar's 'No Artifact Ingredients'" & vbNewLine & "Tolvar's 'Remove UnCommon (Yellow) Items'" & vbNewLine & vbNewLine & "These two mods when active cause crashes when attempting to create an artifact, they are no longer allowed to both be active at the same time.  One will be disabled for you.", MsgBoxStyle.Exclamation, "Conflicting Mods")
                ' The refresh timer is stopped while the box is cleared and restarted straight
                ' after, so the periodic refresh is paused across the state change.
                tmrRefresh.Enabled = False
                chkITBmanNoArtifactIngredients.Checked = False
                tmrRefresh.Enabled = True
            End If
        Catch ex As Exception
            ErrorEvent(ex, "Failed to check for backed up files or conflicting mods.", "(Mods Screen Init Error)", Nothing)
        End Try
        Try
            'load mod profiles
            If Exists("ModProfiles.dat") Then
                arrModProfiles = FileIO.FileSystem.ReadAllText("ModProfiles.dat")
                ' Splits on CR LF. For example, the text "A", CR LF, "B", CR LF gives three
                ' entries "A", "B" and "", so UBound is 2 and the array gets three slots; a file
                ' with no line break gives one entry.
                arrModProfiles = Split(arrModProfiles, vbNewLine)
                ' Sizes the field to the same bound as the split result, so the loop copies every
                ' entry into a typed String array.
                ReDim strModProfiles(UBound(arrModProfiles))
                For x = 0 To UBound(arrModProfiles)
                    strModProfiles(x) = arrModProfiles(x)
                Next
            End If
            ' Called even when the file is missing, with strModProfiles left as it was.
            RefreshProfiles()
        Catch ex As Exception
            ErrorEvent(ex, "Failed to load mod profiles.", "(Mods Screen Profile Load Error)", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A public entry point so other code can force an immediate refresh without waiting for the
    ''' timer; it passes Nothing as the event arguments, which the tick never reads.
    ''' </summary>
    Public Sub RefreshTimer()
        Call tmrRefresh_Tick(Me, Nothing)
    End Sub

    ''' <summary>
    ''' One refresh pass. If either game window exists, both pages are disabled and the warning
    ''' timer is started. Otherwise each page is enabled and its mods checked when its version and
    ''' path are valid, or disabled when they are not.
    ''' </summary>
    Private Sub tmrRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRefresh.Tick
        Dim lngTQWindow As Long, lngITWindow As Long
        ' Stopped for the pass, so no further tick fires until the pass ends.
        tmrRefresh.Enabled = False
        Try
            ' The Win32 FindWindow call matches both the window class and the title, and returns a
            ' nonzero handle when such a window exists or 0 when none does.
            lngTQWindow = FindWindow("Titan Quest", "Titan Quest")
            lngITWindow = FindWindow("Titan Quest: Immortal Throne", "Titan Quest: Immortal Throne")
            ' Either game running is enough to lock both pages, so mods are only changed while the
            ' game is closed.
            If lngTQWindow <> 0 Or lngITWindow <> 0 Then 'game is running
                'disable game version tabs
                If tabMain.TabPages.IndexOf(TQ) <> -1 Then
                    tabMain.TabPages(tabMain.TabPages.IndexOf(TQ)).Enabled = False
                End If
                If tabMain.TabPages.IndexOf(IT) <> -1 Then
                    tabMain.TabPages(tabMain.TabPages.IndexOf(IT)).Enabled = False
                End If
                tmrWarning.Enabled = True
                ' Returns with tmrRefresh still stopped, because the restart at the end is
                ' skipped; only tmrWarning keeps running after this point.
                Exit Sub
            End If
            ' Applies the same validity test as load, but here a failing page is only disabled,
            ' and the IndexOf guard covers a page that load already removed.
            If frmMain.TQChar.Version = "N/A" Or frmMain.strGameDir = "" Or Not Exists(frmMain.strGameDir) Then
                If tabMain.TabPages.IndexOf(TQ) <> -1 Then
                    tabMain.TabPages(tabMain.TabPages.IndexOf(TQ)).Enabled = False
                End If
            Else
                If tabMain.TabPages.IndexOf(TQ) <> -1 Then
                    tabMain.TabPages(tabMain.TabPages.IndexOf(TQ)).Enabled = True
                End If
                ' The base game's mod check runs only when its version and path are valid.
                CheckTQMods()
            End If
            If frmMain.TQChar.ITVersion = "N/A" Or frmMain.strITGameDir = "" Or Not Exists(frmMain.strITGameDir) Then
                If tabMain.TabPages.IndexOf(IT) <> -1 Then
                    tabMain.TabPages(tabMain.TabPages.IndexOf(IT)).Enabled = False
                End If
            Else
                If tabMain.TabPages.IndexOf(IT) <> -1 Then
                    tabMain.TabPages(tabMain.TabPages.IndexOf(IT)).Enabled = True
                End If
                ' Likewise, the expansion's mod check runs only on a valid setup.
                CheckITMods()
            End If
        Catch ex As Exception
            ' After a reported error, execution falls through to the lines below, so the timer is
            ' still restarted.
            ErrorEvent(ex, "Error occurred while trying to refresh mods.", "(Refresh Timer Error)", Nothing)
        End Try
        ' Reached after a normal pass or a caught exception, which keeps the polling alive; it is
        ' not reached from the game-running return above.
        tmrRefresh.Enabled = True
    End Sub

    ''' <summary>
    ''' Each mod label handler shows a fixed information box with the mod type and a description;
    ''' none of them reads or changes any form state.
    ''' </summary>
    Private Sub lblITSSUndoMasteryAnytime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITSSUndoMasteryAnytime.Click
        MsgBox("Mod Type: Executable" & vbNewLine & "Description: Makes the 'Undo Mastery Selection' button always available to use on the skills screen in the game.  This allows you to pick a new mastery at any time you wish, remember to buyback your skills first otherwise they will still be available even after picking a new mastery.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITSSDisableZeusSpeech_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITSSDisableZeusSpeech.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Disables the speech Zeus gives after defeating Typhon.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITSSMoneyNeverGoesDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITSSMoneyNeverGoesDown.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: This makes your money never drop when buying things.  When you sell or pick up money it will still go up however.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITSSUnlimitedHealthPlayerMonsters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITSSUnlimitedHealthPlayerMonsters.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Makes you and monsters invincible.  A player-only version is planned for a later release.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITSSUnlimitedEnergyPlayerMonsters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITSSUnlimitedEnergyPlayerMonsters.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Makes you and monsters never run out of energy.  A player-only version is planned for a later release.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITSSRemoveSkillCooldown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITSSRemoveSkillCooldown.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Remove the cooldown for your skills.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITBmanPotionStacking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITBmanPotionStacking.Click
        ' The expansion text covers scrolls as well as potions, unlike the base game text further
        ' down.
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Allows you to stack your potions and scrolls infinitely in one stack for each potion or scroll type.  Note that existing stacks must be dropped and picked up again to restack them.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    ''' <summary>
    ''' The expansion text also mentions the tombstone, which the base game version below leaves
    ''' out.
    ''' </summary>
    Private Sub lblITSSRemoveDeathPenalty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITSSRemoveDeathPenalty.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Remove experience penalty you receive from dying.  Also removes the tombstone normally placed when you die.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITSSIgnoreItemRequirements_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITSSIgnoreItemRequirements.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Forces the game to ignore item requirements when checking if something can be worn by you.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITSSNoArtifactIngredients_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITSSNoArtifactIngredients.Click
        MsgBox("Mod Type: Executable" & vbNewLine & "Description: Allows you to create artifacts without having the required reagents.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITBmanRelicsInUniques_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITBmanRelicsInUniques.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Allows you to place relics/charms in epic (blue) and legendary (purple) items.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITBmanShowDamage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITBmanShowDamage.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: When 'Show Criticals' is checked within the game and this mod is active, all damage will be shown whether it was a critical hit or not.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITBmanFlyingBodies_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITBmanFlyingBodies.Click
        ' The message states that only one of the two flying-bodies mods may be active; this
        ' handler only shows the message and checks nothing.
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Makes guys fly when you hit them!" & vbNewLine & vbNewLine & "NOTE: BelsaRia's Lesser Flying Bodies mod is a modified version of this mod.  As such only one mod can be active at any given time.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITBmanRelicsAreRelative_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITBmanRelicsAreRelative.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Allows you to combine relics/charms of any type to complete a relic.  This can be used to help clean up unused or useless relics/charms and complete some good ones that you can use.  The relic/charm you pick up will be converted into the relic/charm you combine it with.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITBmanRelicsInAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITBmanRelicsInAll.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Allows you to place relics/charms into any item type (except artifacts).", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITBmanRockinCriticals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITBmanRockinCriticals.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Causes the screen to shake when you get critical hits on enemies.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITBmanNoArtifactIngredients_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITBmanNoArtifactIngredients.Click
        ' Its crash warning is the reason for the conflict rule in load, which clears this mod's
        ' checkbox when the uncommon-items mod is also checked.
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Allows you to create artifacts without having the required reagents.  It is recommended that you save your character before and after attempting to create the artifact, as this mod is known to cause crashes sometimes.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITBmanRemoveBrokenItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITBmanRemoveBrokenItems.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Removes the broken (grey) items from both chests and monsters.  This will make the monsters tougher as they will be wearing items of higher quality than normal.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITBmanRemoveCommonItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITDortadorRemoveCommonItems.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Removes the broken (grey) and common (white) items from both chests and monsters.  This will make the monsters tougher as they will be wearing items of higher quality than normal.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITBmanRemoveUncommonItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITDortadorRemoveUncommonItems.Click
        ' This is the other half of the pair that load refuses to leave both checked; when both
        ' are checked, this one is kept.
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Removes the uncommon (yellow) items from both chests and monsters.  This will make the monsters tougher as they will be wearing items of higher quality than normal.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITBmanUniqueChanceMultiplier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITDortadorUniqueChanceMultiplier.Click
        ' This multiplier applies to monsters, while the Raven chance multiplier further down
        ' applies to chests and monster orbs.
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Multiplies the already existing chance of a unique item being created by the entered value on a monster.  This will make the monsters in the game notably more difficult.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITBmanShowItemsToggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITDortadorShowItemsToggle.Click
        MsgBox("Mod Type: Executable" & vbNewLine & "Description: Turns the in-game 'Show Items' or 'Filter Key' into a toggle.  Simply press it once to always display items, or once to turn it off rather than holding it down.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITBmanShowPetDamage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITBmanShowPetDamage.Click
        ' Its text makes it depend on the show-damage mod being active as well; nothing here
        ' enforces that pairing.
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: When 'Show Criticals' is checked within the game and both this mod and Tolvar's 'Show All Damage' mod are active, all pet damage will be shown.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITRavenExperienceMultiplier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITRavenExperienceMultiplier.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Multiplies the amount of experience you get from killing monsters and completing quests.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITRavenStatsPerLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITRavenStatsPerLevel.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Changes the # of stat points you gain per level up.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITRavenSkillsPerLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITRavenSkillsPerLevel.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Changes the # of skill points you gain per level up.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITRavenChanceMultiplier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITRavenChanceMultiplier.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Multiplies the already existing chance of a unique item being created by the entered value from a chest or monster orb.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITRavenChestItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITRavenChestItems.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Increases the # of items that are generated in a chest by the entered value.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITMaxSoundFreezeTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITMaxSoundFreezeTime.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Freezes the time of day to the entered value.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblITNoGoldDrops_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblITNoGoldDrops.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Stops gold from dropping.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblSSPermanentPatchGame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSSPermanentPatchGame.Click
        ' Described as the file-patch form of the 'Patch Game' action, so it changes game files
        ' rather than memory.
        MsgBox("Mod Type: Executable" & vbNewLine & "Description: A file patch version of the 'Patch Game' memory hack, this makes your game permanently patched so you never have to use TQ Vault Monitor or 'Patch Game' after making changes to your characters.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblSSUndoMasteryAnytime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSSUndoMasteryAnytime.Click
        MsgBox("Mod Type: Executable" & vbNewLine & "Description: Makes the 'Undo Mastery Selection' button always available to use on the skills screen in the game.  This allows you to pick a new mastery at any time you wish, remember to buyback your skills first otherwise they will still be available even after picking a new mastery.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    ''' <summary>
    ''' The same text as the expansion version above; the base game and expansion handlers are kept
    ''' separate per label.
    ''' </summary>
    Private Sub lblSSDisableZeusSpeech_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSSDisableZeusSpeech.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Disables the speech Zeus gives after defeating Typhon.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblSSMoneyNeverGoesDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSSMoneyNeverGoesDown.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: This makes your money never drop when buying things.  When you sell or pick up money it will still go up however.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblSSUnlimitedHealthPlayerMonsters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSSUnlimitedHealthPlayerMonsters.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Makes you and monsters invincible.  A player-only version is planned for a later release.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblSSUnlimitedEnergyPlayerMonsters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSSUnlimitedEnergyPlayerMonsters.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Makes you and monsters never run out of energy.  A player-only version is planned for a later release.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblSSRemoveSkillCooldown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSSRemoveSkillCooldown.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Remove the cooldown for your skills.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblSSRemoveDeathPenalty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSSRemoveDeathPenalty.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Remove experience penalty you receive from dying.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblSSIgnoreItemRequirements_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSSIgnoreItemRequirements.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Forces the game to ignore item requirements when checking if something can be worn by you.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblSSAllowDecreaseMastery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSSAllowDecreaseMastery.Click
        ' The only mod here listed as both Executable and DLL.
        MsgBox("Mod Type: Executable & DLL" & vbNewLine & "Description: Allows you to buyback skills from your mastery.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblBmanPotionStacking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanPotionStacking.Click
        ' The base game version of potion stacking; its text mentions potions only.
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Allows you to stack your potions infinitely in one stack for each potion type.  Note that existing stacks must be dropped and picked up again to restack them.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblBmanRelicsInUniques_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanRelicsInUniques.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Allows you to place relics/charms in epic (blue) and legendary (purple) items.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblBmanShowDamage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanShowDamage.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: When 'Show Criticals' is checked within the game and this mod is active, all damage will be shown whether it was a critical hit or not.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblBmanFlyingBodies_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanFlyingBodies.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Makes guys fly when you hit them!", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblBmanRelicsAreRelative_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanRelicsAreRelative.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Allows you to combine relics/charms of any item to complete a relic.  This can be used to help clean up unused or useless relics/charms and complete some good ones that you can use.  The relic/charm you pick up will be converted into the relic/charm you combine it with.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblBmanRelicsInAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanRelicsInAll.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Allows you to place relics/charms into any item type.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblBmanRockinCriticals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanRockinCriticals.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Causes the screen to shake when you get critical hits on enemies.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblBmanRemoveBrokenItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanRemoveBrokenItems.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Removes the broken (grey) items from both chests and monsters.  This will make the monsters tougher as they will be wearing items of higher quality than normal.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblBmanShowPetDamage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBmanShowPetDamage.Click
        ' Carries the same show-damage dependency as the expansion version, again only as text.
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: When 'Show Criticals' is checked within the game and both this mod and Tolvar's 'Show All Damage' mod are active, all pet damage will be shown.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblRavenExperienceMultiplier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRavenExperienceMultiplier.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Multiplies the amount of experience you get from killing monsters and completing quests.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblRavenStatsPerLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRavenStatsPerLevel.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Changes the # of stat points you gain per level up.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblRavenSkillsPerLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRavenSkillsPerLevel.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Changes the # of skill points you gain per level up.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblRavenChanceMultiplier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRavenChanceMultiplier.Click
        ' The "entered value" it mentions is not read by this handler, which only displays the
        ' description.
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Multiplies the already existing chance of a unique item being created by the entered value from a chest or monster orb.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    Private Sub lblRavenChestItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRavenChestItems.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Increases the # of items that are generated in a chest by the entered value.", MsgBoxStyle.Information, "Mod Information")
    End Sub

    ''' <summary>
    ''' The last base game handler; like the rest, it only displays text and touches no state.
    ''' </summary>
    Private Sub lblMaxSoundFreezeTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMaxSoundFreezeTime.Click
        MsgBox("Mod Type: DLL" & vbNewLine & "Description: Freezes the time of day to the entered value.", MsgBoxStyle.Information, "Mod Information")
    End Sub
End Class
