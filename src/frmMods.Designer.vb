Partial Class frmMods
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list (its timers stop with it).
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStripMain = New System.Windows.Forms.MenuStrip()
        Me.mnuMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSelectProfile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProfile = New System.Windows.Forms.ToolStripComboBox()
        Me.mnuMainRestoreFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainRestoreAdvanced = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMainProfiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainProfilesAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainProfilesAddBoth = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainProfilesRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMainProfilesImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainProfilesExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMainClearTQMods = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainClearITMods = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMainCreateBackups = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMainClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.TQ = New System.Windows.Forms.TabPage()
        Me.IT = New System.Windows.Forms.TabPage()
        Me.fraBelsaRia = New System.Windows.Forms.GroupBox()
        Me.chkSSUndoMasteryAnytime = New System.Windows.Forms.CheckBox()
        Me.lblSSUndoMasteryAnytime = New System.Windows.Forms.Label()
        Me.chkSSAllowDecreaseMastery = New System.Windows.Forms.CheckBox()
        Me.lblSSAllowDecreaseMastery = New System.Windows.Forms.Label()
        Me.chkSSIgnoreItemRequirements = New System.Windows.Forms.CheckBox()
        Me.lblSSIgnoreItemRequirements = New System.Windows.Forms.Label()
        Me.chkSSRemoveDeathPenalty = New System.Windows.Forms.CheckBox()
        Me.lblSSRemoveDeathPenalty = New System.Windows.Forms.Label()
        Me.chkSSRemoveSkillCooldown = New System.Windows.Forms.CheckBox()
        Me.lblSSRemoveSkillCooldown = New System.Windows.Forms.Label()
        Me.chkSSUnlimitedEnergyPlayerMonsters = New System.Windows.Forms.CheckBox()
        Me.lblSSUnlimitedEnergyPlayerMonsters = New System.Windows.Forms.Label()
        Me.chkSSUnlimitedHealthPlayerMonsters = New System.Windows.Forms.CheckBox()
        Me.lblSSUnlimitedHealthPlayerMonsters = New System.Windows.Forms.Label()
        Me.chkSSMoneyNeverGoesDown = New System.Windows.Forms.CheckBox()
        Me.lblSSMoneyNeverGoesDown = New System.Windows.Forms.Label()
        Me.chkSSDisableZeusSpeech = New System.Windows.Forms.CheckBox()
        Me.lblSSDisableZeusSpeech = New System.Windows.Forms.Label()
        Me.chkSSPermanentPatchGame = New System.Windows.Forms.CheckBox()
        Me.lblSSPermanentPatchGame = New System.Windows.Forms.Label()
        Me.fraRaven = New System.Windows.Forms.GroupBox()
        Me.chkRavenChanceMultiplier = New System.Windows.Forms.CheckBox()
        Me.lblRavenChanceMultiplier = New System.Windows.Forms.Label()
        Me.chkRavenChestItems = New System.Windows.Forms.CheckBox()
        Me.lblRavenChestItems = New System.Windows.Forms.Label()
        Me.chkRavenExperienceMultiplier = New System.Windows.Forms.CheckBox()
        Me.lblRavenExperienceMultiplier = New System.Windows.Forms.Label()
        Me.chkRavenStatsPerLevel = New System.Windows.Forms.CheckBox()
        Me.lblRavenStatsPerLevel = New System.Windows.Forms.Label()
        Me.chkRavenSkillsPerLevel = New System.Windows.Forms.CheckBox()
        Me.lblRavenSkillsPerLevel = New System.Windows.Forms.Label()
        Me.fraBman = New System.Windows.Forms.GroupBox()
        Me.chkBmanPotionStacking = New System.Windows.Forms.CheckBox()
        Me.lblBmanPotionStacking = New System.Windows.Forms.Label()
        Me.chkBmanRelicsInUniques = New System.Windows.Forms.CheckBox()
        Me.lblBmanRelicsInUniques = New System.Windows.Forms.Label()
        Me.chkBmanRelicsInAll = New System.Windows.Forms.CheckBox()
        Me.lblBmanRelicsInAll = New System.Windows.Forms.Label()
        Me.chkBmanRelicsAreRelative = New System.Windows.Forms.CheckBox()
        Me.lblBmanRelicsAreRelative = New System.Windows.Forms.Label()
        Me.chkBmanRemoveBrokenItems = New System.Windows.Forms.CheckBox()
        Me.lblBmanRemoveBrokenItems = New System.Windows.Forms.Label()
        Me.chkBmanShowDamage = New System.Windows.Forms.CheckBox()
        Me.lblBmanShowDamage = New System.Windows.Forms.Label()
        Me.chkBmanShowPetDamage = New System.Windows.Forms.CheckBox()
        Me.lblBmanShowPetDamage = New System.Windows.Forms.Label()
        Me.chkBmanFlyingBodies = New System.Windows.Forms.CheckBox()
        Me.lblBmanFlyingBodies = New System.Windows.Forms.Label()
        Me.chkBmanRockinCriticals = New System.Windows.Forms.CheckBox()
        Me.lblBmanRockinCriticals = New System.Windows.Forms.Label()
        Me.fraDortador = New System.Windows.Forms.GroupBox()
        Me.chkDortadorPotionStacking = New System.Windows.Forms.CheckBox()
        Me.lblDortadorPotionStacking = New System.Windows.Forms.Label()
        Me.chkDortadorRelicsInUniques = New System.Windows.Forms.CheckBox()
        Me.lblDortadorRelicsInUniques = New System.Windows.Forms.Label()
        Me.chkDortadorRelicsInAll = New System.Windows.Forms.CheckBox()
        Me.lblDortadorRelicsInAll = New System.Windows.Forms.Label()
        Me.chkDortadorRelicsAreRelative = New System.Windows.Forms.CheckBox()
        Me.lblDortadorRelicsAreRelative = New System.Windows.Forms.Label()
        Me.chkDortadorRemoveBrokenItems = New System.Windows.Forms.CheckBox()
        Me.lblDortadorRemoveBrokenItems = New System.Windows.Forms.Label()
        Me.chkDortadorShowDamage = New System.Windows.Forms.CheckBox()
        Me.lblDortadorShowDamage = New System.Windows.Forms.Label()
        Me.chkDortadorShowPetDamage = New System.Windows.Forms.CheckBox()
        Me.lblDortadorShowPetDamage = New System.Windows.Forms.Label()
        Me.chkDortadorFlyingBodies = New System.Windows.Forms.CheckBox()
        Me.lblDortadorFlyingBodies = New System.Windows.Forms.Label()
        Me.chkDortadorRockinCriticals = New System.Windows.Forms.CheckBox()
        Me.lblDortadorRockinCriticals = New System.Windows.Forms.Label()
        Me.fraTeamAGRU = New System.Windows.Forms.GroupBox()
        Me.chkNoGoldDrops = New System.Windows.Forms.CheckBox()
        Me.lblNoGoldDrops = New System.Windows.Forms.Label()
        Me.fraMaxSound = New System.Windows.Forms.GroupBox()
        Me.chkMaxSoundFreezeTime = New System.Windows.Forms.CheckBox()
        Me.lblMaxSoundFreezeTime = New System.Windows.Forms.Label()
        Me.fraPelvaZo = New System.Windows.Forms.GroupBox()
        Me.chkPelvaZoFreezeTime = New System.Windows.Forms.CheckBox()
        Me.lblPelvaZoFreezeTime = New System.Windows.Forms.Label()
        Me.fraSeldeVik = New System.Windows.Forms.GroupBox()
        Me.fraITBelsaRia = New System.Windows.Forms.GroupBox()
        Me.chkITSSUndoMasteryAnytime = New System.Windows.Forms.CheckBox()
        Me.lblITSSUndoMasteryAnytime = New System.Windows.Forms.Label()
        Me.lblD2DSSITUndoMasteryAnytime = New System.Windows.Forms.Label()
        Me.chkITSSIgnoreItemRequirements = New System.Windows.Forms.CheckBox()
        Me.lblITSSIgnoreItemRequirements = New System.Windows.Forms.Label()
        Me.chkITSSRemoveDeathPenalty = New System.Windows.Forms.CheckBox()
        Me.lblITSSRemoveDeathPenalty = New System.Windows.Forms.Label()
        Me.chkITSSRemoveSkillCooldown = New System.Windows.Forms.CheckBox()
        Me.lblITSSRemoveSkillCooldown = New System.Windows.Forms.Label()
        Me.chkITSSUnlimitedEnergyPlayerMonsters = New System.Windows.Forms.CheckBox()
        Me.lblITSSUnlimitedEnergyPlayerMonsters = New System.Windows.Forms.Label()
        Me.chkITSSUnlimitedHealthPlayerMonsters = New System.Windows.Forms.CheckBox()
        Me.lblITSSUnlimitedHealthPlayerMonsters = New System.Windows.Forms.Label()
        Me.chkITSSMoneyNeverGoesDown = New System.Windows.Forms.CheckBox()
        Me.lblITSSMoneyNeverGoesDown = New System.Windows.Forms.Label()
        Me.chkITSSDisableZeusSpeech = New System.Windows.Forms.CheckBox()
        Me.lblITSSDisableZeusSpeech = New System.Windows.Forms.Label()
        Me.chkITSSNoArtifactIngredients = New System.Windows.Forms.CheckBox()
        Me.lblITSSNoArtifactIngredients = New System.Windows.Forms.Label()
        Me.lblD2DITSSNoArtifactIngredients = New System.Windows.Forms.Label()
        Me.chkITSSDisplayAnger = New System.Windows.Forms.CheckBox()
        Me.lblITSSDisplayAnger = New System.Windows.Forms.Label()
        Me.chkITSSLesserFlyingBodies = New System.Windows.Forms.CheckBox()
        Me.lblITSSLesserFlyingBodies = New System.Windows.Forms.Label()
        Me.chkITSSAllBags = New System.Windows.Forms.CheckBox()
        Me.lblITSSAllBags = New System.Windows.Forms.Label()
        Me.lblAllBagsDirections = New System.Windows.Forms.Label()
        Me.chkITSSRemoveReclaimCost = New System.Windows.Forms.CheckBox()
        Me.lblITSSRemoveReclaimCost = New System.Windows.Forms.Label()
        Me.chkITSSRemoveGoldCost = New System.Windows.Forms.CheckBox()
        Me.lblITSSRemoveGoldCost = New System.Windows.Forms.Label()
        Me.fraITDortador = New System.Windows.Forms.GroupBox()
        Me.chkITBmanPotionStacking = New System.Windows.Forms.CheckBox()
        Me.lblITBmanPotionStacking = New System.Windows.Forms.Label()
        Me.chkITBmanRelicsInUniques = New System.Windows.Forms.CheckBox()
        Me.lblITBmanRelicsInUniques = New System.Windows.Forms.Label()
        Me.chkITBmanRelicsInAll = New System.Windows.Forms.CheckBox()
        Me.lblITBmanRelicsInAll = New System.Windows.Forms.Label()
        Me.chkITBmanRelicsAreRelative = New System.Windows.Forms.CheckBox()
        Me.lblITBmanRelicsAreRelative = New System.Windows.Forms.Label()
        Me.chkITBmanRemoveBrokenItems = New System.Windows.Forms.CheckBox()
        Me.lblITBmanRemoveBrokenItems = New System.Windows.Forms.Label()
        Me.chkITBmanRemoveCommonItems = New System.Windows.Forms.CheckBox()
        Me.lblITDortadorRemoveCommonItems = New System.Windows.Forms.Label()
        Me.chkITBmanRemoveUncommonItems = New System.Windows.Forms.CheckBox()
        Me.lblITDortadorRemoveUncommonItems = New System.Windows.Forms.Label()
        Me.chkITBmanNoArtifactIngredients = New System.Windows.Forms.CheckBox()
        Me.lblITBmanNoArtifactIngredients = New System.Windows.Forms.Label()
        Me.chkITBmanUniqueChanceMultiplier = New System.Windows.Forms.CheckBox()
        Me.lblITDortadorUniqueChanceMultiplier = New System.Windows.Forms.Label()
        Me.chkITBmanShowDamage = New System.Windows.Forms.CheckBox()
        Me.lblITBmanShowDamage = New System.Windows.Forms.Label()
        Me.chkITBmanShowPetDamage = New System.Windows.Forms.CheckBox()
        Me.lblITBmanShowPetDamage = New System.Windows.Forms.Label()
        Me.chkITBmanFlyingBodies = New System.Windows.Forms.CheckBox()
        Me.lblITBmanFlyingBodies = New System.Windows.Forms.Label()
        Me.chkITBmanRockinCriticals = New System.Windows.Forms.CheckBox()
        Me.lblITBmanRockinCriticals = New System.Windows.Forms.Label()
        Me.chkITBmanShowHidden = New System.Windows.Forms.CheckBox()
        Me.lblITBmanShowHidden = New System.Windows.Forms.Label()
        Me.chkITBmanShowItemsToggle = New System.Windows.Forms.CheckBox()
        Me.lblITDortadorShowItemsToggle = New System.Windows.Forms.Label()
        Me.lblD2DITBmanShowItemsToggle = New System.Windows.Forms.Label()
        Me.chkITDortadorPotionStacking = New System.Windows.Forms.CheckBox()
        Me.lblITDortadorPotionStacking = New System.Windows.Forms.Label()
        Me.chkITDortadorRelicsInUniques = New System.Windows.Forms.CheckBox()
        Me.lblITDortadorRelicsInUniques = New System.Windows.Forms.Label()
        Me.chkITDortadorRelicsInAll = New System.Windows.Forms.CheckBox()
        Me.lblITDortadorRelicsInAll = New System.Windows.Forms.Label()
        Me.chkITDortadorRelicsAreRelative = New System.Windows.Forms.CheckBox()
        Me.lblITDortadorRelicsAreRelative = New System.Windows.Forms.Label()
        Me.chkITDortadorRemoveBrokenItems = New System.Windows.Forms.CheckBox()
        Me.lblITDortadorRemoveBrokenItems = New System.Windows.Forms.Label()
        Me.chkITDortadorRemoveCommonItems = New System.Windows.Forms.CheckBox()
        Me.chkITDortadorRemoveUncommonItems = New System.Windows.Forms.CheckBox()
        Me.chkITDortadorNoArtifactIngredients = New System.Windows.Forms.CheckBox()
        Me.lblITDortadorNoArtifactIngredients = New System.Windows.Forms.Label()
        Me.chkITDortadorUniqueChanceMultiplier = New System.Windows.Forms.CheckBox()
        Me.chkITDortadorShowDamage = New System.Windows.Forms.CheckBox()
        Me.lblITDortadorShowDamage = New System.Windows.Forms.Label()
        Me.chkITDortadorShowPetDamage = New System.Windows.Forms.CheckBox()
        Me.lblITDortadorShowPetDamage = New System.Windows.Forms.Label()
        Me.chkITDortadorFlyingBodies = New System.Windows.Forms.CheckBox()
        Me.lblITDortadorFlyingBodies = New System.Windows.Forms.Label()
        Me.chkITDortadorRockinCriticals = New System.Windows.Forms.CheckBox()
        Me.lblITDortadorRockinCriticals = New System.Windows.Forms.Label()
        Me.chkITDortadorShowHidden = New System.Windows.Forms.CheckBox()
        Me.lblITDortadorShowHidden = New System.Windows.Forms.Label()
        Me.chkITDortadorShowItemsToggle = New System.Windows.Forms.CheckBox()
        Me.lblD2DITDortadorShowItemsToggle = New System.Windows.Forms.Label()
        Me.fraITRaven = New System.Windows.Forms.GroupBox()
        Me.chkITRavenChanceMultiplier = New System.Windows.Forms.CheckBox()
        Me.lblITRavenChanceMultiplier = New System.Windows.Forms.Label()
        Me.chkITRavenChestItems = New System.Windows.Forms.CheckBox()
        Me.lblITRavenChestItems = New System.Windows.Forms.Label()
        Me.chkITRavenExperienceMultiplier = New System.Windows.Forms.CheckBox()
        Me.lblITRavenExperienceMultiplier = New System.Windows.Forms.Label()
        Me.chkITRavenStatsPerLevel = New System.Windows.Forms.CheckBox()
        Me.lblITRavenStatsPerLevel = New System.Windows.Forms.Label()
        Me.chkITRavenSkillsPerLevel = New System.Windows.Forms.CheckBox()
        Me.lblITRavenSkillsPerLevel = New System.Windows.Forms.Label()
        Me.fraITTeamAGRU = New System.Windows.Forms.GroupBox()
        Me.chkITNoGoldDrops = New System.Windows.Forms.CheckBox()
        Me.lblITNoGoldDrops = New System.Windows.Forms.Label()
        Me.fraITMaxSound = New System.Windows.Forms.GroupBox()
        Me.chkITMaxSoundFreezeTime = New System.Windows.Forms.CheckBox()
        Me.lblITMaxSoundFreezeTime = New System.Windows.Forms.Label()
        Me.fraITPelvaZo = New System.Windows.Forms.GroupBox()
        Me.chkITPelvaZoFreezeTime = New System.Windows.Forms.CheckBox()
        Me.lblITPelvaZoFreezeTime = New System.Windows.Forms.Label()
        Me.fraITSeldeVik = New System.Windows.Forms.GroupBox()
        Me.fraITEJFudd = New System.Windows.Forms.GroupBox()
        Me.chkITEJFuddRNGFix = New System.Windows.Forms.CheckBox()
        Me.lblITEJFuddRNGFix = New System.Windows.Forms.Label()
        Me.lblRNGFixNote = New System.Windows.Forms.Label()
        Me.fraITRick = New System.Windows.Forms.GroupBox()
        Me.chkITRickSocketFix = New System.Windows.Forms.CheckBox()
        Me.lblITRickSocketFix = New System.Windows.Forms.Label()
        Me.fraITLoS = New System.Windows.Forms.GroupBox()
        Me.chkITLoSSlowCastFix = New System.Windows.Forms.CheckBox()
        Me.lblITLoSSlowCastFix = New System.Windows.Forms.Label()
        Me.lblSlowCastNote = New System.Windows.Forms.Label()
        Me.lblPathInfo = New System.Windows.Forms.Label()
        Me.lblD2DCompatible = New System.Windows.Forms.Label()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.tmrRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.tmrWarning = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStripMain.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.TQ.SuspendLayout()
        Me.IT.SuspendLayout()
        Me.fraBelsaRia.SuspendLayout()
        Me.fraRaven.SuspendLayout()
        Me.fraBman.SuspendLayout()
        Me.fraDortador.SuspendLayout()
        Me.fraTeamAGRU.SuspendLayout()
        Me.fraMaxSound.SuspendLayout()
        Me.fraPelvaZo.SuspendLayout()
        Me.fraSeldeVik.SuspendLayout()
        Me.fraITBelsaRia.SuspendLayout()
        Me.fraITDortador.SuspendLayout()
        Me.fraITRaven.SuspendLayout()
        Me.fraITTeamAGRU.SuspendLayout()
        Me.fraITMaxSound.SuspendLayout()
        Me.fraITPelvaZo.SuspendLayout()
        Me.fraITSeldeVik.SuspendLayout()
        Me.fraITEJFudd.SuspendLayout()
        Me.fraITRick.SuspendLayout()
        Me.fraITLoS.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStripMain
        '
        Me.MenuStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMain, Me.mnuSelectProfile, Me.mnuProfile})
        Me.MenuStripMain.Location = New System.Drawing.Point(0, 0)
        Me.MenuStripMain.Name = "MenuStripMain"
        Me.MenuStripMain.Size = New System.Drawing.Size(862, 27)
        '
        'mnuMain
        '
        Me.mnuMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMainRestoreFiles, Me.mnuMainRestoreAdvanced, Me.ToolStripMenuItem1, Me.mnuMainProfiles, Me.ToolStripMenuItem2, Me.mnuMainClearTQMods, Me.mnuMainClearITMods, Me.ToolStripMenuItem5, Me.mnuMainCreateBackups, Me.ToolStripSeparator1, Me.mnuMainClose})
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Text = "&Main"
        '
        'mnuSelectProfile
        '
        Me.mnuSelectProfile.Name = "mnuSelectProfile"
        Me.mnuSelectProfile.Text = "Select Profile:"
        '
        'mnuProfile
        '
        Me.mnuProfile.Name = "mnuProfile"
        Me.mnuProfile.Size = New System.Drawing.Size(220, 23)
        Me.mnuProfile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.mnuProfile.Enabled = False
        '
        'mnuMainRestoreFiles
        '
        Me.mnuMainRestoreFiles.Name = "mnuMainRestoreFiles"
        Me.mnuMainRestoreFiles.Text = "&Restore Files"
        Me.mnuMainRestoreFiles.Enabled = False
        '
        'mnuMainRestoreAdvanced
        '
        Me.mnuMainRestoreAdvanced.Name = "mnuMainRestoreAdvanced"
        Me.mnuMainRestoreAdvanced.Text = "Restore &Advanced..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        '
        'mnuMainProfiles
        '
        Me.mnuMainProfiles.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMainProfilesAdd, Me.mnuMainProfilesAddBoth, Me.mnuMainProfilesRemove, Me.ToolStripMenuItem3, Me.mnuMainProfilesImport, Me.mnuMainProfilesExport})
        Me.mnuMainProfiles.Name = "mnuMainProfiles"
        Me.mnuMainProfiles.Text = "&Profiles"
        '
        'mnuMainProfilesAdd
        '
        Me.mnuMainProfilesAdd.Name = "mnuMainProfilesAdd"
        Me.mnuMainProfilesAdd.Text = "&Add"
        '
        'mnuMainProfilesAddBoth
        '
        Me.mnuMainProfilesAddBoth.Name = "mnuMainProfilesAddBoth"
        Me.mnuMainProfilesAddBoth.Text = "Add (&Both)"
        '
        'mnuMainProfilesRemove
        '
        Me.mnuMainProfilesRemove.Name = "mnuMainProfilesRemove"
        Me.mnuMainProfilesRemove.Text = "&Remove"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        '
        'mnuMainProfilesImport
        '
        Me.mnuMainProfilesImport.Name = "mnuMainProfilesImport"
        Me.mnuMainProfilesImport.Text = "&Import..."
        '
        'mnuMainProfilesExport
        '
        Me.mnuMainProfilesExport.Name = "mnuMainProfilesExport"
        Me.mnuMainProfilesExport.Text = "&Export..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        '
        'mnuMainClearTQMods
        '
        Me.mnuMainClearTQMods.Name = "mnuMainClearTQMods"
        Me.mnuMainClearTQMods.Text = "Clear &TQ Mods"
        Me.mnuMainClearTQMods.Tag = "TQ"
        '
        'mnuMainClearITMods
        '
        Me.mnuMainClearITMods.Name = "mnuMainClearITMods"
        Me.mnuMainClearITMods.Text = "Clear &IT Mods"
        Me.mnuMainClearITMods.Tag = "IT"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        '
        'mnuMainCreateBackups
        '
        Me.mnuMainCreateBackups.Name = "mnuMainCreateBackups"
        Me.mnuMainCreateBackups.Text = "Create &Backups"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'mnuMainClose
        '
        Me.mnuMainClose.Name = "mnuMainClose"
        Me.mnuMainClose.Text = "&Close"
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.TQ)
        Me.tabMain.Controls.Add(Me.IT)
        Me.tabMain.Location = New System.Drawing.Point(8, 32)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.Size = New System.Drawing.Size(846, 480)
        '
        'TQ
        '
        Me.TQ.Controls.Add(Me.fraBelsaRia)
        Me.TQ.Controls.Add(Me.fraRaven)
        Me.TQ.Controls.Add(Me.fraBman)
        Me.TQ.Controls.Add(Me.fraDortador)
        Me.TQ.Controls.Add(Me.fraTeamAGRU)
        Me.TQ.Controls.Add(Me.fraMaxSound)
        Me.TQ.Controls.Add(Me.fraPelvaZo)
        Me.TQ.Controls.Add(Me.fraSeldeVik)
        Me.TQ.Location = New System.Drawing.Point(4, 22)
        Me.TQ.Name = "TQ"
        Me.TQ.Size = New System.Drawing.Size(838, 454)
        Me.TQ.TabIndex = 0
        Me.TQ.Text = "Titan Quest"
        Me.TQ.Tag = "TQ"
        Me.TQ.UseVisualStyleBackColor = True
        '
        'IT
        '
        Me.IT.Controls.Add(Me.fraITBelsaRia)
        Me.IT.Controls.Add(Me.fraITDortador)
        Me.IT.Controls.Add(Me.fraITRaven)
        Me.IT.Controls.Add(Me.fraITTeamAGRU)
        Me.IT.Controls.Add(Me.fraITMaxSound)
        Me.IT.Controls.Add(Me.fraITPelvaZo)
        Me.IT.Controls.Add(Me.fraITSeldeVik)
        Me.IT.Controls.Add(Me.fraITEJFudd)
        Me.IT.Controls.Add(Me.fraITRick)
        Me.IT.Controls.Add(Me.fraITLoS)
        Me.IT.Location = New System.Drawing.Point(4, 22)
        Me.IT.Name = "IT"
        Me.IT.Size = New System.Drawing.Size(838, 454)
        Me.IT.TabIndex = 1
        Me.IT.Text = "Immortal Throne"
        Me.IT.Tag = "IT"
        Me.IT.UseVisualStyleBackColor = True
        '
        'fraBelsaRia
        '
        Me.fraBelsaRia.Controls.Add(Me.chkSSUndoMasteryAnytime)
        Me.fraBelsaRia.Controls.Add(Me.lblSSUndoMasteryAnytime)
        Me.fraBelsaRia.Controls.Add(Me.chkSSAllowDecreaseMastery)
        Me.fraBelsaRia.Controls.Add(Me.lblSSAllowDecreaseMastery)
        Me.fraBelsaRia.Controls.Add(Me.chkSSIgnoreItemRequirements)
        Me.fraBelsaRia.Controls.Add(Me.lblSSIgnoreItemRequirements)
        Me.fraBelsaRia.Controls.Add(Me.chkSSRemoveDeathPenalty)
        Me.fraBelsaRia.Controls.Add(Me.lblSSRemoveDeathPenalty)
        Me.fraBelsaRia.Controls.Add(Me.chkSSRemoveSkillCooldown)
        Me.fraBelsaRia.Controls.Add(Me.lblSSRemoveSkillCooldown)
        Me.fraBelsaRia.Controls.Add(Me.chkSSUnlimitedEnergyPlayerMonsters)
        Me.fraBelsaRia.Controls.Add(Me.lblSSUnlimitedEnergyPlayerMonsters)
        Me.fraBelsaRia.Controls.Add(Me.chkSSUnlimitedHealthPlayerMonsters)
        Me.fraBelsaRia.Controls.Add(Me.lblSSUnlimitedHealthPlayerMonsters)
        Me.fraBelsaRia.Controls.Add(Me.chkSSMoneyNeverGoesDown)
        Me.fraBelsaRia.Controls.Add(Me.lblSSMoneyNeverGoesDown)
        Me.fraBelsaRia.Controls.Add(Me.chkSSDisableZeusSpeech)
        Me.fraBelsaRia.Controls.Add(Me.lblSSDisableZeusSpeech)
        Me.fraBelsaRia.Controls.Add(Me.chkSSPermanentPatchGame)
        Me.fraBelsaRia.Controls.Add(Me.lblSSPermanentPatchGame)
        Me.fraBelsaRia.Location = New System.Drawing.Point(6, 6)
        Me.fraBelsaRia.Name = "fraBelsaRia"
        Me.fraBelsaRia.Size = New System.Drawing.Size(270, 244)
        Me.fraBelsaRia.TabIndex = 0
        Me.fraBelsaRia.TabStop = False
        Me.fraBelsaRia.Text = "BelsaRia"
        '
        'chkSSUndoMasteryAnytime
        '
        Me.chkSSUndoMasteryAnytime.Location = New System.Drawing.Point(8, 18)
        Me.chkSSUndoMasteryAnytime.Name = "chkSSUndoMasteryAnytime"
        Me.chkSSUndoMasteryAnytime.Size = New System.Drawing.Size(226, 20)
        Me.chkSSUndoMasteryAnytime.TabIndex = 0
        Me.chkSSUndoMasteryAnytime.Text = "Undo Mastery Anytime"
        Me.chkSSUndoMasteryAnytime.UseVisualStyleBackColor = True
        '
        'lblSSUndoMasteryAnytime
        '
        Me.lblSSUndoMasteryAnytime.AutoSize = True
        Me.lblSSUndoMasteryAnytime.Location = New System.Drawing.Point(236, 21)
        Me.lblSSUndoMasteryAnytime.Name = "lblSSUndoMasteryAnytime"
        Me.lblSSUndoMasteryAnytime.TabIndex = 1
        Me.lblSSUndoMasteryAnytime.Text = "?"
        Me.lblSSUndoMasteryAnytime.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSSUndoMasteryAnytime.ForeColor = System.Drawing.Color.Blue
        '
        'chkSSAllowDecreaseMastery
        '
        Me.chkSSAllowDecreaseMastery.Location = New System.Drawing.Point(8, 40)
        Me.chkSSAllowDecreaseMastery.Name = "chkSSAllowDecreaseMastery"
        Me.chkSSAllowDecreaseMastery.Size = New System.Drawing.Size(226, 20)
        Me.chkSSAllowDecreaseMastery.TabIndex = 2
        Me.chkSSAllowDecreaseMastery.Text = "Allow Decrease Mastery"
        Me.chkSSAllowDecreaseMastery.UseVisualStyleBackColor = True
        '
        'lblSSAllowDecreaseMastery
        '
        Me.lblSSAllowDecreaseMastery.AutoSize = True
        Me.lblSSAllowDecreaseMastery.Location = New System.Drawing.Point(236, 43)
        Me.lblSSAllowDecreaseMastery.Name = "lblSSAllowDecreaseMastery"
        Me.lblSSAllowDecreaseMastery.TabIndex = 3
        Me.lblSSAllowDecreaseMastery.Text = "?"
        Me.lblSSAllowDecreaseMastery.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSSAllowDecreaseMastery.ForeColor = System.Drawing.Color.Blue
        '
        'chkSSIgnoreItemRequirements
        '
        Me.chkSSIgnoreItemRequirements.Location = New System.Drawing.Point(8, 62)
        Me.chkSSIgnoreItemRequirements.Name = "chkSSIgnoreItemRequirements"
        Me.chkSSIgnoreItemRequirements.Size = New System.Drawing.Size(226, 20)
        Me.chkSSIgnoreItemRequirements.TabIndex = 4
        Me.chkSSIgnoreItemRequirements.Text = "Ignore Item Requirements"
        Me.chkSSIgnoreItemRequirements.UseVisualStyleBackColor = True
        '
        'lblSSIgnoreItemRequirements
        '
        Me.lblSSIgnoreItemRequirements.AutoSize = True
        Me.lblSSIgnoreItemRequirements.Location = New System.Drawing.Point(236, 65)
        Me.lblSSIgnoreItemRequirements.Name = "lblSSIgnoreItemRequirements"
        Me.lblSSIgnoreItemRequirements.TabIndex = 5
        Me.lblSSIgnoreItemRequirements.Text = "?"
        Me.lblSSIgnoreItemRequirements.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSSIgnoreItemRequirements.ForeColor = System.Drawing.Color.Blue
        '
        'chkSSRemoveDeathPenalty
        '
        Me.chkSSRemoveDeathPenalty.Location = New System.Drawing.Point(8, 84)
        Me.chkSSRemoveDeathPenalty.Name = "chkSSRemoveDeathPenalty"
        Me.chkSSRemoveDeathPenalty.Size = New System.Drawing.Size(226, 20)
        Me.chkSSRemoveDeathPenalty.TabIndex = 6
        Me.chkSSRemoveDeathPenalty.Text = "Remove Death Penalty"
        Me.chkSSRemoveDeathPenalty.UseVisualStyleBackColor = True
        '
        'lblSSRemoveDeathPenalty
        '
        Me.lblSSRemoveDeathPenalty.AutoSize = True
        Me.lblSSRemoveDeathPenalty.Location = New System.Drawing.Point(236, 87)
        Me.lblSSRemoveDeathPenalty.Name = "lblSSRemoveDeathPenalty"
        Me.lblSSRemoveDeathPenalty.TabIndex = 7
        Me.lblSSRemoveDeathPenalty.Text = "?"
        Me.lblSSRemoveDeathPenalty.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSSRemoveDeathPenalty.ForeColor = System.Drawing.Color.Blue
        '
        'chkSSRemoveSkillCooldown
        '
        Me.chkSSRemoveSkillCooldown.Location = New System.Drawing.Point(8, 106)
        Me.chkSSRemoveSkillCooldown.Name = "chkSSRemoveSkillCooldown"
        Me.chkSSRemoveSkillCooldown.Size = New System.Drawing.Size(226, 20)
        Me.chkSSRemoveSkillCooldown.TabIndex = 8
        Me.chkSSRemoveSkillCooldown.Text = "Remove Skill Cooldown"
        Me.chkSSRemoveSkillCooldown.UseVisualStyleBackColor = True
        '
        'lblSSRemoveSkillCooldown
        '
        Me.lblSSRemoveSkillCooldown.AutoSize = True
        Me.lblSSRemoveSkillCooldown.Location = New System.Drawing.Point(236, 109)
        Me.lblSSRemoveSkillCooldown.Name = "lblSSRemoveSkillCooldown"
        Me.lblSSRemoveSkillCooldown.TabIndex = 9
        Me.lblSSRemoveSkillCooldown.Text = "?"
        Me.lblSSRemoveSkillCooldown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSSRemoveSkillCooldown.ForeColor = System.Drawing.Color.Blue
        '
        'chkSSUnlimitedEnergyPlayerMonsters
        '
        Me.chkSSUnlimitedEnergyPlayerMonsters.Location = New System.Drawing.Point(8, 128)
        Me.chkSSUnlimitedEnergyPlayerMonsters.Name = "chkSSUnlimitedEnergyPlayerMonsters"
        Me.chkSSUnlimitedEnergyPlayerMonsters.Size = New System.Drawing.Size(226, 20)
        Me.chkSSUnlimitedEnergyPlayerMonsters.TabIndex = 10
        Me.chkSSUnlimitedEnergyPlayerMonsters.Text = "Unlimited Energy (Player/Monsters)"
        Me.chkSSUnlimitedEnergyPlayerMonsters.UseVisualStyleBackColor = True
        '
        'lblSSUnlimitedEnergyPlayerMonsters
        '
        Me.lblSSUnlimitedEnergyPlayerMonsters.AutoSize = True
        Me.lblSSUnlimitedEnergyPlayerMonsters.Location = New System.Drawing.Point(236, 131)
        Me.lblSSUnlimitedEnergyPlayerMonsters.Name = "lblSSUnlimitedEnergyPlayerMonsters"
        Me.lblSSUnlimitedEnergyPlayerMonsters.TabIndex = 11
        Me.lblSSUnlimitedEnergyPlayerMonsters.Text = "?"
        Me.lblSSUnlimitedEnergyPlayerMonsters.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSSUnlimitedEnergyPlayerMonsters.ForeColor = System.Drawing.Color.Blue
        '
        'chkSSUnlimitedHealthPlayerMonsters
        '
        Me.chkSSUnlimitedHealthPlayerMonsters.Location = New System.Drawing.Point(8, 150)
        Me.chkSSUnlimitedHealthPlayerMonsters.Name = "chkSSUnlimitedHealthPlayerMonsters"
        Me.chkSSUnlimitedHealthPlayerMonsters.Size = New System.Drawing.Size(226, 20)
        Me.chkSSUnlimitedHealthPlayerMonsters.TabIndex = 12
        Me.chkSSUnlimitedHealthPlayerMonsters.Text = "Unlimited Health (Player/Monsters)"
        Me.chkSSUnlimitedHealthPlayerMonsters.UseVisualStyleBackColor = True
        '
        'lblSSUnlimitedHealthPlayerMonsters
        '
        Me.lblSSUnlimitedHealthPlayerMonsters.AutoSize = True
        Me.lblSSUnlimitedHealthPlayerMonsters.Location = New System.Drawing.Point(236, 153)
        Me.lblSSUnlimitedHealthPlayerMonsters.Name = "lblSSUnlimitedHealthPlayerMonsters"
        Me.lblSSUnlimitedHealthPlayerMonsters.TabIndex = 13
        Me.lblSSUnlimitedHealthPlayerMonsters.Text = "?"
        Me.lblSSUnlimitedHealthPlayerMonsters.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSSUnlimitedHealthPlayerMonsters.ForeColor = System.Drawing.Color.Blue
        '
        'chkSSMoneyNeverGoesDown
        '
        Me.chkSSMoneyNeverGoesDown.Location = New System.Drawing.Point(8, 172)
        Me.chkSSMoneyNeverGoesDown.Name = "chkSSMoneyNeverGoesDown"
        Me.chkSSMoneyNeverGoesDown.Size = New System.Drawing.Size(226, 20)
        Me.chkSSMoneyNeverGoesDown.TabIndex = 14
        Me.chkSSMoneyNeverGoesDown.Text = "Money Never Goes Down"
        Me.chkSSMoneyNeverGoesDown.UseVisualStyleBackColor = True
        '
        'lblSSMoneyNeverGoesDown
        '
        Me.lblSSMoneyNeverGoesDown.AutoSize = True
        Me.lblSSMoneyNeverGoesDown.Location = New System.Drawing.Point(236, 175)
        Me.lblSSMoneyNeverGoesDown.Name = "lblSSMoneyNeverGoesDown"
        Me.lblSSMoneyNeverGoesDown.TabIndex = 15
        Me.lblSSMoneyNeverGoesDown.Text = "?"
        Me.lblSSMoneyNeverGoesDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSSMoneyNeverGoesDown.ForeColor = System.Drawing.Color.Blue
        '
        'chkSSDisableZeusSpeech
        '
        Me.chkSSDisableZeusSpeech.Location = New System.Drawing.Point(8, 194)
        Me.chkSSDisableZeusSpeech.Name = "chkSSDisableZeusSpeech"
        Me.chkSSDisableZeusSpeech.Size = New System.Drawing.Size(226, 20)
        Me.chkSSDisableZeusSpeech.TabIndex = 16
        Me.chkSSDisableZeusSpeech.Text = "Disable Zeus Speech"
        Me.chkSSDisableZeusSpeech.UseVisualStyleBackColor = True
        '
        'lblSSDisableZeusSpeech
        '
        Me.lblSSDisableZeusSpeech.AutoSize = True
        Me.lblSSDisableZeusSpeech.Location = New System.Drawing.Point(236, 197)
        Me.lblSSDisableZeusSpeech.Name = "lblSSDisableZeusSpeech"
        Me.lblSSDisableZeusSpeech.TabIndex = 17
        Me.lblSSDisableZeusSpeech.Text = "?"
        Me.lblSSDisableZeusSpeech.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSSDisableZeusSpeech.ForeColor = System.Drawing.Color.Blue
        '
        'chkSSPermanentPatchGame
        '
        Me.chkSSPermanentPatchGame.Location = New System.Drawing.Point(8, 216)
        Me.chkSSPermanentPatchGame.Name = "chkSSPermanentPatchGame"
        Me.chkSSPermanentPatchGame.Size = New System.Drawing.Size(226, 20)
        Me.chkSSPermanentPatchGame.TabIndex = 18
        Me.chkSSPermanentPatchGame.Text = "Permanent Patch Game"
        Me.chkSSPermanentPatchGame.UseVisualStyleBackColor = True
        '
        'lblSSPermanentPatchGame
        '
        Me.lblSSPermanentPatchGame.AutoSize = True
        Me.lblSSPermanentPatchGame.Location = New System.Drawing.Point(236, 219)
        Me.lblSSPermanentPatchGame.Name = "lblSSPermanentPatchGame"
        Me.lblSSPermanentPatchGame.TabIndex = 19
        Me.lblSSPermanentPatchGame.Text = "?"
        Me.lblSSPermanentPatchGame.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSSPermanentPatchGame.ForeColor = System.Drawing.Color.Blue
        '
        'fraRaven
        '
        Me.fraRaven.Controls.Add(Me.chkRavenChanceMultiplier)
        Me.fraRaven.Controls.Add(Me.lblRavenChanceMultiplier)
        Me.fraRaven.Controls.Add(Me.chkRavenChestItems)
        Me.fraRaven.Controls.Add(Me.lblRavenChestItems)
        Me.fraRaven.Controls.Add(Me.chkRavenExperienceMultiplier)
        Me.fraRaven.Controls.Add(Me.lblRavenExperienceMultiplier)
        Me.fraRaven.Controls.Add(Me.chkRavenStatsPerLevel)
        Me.fraRaven.Controls.Add(Me.lblRavenStatsPerLevel)
        Me.fraRaven.Controls.Add(Me.chkRavenSkillsPerLevel)
        Me.fraRaven.Controls.Add(Me.lblRavenSkillsPerLevel)
        Me.fraRaven.Location = New System.Drawing.Point(6, 262)
        Me.fraRaven.Name = "fraRaven"
        Me.fraRaven.Size = New System.Drawing.Size(270, 134)
        Me.fraRaven.TabIndex = 1
        Me.fraRaven.TabStop = False
        Me.fraRaven.Text = "Raven"
        '
        'chkRavenChanceMultiplier
        '
        Me.chkRavenChanceMultiplier.Location = New System.Drawing.Point(8, 18)
        Me.chkRavenChanceMultiplier.Name = "chkRavenChanceMultiplier"
        Me.chkRavenChanceMultiplier.Size = New System.Drawing.Size(226, 20)
        Me.chkRavenChanceMultiplier.TabIndex = 0
        Me.chkRavenChanceMultiplier.Text = "Unique Chance Multiplier (Chests)"
        Me.chkRavenChanceMultiplier.UseVisualStyleBackColor = True
        '
        'lblRavenChanceMultiplier
        '
        Me.lblRavenChanceMultiplier.AutoSize = True
        Me.lblRavenChanceMultiplier.Location = New System.Drawing.Point(236, 21)
        Me.lblRavenChanceMultiplier.Name = "lblRavenChanceMultiplier"
        Me.lblRavenChanceMultiplier.TabIndex = 1
        Me.lblRavenChanceMultiplier.Text = "?"
        Me.lblRavenChanceMultiplier.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRavenChanceMultiplier.ForeColor = System.Drawing.Color.Blue
        '
        'chkRavenChestItems
        '
        Me.chkRavenChestItems.Location = New System.Drawing.Point(8, 40)
        Me.chkRavenChestItems.Name = "chkRavenChestItems"
        Me.chkRavenChestItems.Size = New System.Drawing.Size(226, 20)
        Me.chkRavenChestItems.TabIndex = 2
        Me.chkRavenChestItems.Text = "Increase Chest Items By #"
        Me.chkRavenChestItems.UseVisualStyleBackColor = True
        '
        'lblRavenChestItems
        '
        Me.lblRavenChestItems.AutoSize = True
        Me.lblRavenChestItems.Location = New System.Drawing.Point(236, 43)
        Me.lblRavenChestItems.Name = "lblRavenChestItems"
        Me.lblRavenChestItems.TabIndex = 3
        Me.lblRavenChestItems.Text = "?"
        Me.lblRavenChestItems.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRavenChestItems.ForeColor = System.Drawing.Color.Blue
        '
        'chkRavenExperienceMultiplier
        '
        Me.chkRavenExperienceMultiplier.Location = New System.Drawing.Point(8, 62)
        Me.chkRavenExperienceMultiplier.Name = "chkRavenExperienceMultiplier"
        Me.chkRavenExperienceMultiplier.Size = New System.Drawing.Size(226, 20)
        Me.chkRavenExperienceMultiplier.TabIndex = 4
        Me.chkRavenExperienceMultiplier.Text = "Experience Multiplier"
        Me.chkRavenExperienceMultiplier.UseVisualStyleBackColor = True
        '
        'lblRavenExperienceMultiplier
        '
        Me.lblRavenExperienceMultiplier.AutoSize = True
        Me.lblRavenExperienceMultiplier.Location = New System.Drawing.Point(236, 65)
        Me.lblRavenExperienceMultiplier.Name = "lblRavenExperienceMultiplier"
        Me.lblRavenExperienceMultiplier.TabIndex = 5
        Me.lblRavenExperienceMultiplier.Text = "?"
        Me.lblRavenExperienceMultiplier.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRavenExperienceMultiplier.ForeColor = System.Drawing.Color.Blue
        '
        'chkRavenStatsPerLevel
        '
        Me.chkRavenStatsPerLevel.Location = New System.Drawing.Point(8, 84)
        Me.chkRavenStatsPerLevel.Name = "chkRavenStatsPerLevel"
        Me.chkRavenStatsPerLevel.Size = New System.Drawing.Size(226, 20)
        Me.chkRavenStatsPerLevel.TabIndex = 6
        Me.chkRavenStatsPerLevel.Text = "Stat Points Gained Per Level"
        Me.chkRavenStatsPerLevel.UseVisualStyleBackColor = True
        '
        'lblRavenStatsPerLevel
        '
        Me.lblRavenStatsPerLevel.AutoSize = True
        Me.lblRavenStatsPerLevel.Location = New System.Drawing.Point(236, 87)
        Me.lblRavenStatsPerLevel.Name = "lblRavenStatsPerLevel"
        Me.lblRavenStatsPerLevel.TabIndex = 7
        Me.lblRavenStatsPerLevel.Text = "?"
        Me.lblRavenStatsPerLevel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRavenStatsPerLevel.ForeColor = System.Drawing.Color.Blue
        '
        'chkRavenSkillsPerLevel
        '
        Me.chkRavenSkillsPerLevel.Location = New System.Drawing.Point(8, 106)
        Me.chkRavenSkillsPerLevel.Name = "chkRavenSkillsPerLevel"
        Me.chkRavenSkillsPerLevel.Size = New System.Drawing.Size(226, 20)
        Me.chkRavenSkillsPerLevel.TabIndex = 8
        Me.chkRavenSkillsPerLevel.Text = "Skill Points Gained Per Level"
        Me.chkRavenSkillsPerLevel.UseVisualStyleBackColor = True
        '
        'lblRavenSkillsPerLevel
        '
        Me.lblRavenSkillsPerLevel.AutoSize = True
        Me.lblRavenSkillsPerLevel.Location = New System.Drawing.Point(236, 109)
        Me.lblRavenSkillsPerLevel.Name = "lblRavenSkillsPerLevel"
        Me.lblRavenSkillsPerLevel.TabIndex = 9
        Me.lblRavenSkillsPerLevel.Text = "?"
        Me.lblRavenSkillsPerLevel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRavenSkillsPerLevel.ForeColor = System.Drawing.Color.Blue
        '
        'fraBman
        '
        Me.fraBman.Controls.Add(Me.chkBmanPotionStacking)
        Me.fraBman.Controls.Add(Me.lblBmanPotionStacking)
        Me.fraBman.Controls.Add(Me.chkBmanRelicsInUniques)
        Me.fraBman.Controls.Add(Me.lblBmanRelicsInUniques)
        Me.fraBman.Controls.Add(Me.chkBmanRelicsInAll)
        Me.fraBman.Controls.Add(Me.lblBmanRelicsInAll)
        Me.fraBman.Controls.Add(Me.chkBmanRelicsAreRelative)
        Me.fraBman.Controls.Add(Me.lblBmanRelicsAreRelative)
        Me.fraBman.Controls.Add(Me.chkBmanRemoveBrokenItems)
        Me.fraBman.Controls.Add(Me.lblBmanRemoveBrokenItems)
        Me.fraBman.Controls.Add(Me.chkBmanShowDamage)
        Me.fraBman.Controls.Add(Me.lblBmanShowDamage)
        Me.fraBman.Controls.Add(Me.chkBmanShowPetDamage)
        Me.fraBman.Controls.Add(Me.lblBmanShowPetDamage)
        Me.fraBman.Controls.Add(Me.chkBmanFlyingBodies)
        Me.fraBman.Controls.Add(Me.lblBmanFlyingBodies)
        Me.fraBman.Controls.Add(Me.chkBmanRockinCriticals)
        Me.fraBman.Controls.Add(Me.lblBmanRockinCriticals)
        Me.fraBman.Location = New System.Drawing.Point(282, 6)
        Me.fraBman.Name = "fraBman"
        Me.fraBman.Size = New System.Drawing.Size(270, 222)
        Me.fraBman.TabIndex = 2
        Me.fraBman.TabStop = False
        Me.fraBman.Text = "Bman"
        '
        'chkBmanPotionStacking
        '
        Me.chkBmanPotionStacking.Location = New System.Drawing.Point(8, 18)
        Me.chkBmanPotionStacking.Name = "chkBmanPotionStacking"
        Me.chkBmanPotionStacking.Size = New System.Drawing.Size(226, 20)
        Me.chkBmanPotionStacking.TabIndex = 0
        Me.chkBmanPotionStacking.Text = "Potion Stacking"
        Me.chkBmanPotionStacking.UseVisualStyleBackColor = True
        '
        'lblBmanPotionStacking
        '
        Me.lblBmanPotionStacking.AutoSize = True
        Me.lblBmanPotionStacking.Location = New System.Drawing.Point(236, 21)
        Me.lblBmanPotionStacking.Name = "lblBmanPotionStacking"
        Me.lblBmanPotionStacking.TabIndex = 1
        Me.lblBmanPotionStacking.Text = "?"
        Me.lblBmanPotionStacking.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanPotionStacking.ForeColor = System.Drawing.Color.Blue
        '
        'chkBmanRelicsInUniques
        '
        Me.chkBmanRelicsInUniques.Location = New System.Drawing.Point(8, 40)
        Me.chkBmanRelicsInUniques.Name = "chkBmanRelicsInUniques"
        Me.chkBmanRelicsInUniques.Size = New System.Drawing.Size(226, 20)
        Me.chkBmanRelicsInUniques.TabIndex = 2
        Me.chkBmanRelicsInUniques.Text = "Relics In Uniques"
        Me.chkBmanRelicsInUniques.UseVisualStyleBackColor = True
        '
        'lblBmanRelicsInUniques
        '
        Me.lblBmanRelicsInUniques.AutoSize = True
        Me.lblBmanRelicsInUniques.Location = New System.Drawing.Point(236, 43)
        Me.lblBmanRelicsInUniques.Name = "lblBmanRelicsInUniques"
        Me.lblBmanRelicsInUniques.TabIndex = 3
        Me.lblBmanRelicsInUniques.Text = "?"
        Me.lblBmanRelicsInUniques.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanRelicsInUniques.ForeColor = System.Drawing.Color.Blue
        '
        'chkBmanRelicsInAll
        '
        Me.chkBmanRelicsInAll.Location = New System.Drawing.Point(8, 62)
        Me.chkBmanRelicsInAll.Name = "chkBmanRelicsInAll"
        Me.chkBmanRelicsInAll.Size = New System.Drawing.Size(226, 20)
        Me.chkBmanRelicsInAll.TabIndex = 4
        Me.chkBmanRelicsInAll.Text = "Relics In All"
        Me.chkBmanRelicsInAll.UseVisualStyleBackColor = True
        '
        'lblBmanRelicsInAll
        '
        Me.lblBmanRelicsInAll.AutoSize = True
        Me.lblBmanRelicsInAll.Location = New System.Drawing.Point(236, 65)
        Me.lblBmanRelicsInAll.Name = "lblBmanRelicsInAll"
        Me.lblBmanRelicsInAll.TabIndex = 5
        Me.lblBmanRelicsInAll.Text = "?"
        Me.lblBmanRelicsInAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanRelicsInAll.ForeColor = System.Drawing.Color.Blue
        '
        'chkBmanRelicsAreRelative
        '
        Me.chkBmanRelicsAreRelative.Location = New System.Drawing.Point(8, 84)
        Me.chkBmanRelicsAreRelative.Name = "chkBmanRelicsAreRelative"
        Me.chkBmanRelicsAreRelative.Size = New System.Drawing.Size(226, 20)
        Me.chkBmanRelicsAreRelative.TabIndex = 6
        Me.chkBmanRelicsAreRelative.Text = "Relics Are Relative"
        Me.chkBmanRelicsAreRelative.UseVisualStyleBackColor = True
        '
        'lblBmanRelicsAreRelative
        '
        Me.lblBmanRelicsAreRelative.AutoSize = True
        Me.lblBmanRelicsAreRelative.Location = New System.Drawing.Point(236, 87)
        Me.lblBmanRelicsAreRelative.Name = "lblBmanRelicsAreRelative"
        Me.lblBmanRelicsAreRelative.TabIndex = 7
        Me.lblBmanRelicsAreRelative.Text = "?"
        Me.lblBmanRelicsAreRelative.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanRelicsAreRelative.ForeColor = System.Drawing.Color.Blue
        '
        'chkBmanRemoveBrokenItems
        '
        Me.chkBmanRemoveBrokenItems.Location = New System.Drawing.Point(8, 106)
        Me.chkBmanRemoveBrokenItems.Name = "chkBmanRemoveBrokenItems"
        Me.chkBmanRemoveBrokenItems.Size = New System.Drawing.Size(226, 20)
        Me.chkBmanRemoveBrokenItems.TabIndex = 8
        Me.chkBmanRemoveBrokenItems.Text = "Remove Broken Items"
        Me.chkBmanRemoveBrokenItems.UseVisualStyleBackColor = True
        '
        'lblBmanRemoveBrokenItems
        '
        Me.lblBmanRemoveBrokenItems.AutoSize = True
        Me.lblBmanRemoveBrokenItems.Location = New System.Drawing.Point(236, 109)
        Me.lblBmanRemoveBrokenItems.Name = "lblBmanRemoveBrokenItems"
        Me.lblBmanRemoveBrokenItems.TabIndex = 9
        Me.lblBmanRemoveBrokenItems.Text = "?"
        Me.lblBmanRemoveBrokenItems.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanRemoveBrokenItems.ForeColor = System.Drawing.Color.Blue
        '
        'chkBmanShowDamage
        '
        Me.chkBmanShowDamage.Location = New System.Drawing.Point(8, 128)
        Me.chkBmanShowDamage.Name = "chkBmanShowDamage"
        Me.chkBmanShowDamage.Size = New System.Drawing.Size(226, 20)
        Me.chkBmanShowDamage.TabIndex = 10
        Me.chkBmanShowDamage.Text = "Show Damage"
        Me.chkBmanShowDamage.UseVisualStyleBackColor = True
        '
        'lblBmanShowDamage
        '
        Me.lblBmanShowDamage.AutoSize = True
        Me.lblBmanShowDamage.Location = New System.Drawing.Point(236, 131)
        Me.lblBmanShowDamage.Name = "lblBmanShowDamage"
        Me.lblBmanShowDamage.TabIndex = 11
        Me.lblBmanShowDamage.Text = "?"
        Me.lblBmanShowDamage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanShowDamage.ForeColor = System.Drawing.Color.Blue
        '
        'chkBmanShowPetDamage
        '
        Me.chkBmanShowPetDamage.Location = New System.Drawing.Point(8, 150)
        Me.chkBmanShowPetDamage.Name = "chkBmanShowPetDamage"
        Me.chkBmanShowPetDamage.Size = New System.Drawing.Size(226, 20)
        Me.chkBmanShowPetDamage.TabIndex = 12
        Me.chkBmanShowPetDamage.Text = "Show Pet Damage"
        Me.chkBmanShowPetDamage.UseVisualStyleBackColor = True
        '
        'lblBmanShowPetDamage
        '
        Me.lblBmanShowPetDamage.AutoSize = True
        Me.lblBmanShowPetDamage.Location = New System.Drawing.Point(236, 153)
        Me.lblBmanShowPetDamage.Name = "lblBmanShowPetDamage"
        Me.lblBmanShowPetDamage.TabIndex = 13
        Me.lblBmanShowPetDamage.Text = "?"
        Me.lblBmanShowPetDamage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanShowPetDamage.ForeColor = System.Drawing.Color.Blue
        '
        'chkBmanFlyingBodies
        '
        Me.chkBmanFlyingBodies.Location = New System.Drawing.Point(8, 172)
        Me.chkBmanFlyingBodies.Name = "chkBmanFlyingBodies"
        Me.chkBmanFlyingBodies.Size = New System.Drawing.Size(226, 20)
        Me.chkBmanFlyingBodies.TabIndex = 14
        Me.chkBmanFlyingBodies.Text = "Flying Bodies"
        Me.chkBmanFlyingBodies.UseVisualStyleBackColor = True
        '
        'lblBmanFlyingBodies
        '
        Me.lblBmanFlyingBodies.AutoSize = True
        Me.lblBmanFlyingBodies.Location = New System.Drawing.Point(236, 175)
        Me.lblBmanFlyingBodies.Name = "lblBmanFlyingBodies"
        Me.lblBmanFlyingBodies.TabIndex = 15
        Me.lblBmanFlyingBodies.Text = "?"
        Me.lblBmanFlyingBodies.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanFlyingBodies.ForeColor = System.Drawing.Color.Blue
        '
        'chkBmanRockinCriticals
        '
        Me.chkBmanRockinCriticals.Location = New System.Drawing.Point(8, 194)
        Me.chkBmanRockinCriticals.Name = "chkBmanRockinCriticals"
        Me.chkBmanRockinCriticals.Size = New System.Drawing.Size(226, 20)
        Me.chkBmanRockinCriticals.TabIndex = 16
        Me.chkBmanRockinCriticals.Text = "Rockin Criticals"
        Me.chkBmanRockinCriticals.UseVisualStyleBackColor = True
        '
        'lblBmanRockinCriticals
        '
        Me.lblBmanRockinCriticals.AutoSize = True
        Me.lblBmanRockinCriticals.Location = New System.Drawing.Point(236, 197)
        Me.lblBmanRockinCriticals.Name = "lblBmanRockinCriticals"
        Me.lblBmanRockinCriticals.TabIndex = 17
        Me.lblBmanRockinCriticals.Text = "?"
        Me.lblBmanRockinCriticals.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBmanRockinCriticals.ForeColor = System.Drawing.Color.Blue
        '
        'fraDortador
        '
        Me.fraDortador.Controls.Add(Me.chkDortadorPotionStacking)
        Me.fraDortador.Controls.Add(Me.lblDortadorPotionStacking)
        Me.fraDortador.Controls.Add(Me.chkDortadorRelicsInUniques)
        Me.fraDortador.Controls.Add(Me.lblDortadorRelicsInUniques)
        Me.fraDortador.Controls.Add(Me.chkDortadorRelicsInAll)
        Me.fraDortador.Controls.Add(Me.lblDortadorRelicsInAll)
        Me.fraDortador.Controls.Add(Me.chkDortadorRelicsAreRelative)
        Me.fraDortador.Controls.Add(Me.lblDortadorRelicsAreRelative)
        Me.fraDortador.Controls.Add(Me.chkDortadorRemoveBrokenItems)
        Me.fraDortador.Controls.Add(Me.lblDortadorRemoveBrokenItems)
        Me.fraDortador.Controls.Add(Me.chkDortadorShowDamage)
        Me.fraDortador.Controls.Add(Me.lblDortadorShowDamage)
        Me.fraDortador.Controls.Add(Me.chkDortadorShowPetDamage)
        Me.fraDortador.Controls.Add(Me.lblDortadorShowPetDamage)
        Me.fraDortador.Controls.Add(Me.chkDortadorFlyingBodies)
        Me.fraDortador.Controls.Add(Me.lblDortadorFlyingBodies)
        Me.fraDortador.Controls.Add(Me.chkDortadorRockinCriticals)
        Me.fraDortador.Controls.Add(Me.lblDortadorRockinCriticals)
        Me.fraDortador.Location = New System.Drawing.Point(282, 6)
        Me.fraDortador.Name = "fraDortador"
        Me.fraDortador.Size = New System.Drawing.Size(270, 222)
        Me.fraDortador.TabIndex = 3
        Me.fraDortador.TabStop = False
        Me.fraDortador.Text = "Dortador"
        Me.fraDortador.Visible = False
        '
        'chkDortadorPotionStacking
        '
        Me.chkDortadorPotionStacking.Location = New System.Drawing.Point(8, 18)
        Me.chkDortadorPotionStacking.Name = "chkDortadorPotionStacking"
        Me.chkDortadorPotionStacking.Size = New System.Drawing.Size(226, 20)
        Me.chkDortadorPotionStacking.TabIndex = 0
        Me.chkDortadorPotionStacking.Text = "Potion Stacking"
        Me.chkDortadorPotionStacking.UseVisualStyleBackColor = True
        '
        'lblDortadorPotionStacking
        '
        Me.lblDortadorPotionStacking.AutoSize = True
        Me.lblDortadorPotionStacking.Location = New System.Drawing.Point(236, 21)
        Me.lblDortadorPotionStacking.Name = "lblDortadorPotionStacking"
        Me.lblDortadorPotionStacking.TabIndex = 1
        Me.lblDortadorPotionStacking.Text = "?"
        Me.lblDortadorPotionStacking.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDortadorPotionStacking.ForeColor = System.Drawing.Color.Blue
        '
        'chkDortadorRelicsInUniques
        '
        Me.chkDortadorRelicsInUniques.Location = New System.Drawing.Point(8, 40)
        Me.chkDortadorRelicsInUniques.Name = "chkDortadorRelicsInUniques"
        Me.chkDortadorRelicsInUniques.Size = New System.Drawing.Size(226, 20)
        Me.chkDortadorRelicsInUniques.TabIndex = 2
        Me.chkDortadorRelicsInUniques.Text = "Relics In Uniques"
        Me.chkDortadorRelicsInUniques.UseVisualStyleBackColor = True
        '
        'lblDortadorRelicsInUniques
        '
        Me.lblDortadorRelicsInUniques.AutoSize = True
        Me.lblDortadorRelicsInUniques.Location = New System.Drawing.Point(236, 43)
        Me.lblDortadorRelicsInUniques.Name = "lblDortadorRelicsInUniques"
        Me.lblDortadorRelicsInUniques.TabIndex = 3
        Me.lblDortadorRelicsInUniques.Text = "?"
        Me.lblDortadorRelicsInUniques.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDortadorRelicsInUniques.ForeColor = System.Drawing.Color.Blue
        '
        'chkDortadorRelicsInAll
        '
        Me.chkDortadorRelicsInAll.Location = New System.Drawing.Point(8, 62)
        Me.chkDortadorRelicsInAll.Name = "chkDortadorRelicsInAll"
        Me.chkDortadorRelicsInAll.Size = New System.Drawing.Size(226, 20)
        Me.chkDortadorRelicsInAll.TabIndex = 4
        Me.chkDortadorRelicsInAll.Text = "Relics In All"
        Me.chkDortadorRelicsInAll.UseVisualStyleBackColor = True
        '
        'lblDortadorRelicsInAll
        '
        Me.lblDortadorRelicsInAll.AutoSize = True
        Me.lblDortadorRelicsInAll.Location = New System.Drawing.Point(236, 65)
        Me.lblDortadorRelicsInAll.Name = "lblDortadorRelicsInAll"
        Me.lblDortadorRelicsInAll.TabIndex = 5
        Me.lblDortadorRelicsInAll.Text = "?"
        Me.lblDortadorRelicsInAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDortadorRelicsInAll.ForeColor = System.Drawing.Color.Blue
        '
        'chkDortadorRelicsAreRelative
        '
        Me.chkDortadorRelicsAreRelative.Location = New System.Drawing.Point(8, 84)
        Me.chkDortadorRelicsAreRelative.Name = "chkDortadorRelicsAreRelative"
        Me.chkDortadorRelicsAreRelative.Size = New System.Drawing.Size(226, 20)
        Me.chkDortadorRelicsAreRelative.TabIndex = 6
        Me.chkDortadorRelicsAreRelative.Text = "Relics Are Relative"
        Me.chkDortadorRelicsAreRelative.UseVisualStyleBackColor = True
        '
        'lblDortadorRelicsAreRelative
        '
        Me.lblDortadorRelicsAreRelative.AutoSize = True
        Me.lblDortadorRelicsAreRelative.Location = New System.Drawing.Point(236, 87)
        Me.lblDortadorRelicsAreRelative.Name = "lblDortadorRelicsAreRelative"
        Me.lblDortadorRelicsAreRelative.TabIndex = 7
        Me.lblDortadorRelicsAreRelative.Text = "?"
        Me.lblDortadorRelicsAreRelative.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDortadorRelicsAreRelative.ForeColor = System.Drawing.Color.Blue
        '
        'chkDortadorRemoveBrokenItems
        '
        Me.chkDortadorRemoveBrokenItems.Location = New System.Drawing.Point(8, 106)
        Me.chkDortadorRemoveBrokenItems.Name = "chkDortadorRemoveBrokenItems"
        Me.chkDortadorRemoveBrokenItems.Size = New System.Drawing.Size(226, 20)
        Me.chkDortadorRemoveBrokenItems.TabIndex = 8
        Me.chkDortadorRemoveBrokenItems.Text = "Remove Broken Items"
        Me.chkDortadorRemoveBrokenItems.UseVisualStyleBackColor = True
        '
        'lblDortadorRemoveBrokenItems
        '
        Me.lblDortadorRemoveBrokenItems.AutoSize = True
        Me.lblDortadorRemoveBrokenItems.Location = New System.Drawing.Point(236, 109)
        Me.lblDortadorRemoveBrokenItems.Name = "lblDortadorRemoveBrokenItems"
        Me.lblDortadorRemoveBrokenItems.TabIndex = 9
        Me.lblDortadorRemoveBrokenItems.Text = "?"
        Me.lblDortadorRemoveBrokenItems.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDortadorRemoveBrokenItems.ForeColor = System.Drawing.Color.Blue
        '
        'chkDortadorShowDamage
        '
        Me.chkDortadorShowDamage.Location = New System.Drawing.Point(8, 128)
        Me.chkDortadorShowDamage.Name = "chkDortadorShowDamage"
        Me.chkDortadorShowDamage.Size = New System.Drawing.Size(226, 20)
        Me.chkDortadorShowDamage.TabIndex = 10
        Me.chkDortadorShowDamage.Text = "Show Damage"
        Me.chkDortadorShowDamage.UseVisualStyleBackColor = True
        '
        'lblDortadorShowDamage
        '
        Me.lblDortadorShowDamage.AutoSize = True
        Me.lblDortadorShowDamage.Location = New System.Drawing.Point(236, 131)
        Me.lblDortadorShowDamage.Name = "lblDortadorShowDamage"
        Me.lblDortadorShowDamage.TabIndex = 11
        Me.lblDortadorShowDamage.Text = "?"
        Me.lblDortadorShowDamage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDortadorShowDamage.ForeColor = System.Drawing.Color.Blue
        '
        'chkDortadorShowPetDamage
        '
        Me.chkDortadorShowPetDamage.Location = New System.Drawing.Point(8, 150)
        Me.chkDortadorShowPetDamage.Name = "chkDortadorShowPetDamage"
        Me.chkDortadorShowPetDamage.Size = New System.Drawing.Size(226, 20)
        Me.chkDortadorShowPetDamage.TabIndex = 12
        Me.chkDortadorShowPetDamage.Text = "Show Pet Damage"
        Me.chkDortadorShowPetDamage.UseVisualStyleBackColor = True
        '
        'lblDortadorShowPetDamage
        '
        Me.lblDortadorShowPetDamage.AutoSize = True
        Me.lblDortadorShowPetDamage.Location = New System.Drawing.Point(236, 153)
        Me.lblDortadorShowPetDamage.Name = "lblDortadorShowPetDamage"
        Me.lblDortadorShowPetDamage.TabIndex = 13
        Me.lblDortadorShowPetDamage.Text = "?"
        Me.lblDortadorShowPetDamage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDortadorShowPetDamage.ForeColor = System.Drawing.Color.Blue
        '
        'chkDortadorFlyingBodies
        '
        Me.chkDortadorFlyingBodies.Location = New System.Drawing.Point(8, 172)
        Me.chkDortadorFlyingBodies.Name = "chkDortadorFlyingBodies"
        Me.chkDortadorFlyingBodies.Size = New System.Drawing.Size(226, 20)
        Me.chkDortadorFlyingBodies.TabIndex = 14
        Me.chkDortadorFlyingBodies.Text = "Flying Bodies"
        Me.chkDortadorFlyingBodies.UseVisualStyleBackColor = True
        '
        'lblDortadorFlyingBodies
        '
        Me.lblDortadorFlyingBodies.AutoSize = True
        Me.lblDortadorFlyingBodies.Location = New System.Drawing.Point(236, 175)
        Me.lblDortadorFlyingBodies.Name = "lblDortadorFlyingBodies"
        Me.lblDortadorFlyingBodies.TabIndex = 15
        Me.lblDortadorFlyingBodies.Text = "?"
        Me.lblDortadorFlyingBodies.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDortadorFlyingBodies.ForeColor = System.Drawing.Color.Blue
        '
        'chkDortadorRockinCriticals
        '
        Me.chkDortadorRockinCriticals.Location = New System.Drawing.Point(8, 194)
        Me.chkDortadorRockinCriticals.Name = "chkDortadorRockinCriticals"
        Me.chkDortadorRockinCriticals.Size = New System.Drawing.Size(226, 20)
        Me.chkDortadorRockinCriticals.TabIndex = 16
        Me.chkDortadorRockinCriticals.Text = "Rockin Criticals"
        Me.chkDortadorRockinCriticals.UseVisualStyleBackColor = True
        '
        'lblDortadorRockinCriticals
        '
        Me.lblDortadorRockinCriticals.AutoSize = True
        Me.lblDortadorRockinCriticals.Location = New System.Drawing.Point(236, 197)
        Me.lblDortadorRockinCriticals.Name = "lblDortadorRockinCriticals"
        Me.lblDortadorRockinCriticals.TabIndex = 17
        Me.lblDortadorRockinCriticals.Text = "?"
        Me.lblDortadorRockinCriticals.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblDortadorRockinCriticals.ForeColor = System.Drawing.Color.Blue
        '
        'fraTeamAGRU
        '
        Me.fraTeamAGRU.Controls.Add(Me.chkNoGoldDrops)
        Me.fraTeamAGRU.Controls.Add(Me.lblNoGoldDrops)
        Me.fraTeamAGRU.Location = New System.Drawing.Point(558, 6)
        Me.fraTeamAGRU.Name = "fraTeamAGRU"
        Me.fraTeamAGRU.Size = New System.Drawing.Size(270, 46)
        Me.fraTeamAGRU.TabIndex = 4
        Me.fraTeamAGRU.TabStop = False
        Me.fraTeamAGRU.Text = "TeamAGRU"
        '
        'chkNoGoldDrops
        '
        Me.chkNoGoldDrops.Location = New System.Drawing.Point(8, 18)
        Me.chkNoGoldDrops.Name = "chkNoGoldDrops"
        Me.chkNoGoldDrops.Size = New System.Drawing.Size(226, 20)
        Me.chkNoGoldDrops.TabIndex = 0
        Me.chkNoGoldDrops.Text = "No Gold Drops"
        Me.chkNoGoldDrops.UseVisualStyleBackColor = True
        '
        'lblNoGoldDrops
        '
        Me.lblNoGoldDrops.AutoSize = True
        Me.lblNoGoldDrops.Location = New System.Drawing.Point(236, 21)
        Me.lblNoGoldDrops.Name = "lblNoGoldDrops"
        Me.lblNoGoldDrops.TabIndex = 1
        Me.lblNoGoldDrops.Text = "?"
        Me.lblNoGoldDrops.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblNoGoldDrops.ForeColor = System.Drawing.Color.Blue
        '
        'fraMaxSound
        '
        Me.fraMaxSound.Controls.Add(Me.chkMaxSoundFreezeTime)
        Me.fraMaxSound.Controls.Add(Me.lblMaxSoundFreezeTime)
        Me.fraMaxSound.Location = New System.Drawing.Point(558, 58)
        Me.fraMaxSound.Name = "fraMaxSound"
        Me.fraMaxSound.Size = New System.Drawing.Size(270, 46)
        Me.fraMaxSound.TabIndex = 5
        Me.fraMaxSound.TabStop = False
        Me.fraMaxSound.Text = "MaxSound"
        '
        'chkMaxSoundFreezeTime
        '
        Me.chkMaxSoundFreezeTime.Location = New System.Drawing.Point(8, 18)
        Me.chkMaxSoundFreezeTime.Name = "chkMaxSoundFreezeTime"
        Me.chkMaxSoundFreezeTime.Size = New System.Drawing.Size(226, 20)
        Me.chkMaxSoundFreezeTime.TabIndex = 0
        Me.chkMaxSoundFreezeTime.Text = "Freeze Time Of Day"
        Me.chkMaxSoundFreezeTime.UseVisualStyleBackColor = True
        '
        'lblMaxSoundFreezeTime
        '
        Me.lblMaxSoundFreezeTime.AutoSize = True
        Me.lblMaxSoundFreezeTime.Location = New System.Drawing.Point(236, 21)
        Me.lblMaxSoundFreezeTime.Name = "lblMaxSoundFreezeTime"
        Me.lblMaxSoundFreezeTime.TabIndex = 1
        Me.lblMaxSoundFreezeTime.Text = "?"
        Me.lblMaxSoundFreezeTime.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblMaxSoundFreezeTime.ForeColor = System.Drawing.Color.Blue
        '
        'fraPelvaZo
        '
        Me.fraPelvaZo.Controls.Add(Me.chkPelvaZoFreezeTime)
        Me.fraPelvaZo.Controls.Add(Me.lblPelvaZoFreezeTime)
        Me.fraPelvaZo.Location = New System.Drawing.Point(558, 58)
        Me.fraPelvaZo.Name = "fraPelvaZo"
        Me.fraPelvaZo.Size = New System.Drawing.Size(270, 46)
        Me.fraPelvaZo.TabIndex = 6
        Me.fraPelvaZo.TabStop = False
        Me.fraPelvaZo.Text = "PelvaZo"
        Me.fraPelvaZo.Visible = False
        '
        'chkPelvaZoFreezeTime
        '
        Me.chkPelvaZoFreezeTime.Location = New System.Drawing.Point(8, 18)
        Me.chkPelvaZoFreezeTime.Name = "chkPelvaZoFreezeTime"
        Me.chkPelvaZoFreezeTime.Size = New System.Drawing.Size(226, 20)
        Me.chkPelvaZoFreezeTime.TabIndex = 0
        Me.chkPelvaZoFreezeTime.Text = "Freeze Time Of Day"
        Me.chkPelvaZoFreezeTime.UseVisualStyleBackColor = True
        '
        'lblPelvaZoFreezeTime
        '
        Me.lblPelvaZoFreezeTime.AutoSize = True
        Me.lblPelvaZoFreezeTime.Location = New System.Drawing.Point(236, 21)
        Me.lblPelvaZoFreezeTime.Name = "lblPelvaZoFreezeTime"
        Me.lblPelvaZoFreezeTime.TabIndex = 1
        Me.lblPelvaZoFreezeTime.Text = "?"
        Me.lblPelvaZoFreezeTime.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPelvaZoFreezeTime.ForeColor = System.Drawing.Color.Blue
        '
        'fraSeldeVik
        '
        Me.fraSeldeVik.Location = New System.Drawing.Point(558, 110)
        Me.fraSeldeVik.Name = "fraSeldeVik"
        Me.fraSeldeVik.Size = New System.Drawing.Size(270, 46)
        Me.fraSeldeVik.TabIndex = 7
        Me.fraSeldeVik.TabStop = False
        Me.fraSeldeVik.Text = "SeldeVik"
        Me.fraSeldeVik.Visible = False
        '
        'fraITBelsaRia
        '
        Me.fraITBelsaRia.Controls.Add(Me.chkITSSUndoMasteryAnytime)
        Me.fraITBelsaRia.Controls.Add(Me.lblITSSUndoMasteryAnytime)
        Me.fraITBelsaRia.Controls.Add(Me.lblD2DSSITUndoMasteryAnytime)
        Me.fraITBelsaRia.Controls.Add(Me.chkITSSIgnoreItemRequirements)
        Me.fraITBelsaRia.Controls.Add(Me.lblITSSIgnoreItemRequirements)
        Me.fraITBelsaRia.Controls.Add(Me.chkITSSRemoveDeathPenalty)
        Me.fraITBelsaRia.Controls.Add(Me.lblITSSRemoveDeathPenalty)
        Me.fraITBelsaRia.Controls.Add(Me.chkITSSRemoveSkillCooldown)
        Me.fraITBelsaRia.Controls.Add(Me.lblITSSRemoveSkillCooldown)
        Me.fraITBelsaRia.Controls.Add(Me.chkITSSUnlimitedEnergyPlayerMonsters)
        Me.fraITBelsaRia.Controls.Add(Me.lblITSSUnlimitedEnergyPlayerMonsters)
        Me.fraITBelsaRia.Controls.Add(Me.chkITSSUnlimitedHealthPlayerMonsters)
        Me.fraITBelsaRia.Controls.Add(Me.lblITSSUnlimitedHealthPlayerMonsters)
        Me.fraITBelsaRia.Controls.Add(Me.chkITSSMoneyNeverGoesDown)
        Me.fraITBelsaRia.Controls.Add(Me.lblITSSMoneyNeverGoesDown)
        Me.fraITBelsaRia.Controls.Add(Me.chkITSSDisableZeusSpeech)
        Me.fraITBelsaRia.Controls.Add(Me.lblITSSDisableZeusSpeech)
        Me.fraITBelsaRia.Controls.Add(Me.chkITSSNoArtifactIngredients)
        Me.fraITBelsaRia.Controls.Add(Me.lblITSSNoArtifactIngredients)
        Me.fraITBelsaRia.Controls.Add(Me.lblD2DITSSNoArtifactIngredients)
        Me.fraITBelsaRia.Controls.Add(Me.chkITSSDisplayAnger)
        Me.fraITBelsaRia.Controls.Add(Me.lblITSSDisplayAnger)
        Me.fraITBelsaRia.Controls.Add(Me.chkITSSLesserFlyingBodies)
        Me.fraITBelsaRia.Controls.Add(Me.lblITSSLesserFlyingBodies)
        Me.fraITBelsaRia.Controls.Add(Me.chkITSSAllBags)
        Me.fraITBelsaRia.Controls.Add(Me.lblITSSAllBags)
        Me.fraITBelsaRia.Controls.Add(Me.lblAllBagsDirections)
        Me.fraITBelsaRia.Controls.Add(Me.chkITSSRemoveReclaimCost)
        Me.fraITBelsaRia.Controls.Add(Me.lblITSSRemoveReclaimCost)
        Me.fraITBelsaRia.Controls.Add(Me.chkITSSRemoveGoldCost)
        Me.fraITBelsaRia.Controls.Add(Me.lblITSSRemoveGoldCost)
        Me.fraITBelsaRia.Location = New System.Drawing.Point(6, 6)
        Me.fraITBelsaRia.Name = "fraITBelsaRia"
        Me.fraITBelsaRia.Size = New System.Drawing.Size(270, 310)
        Me.fraITBelsaRia.TabIndex = 0
        Me.fraITBelsaRia.TabStop = False
        Me.fraITBelsaRia.Text = "BelsaRia"
        '
        'chkITSSUndoMasteryAnytime
        '
        Me.chkITSSUndoMasteryAnytime.Location = New System.Drawing.Point(8, 18)
        Me.chkITSSUndoMasteryAnytime.Name = "chkITSSUndoMasteryAnytime"
        Me.chkITSSUndoMasteryAnytime.Size = New System.Drawing.Size(226, 20)
        Me.chkITSSUndoMasteryAnytime.TabIndex = 0
        Me.chkITSSUndoMasteryAnytime.Text = "Undo Mastery Anytime"
        Me.chkITSSUndoMasteryAnytime.UseVisualStyleBackColor = True
        '
        'lblITSSUndoMasteryAnytime
        '
        Me.lblITSSUndoMasteryAnytime.AutoSize = True
        Me.lblITSSUndoMasteryAnytime.Location = New System.Drawing.Point(236, 21)
        Me.lblITSSUndoMasteryAnytime.Name = "lblITSSUndoMasteryAnytime"
        Me.lblITSSUndoMasteryAnytime.TabIndex = 1
        Me.lblITSSUndoMasteryAnytime.Text = "?"
        Me.lblITSSUndoMasteryAnytime.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITSSUndoMasteryAnytime.ForeColor = System.Drawing.Color.Blue
        '
        'lblD2DSSITUndoMasteryAnytime
        '
        Me.lblD2DSSITUndoMasteryAnytime.AutoSize = True
        Me.lblD2DSSITUndoMasteryAnytime.Location = New System.Drawing.Point(246, 21)
        Me.lblD2DSSITUndoMasteryAnytime.Name = "lblD2DSSITUndoMasteryAnytime"
        Me.lblD2DSSITUndoMasteryAnytime.TabIndex = 2
        Me.lblD2DSSITUndoMasteryAnytime.Text = "D2D"
        '
        'chkITSSIgnoreItemRequirements
        '
        Me.chkITSSIgnoreItemRequirements.Location = New System.Drawing.Point(8, 40)
        Me.chkITSSIgnoreItemRequirements.Name = "chkITSSIgnoreItemRequirements"
        Me.chkITSSIgnoreItemRequirements.Size = New System.Drawing.Size(226, 20)
        Me.chkITSSIgnoreItemRequirements.TabIndex = 3
        Me.chkITSSIgnoreItemRequirements.Text = "Ignore Item Requirements"
        Me.chkITSSIgnoreItemRequirements.UseVisualStyleBackColor = True
        '
        'lblITSSIgnoreItemRequirements
        '
        Me.lblITSSIgnoreItemRequirements.AutoSize = True
        Me.lblITSSIgnoreItemRequirements.Location = New System.Drawing.Point(236, 43)
        Me.lblITSSIgnoreItemRequirements.Name = "lblITSSIgnoreItemRequirements"
        Me.lblITSSIgnoreItemRequirements.TabIndex = 4
        Me.lblITSSIgnoreItemRequirements.Text = "?"
        Me.lblITSSIgnoreItemRequirements.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITSSIgnoreItemRequirements.ForeColor = System.Drawing.Color.Blue
        '
        'chkITSSRemoveDeathPenalty
        '
        Me.chkITSSRemoveDeathPenalty.Location = New System.Drawing.Point(8, 62)
        Me.chkITSSRemoveDeathPenalty.Name = "chkITSSRemoveDeathPenalty"
        Me.chkITSSRemoveDeathPenalty.Size = New System.Drawing.Size(226, 20)
        Me.chkITSSRemoveDeathPenalty.TabIndex = 5
        Me.chkITSSRemoveDeathPenalty.Text = "Remove Death Penalty"
        Me.chkITSSRemoveDeathPenalty.UseVisualStyleBackColor = True
        '
        'lblITSSRemoveDeathPenalty
        '
        Me.lblITSSRemoveDeathPenalty.AutoSize = True
        Me.lblITSSRemoveDeathPenalty.Location = New System.Drawing.Point(236, 65)
        Me.lblITSSRemoveDeathPenalty.Name = "lblITSSRemoveDeathPenalty"
        Me.lblITSSRemoveDeathPenalty.TabIndex = 6
        Me.lblITSSRemoveDeathPenalty.Text = "?"
        Me.lblITSSRemoveDeathPenalty.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITSSRemoveDeathPenalty.ForeColor = System.Drawing.Color.Blue
        '
        'chkITSSRemoveSkillCooldown
        '
        Me.chkITSSRemoveSkillCooldown.Location = New System.Drawing.Point(8, 84)
        Me.chkITSSRemoveSkillCooldown.Name = "chkITSSRemoveSkillCooldown"
        Me.chkITSSRemoveSkillCooldown.Size = New System.Drawing.Size(226, 20)
        Me.chkITSSRemoveSkillCooldown.TabIndex = 7
        Me.chkITSSRemoveSkillCooldown.Text = "Remove Skill Cooldown"
        Me.chkITSSRemoveSkillCooldown.UseVisualStyleBackColor = True
        '
        'lblITSSRemoveSkillCooldown
        '
        Me.lblITSSRemoveSkillCooldown.AutoSize = True
        Me.lblITSSRemoveSkillCooldown.Location = New System.Drawing.Point(236, 87)
        Me.lblITSSRemoveSkillCooldown.Name = "lblITSSRemoveSkillCooldown"
        Me.lblITSSRemoveSkillCooldown.TabIndex = 8
        Me.lblITSSRemoveSkillCooldown.Text = "?"
        Me.lblITSSRemoveSkillCooldown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITSSRemoveSkillCooldown.ForeColor = System.Drawing.Color.Blue
        '
        'chkITSSUnlimitedEnergyPlayerMonsters
        '
        Me.chkITSSUnlimitedEnergyPlayerMonsters.Location = New System.Drawing.Point(8, 106)
        Me.chkITSSUnlimitedEnergyPlayerMonsters.Name = "chkITSSUnlimitedEnergyPlayerMonsters"
        Me.chkITSSUnlimitedEnergyPlayerMonsters.Size = New System.Drawing.Size(226, 20)
        Me.chkITSSUnlimitedEnergyPlayerMonsters.TabIndex = 9
        Me.chkITSSUnlimitedEnergyPlayerMonsters.Text = "Unlimited Energy (Player/Monsters)"
        Me.chkITSSUnlimitedEnergyPlayerMonsters.UseVisualStyleBackColor = True
        '
        'lblITSSUnlimitedEnergyPlayerMonsters
        '
        Me.lblITSSUnlimitedEnergyPlayerMonsters.AutoSize = True
        Me.lblITSSUnlimitedEnergyPlayerMonsters.Location = New System.Drawing.Point(236, 109)
        Me.lblITSSUnlimitedEnergyPlayerMonsters.Name = "lblITSSUnlimitedEnergyPlayerMonsters"
        Me.lblITSSUnlimitedEnergyPlayerMonsters.TabIndex = 10
        Me.lblITSSUnlimitedEnergyPlayerMonsters.Text = "?"
        Me.lblITSSUnlimitedEnergyPlayerMonsters.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITSSUnlimitedEnergyPlayerMonsters.ForeColor = System.Drawing.Color.Blue
        '
        'chkITSSUnlimitedHealthPlayerMonsters
        '
        Me.chkITSSUnlimitedHealthPlayerMonsters.Location = New System.Drawing.Point(8, 128)
        Me.chkITSSUnlimitedHealthPlayerMonsters.Name = "chkITSSUnlimitedHealthPlayerMonsters"
        Me.chkITSSUnlimitedHealthPlayerMonsters.Size = New System.Drawing.Size(226, 20)
        Me.chkITSSUnlimitedHealthPlayerMonsters.TabIndex = 11
        Me.chkITSSUnlimitedHealthPlayerMonsters.Text = "Unlimited Health (Player/Monsters)"
        Me.chkITSSUnlimitedHealthPlayerMonsters.UseVisualStyleBackColor = True
        '
        'lblITSSUnlimitedHealthPlayerMonsters
        '
        Me.lblITSSUnlimitedHealthPlayerMonsters.AutoSize = True
        Me.lblITSSUnlimitedHealthPlayerMonsters.Location = New System.Drawing.Point(236, 131)
        Me.lblITSSUnlimitedHealthPlayerMonsters.Name = "lblITSSUnlimitedHealthPlayerMonsters"
        Me.lblITSSUnlimitedHealthPlayerMonsters.TabIndex = 12
        Me.lblITSSUnlimitedHealthPlayerMonsters.Text = "?"
        Me.lblITSSUnlimitedHealthPlayerMonsters.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITSSUnlimitedHealthPlayerMonsters.ForeColor = System.Drawing.Color.Blue
        '
        'chkITSSMoneyNeverGoesDown
        '
        Me.chkITSSMoneyNeverGoesDown.Location = New System.Drawing.Point(8, 150)
        Me.chkITSSMoneyNeverGoesDown.Name = "chkITSSMoneyNeverGoesDown"
        Me.chkITSSMoneyNeverGoesDown.Size = New System.Drawing.Size(226, 20)
        Me.chkITSSMoneyNeverGoesDown.TabIndex = 13
        Me.chkITSSMoneyNeverGoesDown.Text = "Money Never Goes Down"
        Me.chkITSSMoneyNeverGoesDown.UseVisualStyleBackColor = True
        '
        'lblITSSMoneyNeverGoesDown
        '
        Me.lblITSSMoneyNeverGoesDown.AutoSize = True
        Me.lblITSSMoneyNeverGoesDown.Location = New System.Drawing.Point(236, 153)
        Me.lblITSSMoneyNeverGoesDown.Name = "lblITSSMoneyNeverGoesDown"
        Me.lblITSSMoneyNeverGoesDown.TabIndex = 14
        Me.lblITSSMoneyNeverGoesDown.Text = "?"
        Me.lblITSSMoneyNeverGoesDown.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITSSMoneyNeverGoesDown.ForeColor = System.Drawing.Color.Blue
        '
        'chkITSSDisableZeusSpeech
        '
        Me.chkITSSDisableZeusSpeech.Location = New System.Drawing.Point(8, 172)
        Me.chkITSSDisableZeusSpeech.Name = "chkITSSDisableZeusSpeech"
        Me.chkITSSDisableZeusSpeech.Size = New System.Drawing.Size(226, 20)
        Me.chkITSSDisableZeusSpeech.TabIndex = 15
        Me.chkITSSDisableZeusSpeech.Text = "Disable Zeus Speech"
        Me.chkITSSDisableZeusSpeech.UseVisualStyleBackColor = True
        '
        'lblITSSDisableZeusSpeech
        '
        Me.lblITSSDisableZeusSpeech.AutoSize = True
        Me.lblITSSDisableZeusSpeech.Location = New System.Drawing.Point(236, 175)
        Me.lblITSSDisableZeusSpeech.Name = "lblITSSDisableZeusSpeech"
        Me.lblITSSDisableZeusSpeech.TabIndex = 16
        Me.lblITSSDisableZeusSpeech.Text = "?"
        Me.lblITSSDisableZeusSpeech.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITSSDisableZeusSpeech.ForeColor = System.Drawing.Color.Blue
        '
        'chkITSSNoArtifactIngredients
        '
        Me.chkITSSNoArtifactIngredients.Location = New System.Drawing.Point(8, 194)
        Me.chkITSSNoArtifactIngredients.Name = "chkITSSNoArtifactIngredients"
        Me.chkITSSNoArtifactIngredients.Size = New System.Drawing.Size(226, 20)
        Me.chkITSSNoArtifactIngredients.TabIndex = 17
        Me.chkITSSNoArtifactIngredients.Text = "No Artifact Ingredients"
        Me.chkITSSNoArtifactIngredients.UseVisualStyleBackColor = True
        '
        'lblITSSNoArtifactIngredients
        '
        Me.lblITSSNoArtifactIngredients.AutoSize = True
        Me.lblITSSNoArtifactIngredients.Location = New System.Drawing.Point(236, 197)
        Me.lblITSSNoArtifactIngredients.Name = "lblITSSNoArtifactIngredients"
        Me.lblITSSNoArtifactIngredients.TabIndex = 18
        Me.lblITSSNoArtifactIngredients.Text = "?"
        Me.lblITSSNoArtifactIngredients.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITSSNoArtifactIngredients.ForeColor = System.Drawing.Color.Blue
        '
        'lblD2DITSSNoArtifactIngredients
        '
        Me.lblD2DITSSNoArtifactIngredients.AutoSize = True
        Me.lblD2DITSSNoArtifactIngredients.Location = New System.Drawing.Point(246, 197)
        Me.lblD2DITSSNoArtifactIngredients.Name = "lblD2DITSSNoArtifactIngredients"
        Me.lblD2DITSSNoArtifactIngredients.TabIndex = 19
        Me.lblD2DITSSNoArtifactIngredients.Text = "D2D"
        '
        'chkITSSDisplayAnger
        '
        Me.chkITSSDisplayAnger.Location = New System.Drawing.Point(8, 216)
        Me.chkITSSDisplayAnger.Name = "chkITSSDisplayAnger"
        Me.chkITSSDisplayAnger.Size = New System.Drawing.Size(226, 20)
        Me.chkITSSDisplayAnger.TabIndex = 20
        Me.chkITSSDisplayAnger.Text = "Display Anger"
        Me.chkITSSDisplayAnger.UseVisualStyleBackColor = True
        '
        'lblITSSDisplayAnger
        '
        Me.lblITSSDisplayAnger.AutoSize = True
        Me.lblITSSDisplayAnger.Location = New System.Drawing.Point(236, 219)
        Me.lblITSSDisplayAnger.Name = "lblITSSDisplayAnger"
        Me.lblITSSDisplayAnger.TabIndex = 21
        Me.lblITSSDisplayAnger.Text = "?"
        Me.lblITSSDisplayAnger.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITSSDisplayAnger.ForeColor = System.Drawing.Color.Blue
        '
        'chkITSSLesserFlyingBodies
        '
        Me.chkITSSLesserFlyingBodies.Location = New System.Drawing.Point(8, 238)
        Me.chkITSSLesserFlyingBodies.Name = "chkITSSLesserFlyingBodies"
        Me.chkITSSLesserFlyingBodies.Size = New System.Drawing.Size(226, 20)
        Me.chkITSSLesserFlyingBodies.TabIndex = 22
        Me.chkITSSLesserFlyingBodies.Text = "Lesser Flying Bodies"
        Me.chkITSSLesserFlyingBodies.UseVisualStyleBackColor = True
        '
        'lblITSSLesserFlyingBodies
        '
        Me.lblITSSLesserFlyingBodies.AutoSize = True
        Me.lblITSSLesserFlyingBodies.Location = New System.Drawing.Point(236, 241)
        Me.lblITSSLesserFlyingBodies.Name = "lblITSSLesserFlyingBodies"
        Me.lblITSSLesserFlyingBodies.TabIndex = 23
        Me.lblITSSLesserFlyingBodies.Text = "?"
        Me.lblITSSLesserFlyingBodies.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITSSLesserFlyingBodies.ForeColor = System.Drawing.Color.Blue
        '
        'chkITSSAllBags
        '
        Me.chkITSSAllBags.Location = New System.Drawing.Point(8, 260)
        Me.chkITSSAllBags.Name = "chkITSSAllBags"
        Me.chkITSSAllBags.Size = New System.Drawing.Size(150, 20)
        Me.chkITSSAllBags.TabIndex = 24
        Me.chkITSSAllBags.Text = "All Bags"
        Me.chkITSSAllBags.UseVisualStyleBackColor = True
        '
        'lblITSSAllBags
        '
        Me.lblITSSAllBags.AutoSize = True
        Me.lblITSSAllBags.Location = New System.Drawing.Point(236, 263)
        Me.lblITSSAllBags.Name = "lblITSSAllBags"
        Me.lblITSSAllBags.TabIndex = 25
        Me.lblITSSAllBags.Text = "?"
        Me.lblITSSAllBags.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITSSAllBags.ForeColor = System.Drawing.Color.Blue
        '
        'lblAllBagsDirections
        '
        Me.lblAllBagsDirections.AutoSize = True
        Me.lblAllBagsDirections.Location = New System.Drawing.Point(166, 263)
        Me.lblAllBagsDirections.Name = "lblAllBagsDirections"
        Me.lblAllBagsDirections.TabIndex = 26
        Me.lblAllBagsDirections.Text = "Directions"
        Me.lblAllBagsDirections.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblAllBagsDirections.ForeColor = System.Drawing.Color.Blue
        '
        'chkITSSRemoveReclaimCost
        '
        Me.chkITSSRemoveReclaimCost.Location = New System.Drawing.Point(8, 282)
        Me.chkITSSRemoveReclaimCost.Name = "chkITSSRemoveReclaimCost"
        Me.chkITSSRemoveReclaimCost.Size = New System.Drawing.Size(226, 20)
        Me.chkITSSRemoveReclaimCost.TabIndex = 27
        Me.chkITSSRemoveReclaimCost.Text = "Remove Reclaim Cost"
        Me.chkITSSRemoveReclaimCost.UseVisualStyleBackColor = True
        '
        'lblITSSRemoveReclaimCost
        '
        Me.lblITSSRemoveReclaimCost.AutoSize = True
        Me.lblITSSRemoveReclaimCost.Location = New System.Drawing.Point(236, 285)
        Me.lblITSSRemoveReclaimCost.Name = "lblITSSRemoveReclaimCost"
        Me.lblITSSRemoveReclaimCost.TabIndex = 28
        Me.lblITSSRemoveReclaimCost.Text = "?"
        Me.lblITSSRemoveReclaimCost.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITSSRemoveReclaimCost.ForeColor = System.Drawing.Color.Blue
        '
        'chkITSSRemoveGoldCost
        '
        Me.chkITSSRemoveGoldCost.Location = New System.Drawing.Point(8, 282)
        Me.chkITSSRemoveGoldCost.Name = "chkITSSRemoveGoldCost"
        Me.chkITSSRemoveGoldCost.Size = New System.Drawing.Size(226, 20)
        Me.chkITSSRemoveGoldCost.TabIndex = 29
        Me.chkITSSRemoveGoldCost.Text = "Remove Gold Cost"
        Me.chkITSSRemoveGoldCost.UseVisualStyleBackColor = True
        Me.chkITSSRemoveGoldCost.Visible = False
        '
        'lblITSSRemoveGoldCost
        '
        Me.lblITSSRemoveGoldCost.AutoSize = True
        Me.lblITSSRemoveGoldCost.Location = New System.Drawing.Point(236, 285)
        Me.lblITSSRemoveGoldCost.Name = "lblITSSRemoveGoldCost"
        Me.lblITSSRemoveGoldCost.TabIndex = 30
        Me.lblITSSRemoveGoldCost.Text = "?"
        Me.lblITSSRemoveGoldCost.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITSSRemoveGoldCost.ForeColor = System.Drawing.Color.Blue
        Me.lblITSSRemoveGoldCost.Visible = False
        '
        'fraITDortador
        '
        Me.fraITDortador.Controls.Add(Me.chkITBmanPotionStacking)
        Me.fraITDortador.Controls.Add(Me.lblITBmanPotionStacking)
        Me.fraITDortador.Controls.Add(Me.chkITBmanRelicsInUniques)
        Me.fraITDortador.Controls.Add(Me.lblITBmanRelicsInUniques)
        Me.fraITDortador.Controls.Add(Me.chkITBmanRelicsInAll)
        Me.fraITDortador.Controls.Add(Me.lblITBmanRelicsInAll)
        Me.fraITDortador.Controls.Add(Me.chkITBmanRelicsAreRelative)
        Me.fraITDortador.Controls.Add(Me.lblITBmanRelicsAreRelative)
        Me.fraITDortador.Controls.Add(Me.chkITBmanRemoveBrokenItems)
        Me.fraITDortador.Controls.Add(Me.lblITBmanRemoveBrokenItems)
        Me.fraITDortador.Controls.Add(Me.chkITBmanRemoveCommonItems)
        Me.fraITDortador.Controls.Add(Me.lblITDortadorRemoveCommonItems)
        Me.fraITDortador.Controls.Add(Me.chkITBmanRemoveUncommonItems)
        Me.fraITDortador.Controls.Add(Me.lblITDortadorRemoveUncommonItems)
        Me.fraITDortador.Controls.Add(Me.chkITBmanNoArtifactIngredients)
        Me.fraITDortador.Controls.Add(Me.lblITBmanNoArtifactIngredients)
        Me.fraITDortador.Controls.Add(Me.chkITBmanUniqueChanceMultiplier)
        Me.fraITDortador.Controls.Add(Me.lblITDortadorUniqueChanceMultiplier)
        Me.fraITDortador.Controls.Add(Me.chkITBmanShowDamage)
        Me.fraITDortador.Controls.Add(Me.lblITBmanShowDamage)
        Me.fraITDortador.Controls.Add(Me.chkITBmanShowPetDamage)
        Me.fraITDortador.Controls.Add(Me.lblITBmanShowPetDamage)
        Me.fraITDortador.Controls.Add(Me.chkITBmanFlyingBodies)
        Me.fraITDortador.Controls.Add(Me.lblITBmanFlyingBodies)
        Me.fraITDortador.Controls.Add(Me.chkITBmanRockinCriticals)
        Me.fraITDortador.Controls.Add(Me.lblITBmanRockinCriticals)
        Me.fraITDortador.Controls.Add(Me.chkITBmanShowHidden)
        Me.fraITDortador.Controls.Add(Me.lblITBmanShowHidden)
        Me.fraITDortador.Controls.Add(Me.chkITBmanShowItemsToggle)
        Me.fraITDortador.Controls.Add(Me.lblITDortadorShowItemsToggle)
        Me.fraITDortador.Controls.Add(Me.lblD2DITBmanShowItemsToggle)
        Me.fraITDortador.Controls.Add(Me.chkITDortadorPotionStacking)
        Me.fraITDortador.Controls.Add(Me.lblITDortadorPotionStacking)
        Me.fraITDortador.Controls.Add(Me.chkITDortadorRelicsInUniques)
        Me.fraITDortador.Controls.Add(Me.lblITDortadorRelicsInUniques)
        Me.fraITDortador.Controls.Add(Me.chkITDortadorRelicsInAll)
        Me.fraITDortador.Controls.Add(Me.lblITDortadorRelicsInAll)
        Me.fraITDortador.Controls.Add(Me.chkITDortadorRelicsAreRelative)
        Me.fraITDortador.Controls.Add(Me.lblITDortadorRelicsAreRelative)
        Me.fraITDortador.Controls.Add(Me.chkITDortadorRemoveBrokenItems)
        Me.fraITDortador.Controls.Add(Me.lblITDortadorRemoveBrokenItems)
        Me.fraITDortador.Controls.Add(Me.chkITDortadorRemoveCommonItems)
        Me.fraITDortador.Controls.Add(Me.chkITDortadorRemoveUncommonItems)
        Me.fraITDortador.Controls.Add(Me.chkITDortadorNoArtifactIngredients)
        Me.fraITDortador.Controls.Add(Me.lblITDortadorNoArtifactIngredients)
        Me.fraITDortador.Controls.Add(Me.chkITDortadorUniqueChanceMultiplier)
        Me.fraITDortador.Controls.Add(Me.chkITDortadorShowDamage)
        Me.fraITDortador.Controls.Add(Me.lblITDortadorShowDamage)
        Me.fraITDortador.Controls.Add(Me.chkITDortadorShowPetDamage)
        Me.fraITDortador.Controls.Add(Me.lblITDortadorShowPetDamage)
        Me.fraITDortador.Controls.Add(Me.chkITDortadorFlyingBodies)
        Me.fraITDortador.Controls.Add(Me.lblITDortadorFlyingBodies)
        Me.fraITDortador.Controls.Add(Me.chkITDortadorRockinCriticals)
        Me.fraITDortador.Controls.Add(Me.lblITDortadorRockinCriticals)
        Me.fraITDortador.Controls.Add(Me.chkITDortadorShowHidden)
        Me.fraITDortador.Controls.Add(Me.lblITDortadorShowHidden)
        Me.fraITDortador.Controls.Add(Me.chkITDortadorShowItemsToggle)
        Me.fraITDortador.Controls.Add(Me.lblD2DITDortadorShowItemsToggle)
        Me.fraITDortador.Location = New System.Drawing.Point(282, 6)
        Me.fraITDortador.Name = "fraITDortador"
        Me.fraITDortador.Size = New System.Drawing.Size(270, 354)
        Me.fraITDortador.TabIndex = 1
        Me.fraITDortador.TabStop = False
        Me.fraITDortador.Text = "Dortador"
        '
        'chkITBmanPotionStacking
        '
        Me.chkITBmanPotionStacking.Location = New System.Drawing.Point(8, 18)
        Me.chkITBmanPotionStacking.Name = "chkITBmanPotionStacking"
        Me.chkITBmanPotionStacking.Size = New System.Drawing.Size(226, 20)
        Me.chkITBmanPotionStacking.TabIndex = 0
        Me.chkITBmanPotionStacking.Text = "Potion Stacking"
        Me.chkITBmanPotionStacking.UseVisualStyleBackColor = True
        '
        'lblITBmanPotionStacking
        '
        Me.lblITBmanPotionStacking.AutoSize = True
        Me.lblITBmanPotionStacking.Location = New System.Drawing.Point(236, 21)
        Me.lblITBmanPotionStacking.Name = "lblITBmanPotionStacking"
        Me.lblITBmanPotionStacking.TabIndex = 1
        Me.lblITBmanPotionStacking.Text = "?"
        Me.lblITBmanPotionStacking.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITBmanPotionStacking.ForeColor = System.Drawing.Color.Blue
        '
        'chkITBmanRelicsInUniques
        '
        Me.chkITBmanRelicsInUniques.Location = New System.Drawing.Point(8, 40)
        Me.chkITBmanRelicsInUniques.Name = "chkITBmanRelicsInUniques"
        Me.chkITBmanRelicsInUniques.Size = New System.Drawing.Size(226, 20)
        Me.chkITBmanRelicsInUniques.TabIndex = 2
        Me.chkITBmanRelicsInUniques.Text = "Relics In Uniques"
        Me.chkITBmanRelicsInUniques.UseVisualStyleBackColor = True
        '
        'lblITBmanRelicsInUniques
        '
        Me.lblITBmanRelicsInUniques.AutoSize = True
        Me.lblITBmanRelicsInUniques.Location = New System.Drawing.Point(236, 43)
        Me.lblITBmanRelicsInUniques.Name = "lblITBmanRelicsInUniques"
        Me.lblITBmanRelicsInUniques.TabIndex = 3
        Me.lblITBmanRelicsInUniques.Text = "?"
        Me.lblITBmanRelicsInUniques.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITBmanRelicsInUniques.ForeColor = System.Drawing.Color.Blue
        '
        'chkITBmanRelicsInAll
        '
        Me.chkITBmanRelicsInAll.Location = New System.Drawing.Point(8, 62)
        Me.chkITBmanRelicsInAll.Name = "chkITBmanRelicsInAll"
        Me.chkITBmanRelicsInAll.Size = New System.Drawing.Size(226, 20)
        Me.chkITBmanRelicsInAll.TabIndex = 4
        Me.chkITBmanRelicsInAll.Text = "Relics In All"
        Me.chkITBmanRelicsInAll.UseVisualStyleBackColor = True
        '
        'lblITBmanRelicsInAll
        '
        Me.lblITBmanRelicsInAll.AutoSize = True
        Me.lblITBmanRelicsInAll.Location = New System.Drawing.Point(236, 65)
        Me.lblITBmanRelicsInAll.Name = "lblITBmanRelicsInAll"
        Me.lblITBmanRelicsInAll.TabIndex = 5
        Me.lblITBmanRelicsInAll.Text = "?"
        Me.lblITBmanRelicsInAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITBmanRelicsInAll.ForeColor = System.Drawing.Color.Blue
        '
        'chkITBmanRelicsAreRelative
        '
        Me.chkITBmanRelicsAreRelative.Location = New System.Drawing.Point(8, 84)
        Me.chkITBmanRelicsAreRelative.Name = "chkITBmanRelicsAreRelative"
        Me.chkITBmanRelicsAreRelative.Size = New System.Drawing.Size(226, 20)
        Me.chkITBmanRelicsAreRelative.TabIndex = 6
        Me.chkITBmanRelicsAreRelative.Text = "Relics Are Relative"
        Me.chkITBmanRelicsAreRelative.UseVisualStyleBackColor = True
        '
        'lblITBmanRelicsAreRelative
        '
        Me.lblITBmanRelicsAreRelative.AutoSize = True
        Me.lblITBmanRelicsAreRelative.Location = New System.Drawing.Point(236, 87)
        Me.lblITBmanRelicsAreRelative.Name = "lblITBmanRelicsAreRelative"
        Me.lblITBmanRelicsAreRelative.TabIndex = 7
        Me.lblITBmanRelicsAreRelative.Text = "?"
        Me.lblITBmanRelicsAreRelative.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITBmanRelicsAreRelative.ForeColor = System.Drawing.Color.Blue
        '
        'chkITBmanRemoveBrokenItems
        '
        Me.chkITBmanRemoveBrokenItems.Location = New System.Drawing.Point(8, 106)
        Me.chkITBmanRemoveBrokenItems.Name = "chkITBmanRemoveBrokenItems"
        Me.chkITBmanRemoveBrokenItems.Size = New System.Drawing.Size(226, 20)
        Me.chkITBmanRemoveBrokenItems.TabIndex = 8
        Me.chkITBmanRemoveBrokenItems.Text = "Remove Broken Items"
        Me.chkITBmanRemoveBrokenItems.UseVisualStyleBackColor = True
        '
        'lblITBmanRemoveBrokenItems
        '
        Me.lblITBmanRemoveBrokenItems.AutoSize = True
        Me.lblITBmanRemoveBrokenItems.Location = New System.Drawing.Point(236, 109)
        Me.lblITBmanRemoveBrokenItems.Name = "lblITBmanRemoveBrokenItems"
        Me.lblITBmanRemoveBrokenItems.TabIndex = 9
        Me.lblITBmanRemoveBrokenItems.Text = "?"
        Me.lblITBmanRemoveBrokenItems.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITBmanRemoveBrokenItems.ForeColor = System.Drawing.Color.Blue
        '
        'chkITBmanRemoveCommonItems
        '
        Me.chkITBmanRemoveCommonItems.Location = New System.Drawing.Point(8, 128)
        Me.chkITBmanRemoveCommonItems.Name = "chkITBmanRemoveCommonItems"
        Me.chkITBmanRemoveCommonItems.Size = New System.Drawing.Size(226, 20)
        Me.chkITBmanRemoveCommonItems.TabIndex = 10
        Me.chkITBmanRemoveCommonItems.Text = "Remove Common Items"
        Me.chkITBmanRemoveCommonItems.UseVisualStyleBackColor = True
        '
        'lblITDortadorRemoveCommonItems
        '
        Me.lblITDortadorRemoveCommonItems.AutoSize = True
        Me.lblITDortadorRemoveCommonItems.Location = New System.Drawing.Point(236, 131)
        Me.lblITDortadorRemoveCommonItems.Name = "lblITDortadorRemoveCommonItems"
        Me.lblITDortadorRemoveCommonItems.TabIndex = 11
        Me.lblITDortadorRemoveCommonItems.Text = "?"
        Me.lblITDortadorRemoveCommonItems.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITDortadorRemoveCommonItems.ForeColor = System.Drawing.Color.Blue
        '
        'chkITBmanRemoveUncommonItems
        '
        Me.chkITBmanRemoveUncommonItems.Location = New System.Drawing.Point(8, 150)
        Me.chkITBmanRemoveUncommonItems.Name = "chkITBmanRemoveUncommonItems"
        Me.chkITBmanRemoveUncommonItems.Size = New System.Drawing.Size(226, 20)
        Me.chkITBmanRemoveUncommonItems.TabIndex = 12
        Me.chkITBmanRemoveUncommonItems.Text = "Remove Uncommon Items"
        Me.chkITBmanRemoveUncommonItems.UseVisualStyleBackColor = True
        '
        'lblITDortadorRemoveUncommonItems
        '
        Me.lblITDortadorRemoveUncommonItems.AutoSize = True
        Me.lblITDortadorRemoveUncommonItems.Location = New System.Drawing.Point(236, 153)
        Me.lblITDortadorRemoveUncommonItems.Name = "lblITDortadorRemoveUncommonItems"
        Me.lblITDortadorRemoveUncommonItems.TabIndex = 13
        Me.lblITDortadorRemoveUncommonItems.Text = "?"
        Me.lblITDortadorRemoveUncommonItems.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITDortadorRemoveUncommonItems.ForeColor = System.Drawing.Color.Blue
        '
        'chkITBmanNoArtifactIngredients
        '
        Me.chkITBmanNoArtifactIngredients.Location = New System.Drawing.Point(8, 172)
        Me.chkITBmanNoArtifactIngredients.Name = "chkITBmanNoArtifactIngredients"
        Me.chkITBmanNoArtifactIngredients.Size = New System.Drawing.Size(226, 20)
        Me.chkITBmanNoArtifactIngredients.TabIndex = 14
        Me.chkITBmanNoArtifactIngredients.Text = "No Artifact Ingredients"
        Me.chkITBmanNoArtifactIngredients.UseVisualStyleBackColor = True
        '
        'lblITBmanNoArtifactIngredients
        '
        Me.lblITBmanNoArtifactIngredients.AutoSize = True
        Me.lblITBmanNoArtifactIngredients.Location = New System.Drawing.Point(236, 175)
        Me.lblITBmanNoArtifactIngredients.Name = "lblITBmanNoArtifactIngredients"
        Me.lblITBmanNoArtifactIngredients.TabIndex = 15
        Me.lblITBmanNoArtifactIngredients.Text = "?"
        Me.lblITBmanNoArtifactIngredients.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITBmanNoArtifactIngredients.ForeColor = System.Drawing.Color.Blue
        '
        'chkITBmanUniqueChanceMultiplier
        '
        Me.chkITBmanUniqueChanceMultiplier.Location = New System.Drawing.Point(8, 194)
        Me.chkITBmanUniqueChanceMultiplier.Name = "chkITBmanUniqueChanceMultiplier"
        Me.chkITBmanUniqueChanceMultiplier.Size = New System.Drawing.Size(226, 20)
        Me.chkITBmanUniqueChanceMultiplier.TabIndex = 16
        Me.chkITBmanUniqueChanceMultiplier.Text = "Unique Chance Multiplier (Monsters) (v1.10)"
        Me.chkITBmanUniqueChanceMultiplier.UseVisualStyleBackColor = True
        '
        'lblITDortadorUniqueChanceMultiplier
        '
        Me.lblITDortadorUniqueChanceMultiplier.AutoSize = True
        Me.lblITDortadorUniqueChanceMultiplier.Location = New System.Drawing.Point(236, 197)
        Me.lblITDortadorUniqueChanceMultiplier.Name = "lblITDortadorUniqueChanceMultiplier"
        Me.lblITDortadorUniqueChanceMultiplier.TabIndex = 17
        Me.lblITDortadorUniqueChanceMultiplier.Text = "?"
        Me.lblITDortadorUniqueChanceMultiplier.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITDortadorUniqueChanceMultiplier.ForeColor = System.Drawing.Color.Blue
        '
        'chkITBmanShowDamage
        '
        Me.chkITBmanShowDamage.Location = New System.Drawing.Point(8, 216)
        Me.chkITBmanShowDamage.Name = "chkITBmanShowDamage"
        Me.chkITBmanShowDamage.Size = New System.Drawing.Size(226, 20)
        Me.chkITBmanShowDamage.TabIndex = 18
        Me.chkITBmanShowDamage.Text = "Show Damage"
        Me.chkITBmanShowDamage.UseVisualStyleBackColor = True
        '
        'lblITBmanShowDamage
        '
        Me.lblITBmanShowDamage.AutoSize = True
        Me.lblITBmanShowDamage.Location = New System.Drawing.Point(236, 219)
        Me.lblITBmanShowDamage.Name = "lblITBmanShowDamage"
        Me.lblITBmanShowDamage.TabIndex = 19
        Me.lblITBmanShowDamage.Text = "?"
        Me.lblITBmanShowDamage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITBmanShowDamage.ForeColor = System.Drawing.Color.Blue
        '
        'chkITBmanShowPetDamage
        '
        Me.chkITBmanShowPetDamage.Location = New System.Drawing.Point(8, 238)
        Me.chkITBmanShowPetDamage.Name = "chkITBmanShowPetDamage"
        Me.chkITBmanShowPetDamage.Size = New System.Drawing.Size(226, 20)
        Me.chkITBmanShowPetDamage.TabIndex = 20
        Me.chkITBmanShowPetDamage.Text = "Show Pet Damage"
        Me.chkITBmanShowPetDamage.UseVisualStyleBackColor = True
        '
        'lblITBmanShowPetDamage
        '
        Me.lblITBmanShowPetDamage.AutoSize = True
        Me.lblITBmanShowPetDamage.Location = New System.Drawing.Point(236, 241)
        Me.lblITBmanShowPetDamage.Name = "lblITBmanShowPetDamage"
        Me.lblITBmanShowPetDamage.TabIndex = 21
        Me.lblITBmanShowPetDamage.Text = "?"
        Me.lblITBmanShowPetDamage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITBmanShowPetDamage.ForeColor = System.Drawing.Color.Blue
        '
        'chkITBmanFlyingBodies
        '
        Me.chkITBmanFlyingBodies.Location = New System.Drawing.Point(8, 260)
        Me.chkITBmanFlyingBodies.Name = "chkITBmanFlyingBodies"
        Me.chkITBmanFlyingBodies.Size = New System.Drawing.Size(226, 20)
        Me.chkITBmanFlyingBodies.TabIndex = 22
        Me.chkITBmanFlyingBodies.Text = "Flying Bodies"
        Me.chkITBmanFlyingBodies.UseVisualStyleBackColor = True
        '
        'lblITBmanFlyingBodies
        '
        Me.lblITBmanFlyingBodies.AutoSize = True
        Me.lblITBmanFlyingBodies.Location = New System.Drawing.Point(236, 263)
        Me.lblITBmanFlyingBodies.Name = "lblITBmanFlyingBodies"
        Me.lblITBmanFlyingBodies.TabIndex = 23
        Me.lblITBmanFlyingBodies.Text = "?"
        Me.lblITBmanFlyingBodies.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITBmanFlyingBodies.ForeColor = System.Drawing.Color.Blue
        '
        'chkITBmanRockinCriticals
        '
        Me.chkITBmanRockinCriticals.Location = New System.Drawing.Point(8, 282)
        Me.chkITBmanRockinCriticals.Name = "chkITBmanRockinCriticals"
        Me.chkITBmanRockinCriticals.Size = New System.Drawing.Size(226, 20)
        Me.chkITBmanRockinCriticals.TabIndex = 24
        Me.chkITBmanRockinCriticals.Text = "Rockin Criticals"
        Me.chkITBmanRockinCriticals.UseVisualStyleBackColor = True
        '
        'lblITBmanRockinCriticals
        '
        Me.lblITBmanRockinCriticals.AutoSize = True
        Me.lblITBmanRockinCriticals.Location = New System.Drawing.Point(236, 285)
        Me.lblITBmanRockinCriticals.Name = "lblITBmanRockinCriticals"
        Me.lblITBmanRockinCriticals.TabIndex = 25
        Me.lblITBmanRockinCriticals.Text = "?"
        Me.lblITBmanRockinCriticals.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITBmanRockinCriticals.ForeColor = System.Drawing.Color.Blue
        '
        'chkITBmanShowHidden
        '
        Me.chkITBmanShowHidden.Location = New System.Drawing.Point(8, 304)
        Me.chkITBmanShowHidden.Name = "chkITBmanShowHidden"
        Me.chkITBmanShowHidden.Size = New System.Drawing.Size(226, 20)
        Me.chkITBmanShowHidden.TabIndex = 26
        Me.chkITBmanShowHidden.Text = "Show Hidden Affixes"
        Me.chkITBmanShowHidden.UseVisualStyleBackColor = True
        '
        'lblITBmanShowHidden
        '
        Me.lblITBmanShowHidden.AutoSize = True
        Me.lblITBmanShowHidden.Location = New System.Drawing.Point(236, 307)
        Me.lblITBmanShowHidden.Name = "lblITBmanShowHidden"
        Me.lblITBmanShowHidden.TabIndex = 27
        Me.lblITBmanShowHidden.Text = "?"
        Me.lblITBmanShowHidden.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITBmanShowHidden.ForeColor = System.Drawing.Color.Blue
        '
        'chkITBmanShowItemsToggle
        '
        Me.chkITBmanShowItemsToggle.Location = New System.Drawing.Point(8, 326)
        Me.chkITBmanShowItemsToggle.Name = "chkITBmanShowItemsToggle"
        Me.chkITBmanShowItemsToggle.Size = New System.Drawing.Size(226, 20)
        Me.chkITBmanShowItemsToggle.TabIndex = 28
        Me.chkITBmanShowItemsToggle.Text = "Show Items Toggle"
        Me.chkITBmanShowItemsToggle.UseVisualStyleBackColor = True
        '
        'lblITDortadorShowItemsToggle
        '
        Me.lblITDortadorShowItemsToggle.AutoSize = True
        Me.lblITDortadorShowItemsToggle.Location = New System.Drawing.Point(236, 329)
        Me.lblITDortadorShowItemsToggle.Name = "lblITDortadorShowItemsToggle"
        Me.lblITDortadorShowItemsToggle.TabIndex = 29
        Me.lblITDortadorShowItemsToggle.Text = "?"
        Me.lblITDortadorShowItemsToggle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITDortadorShowItemsToggle.ForeColor = System.Drawing.Color.Blue
        '
        'lblD2DITBmanShowItemsToggle
        '
        Me.lblD2DITBmanShowItemsToggle.AutoSize = True
        Me.lblD2DITBmanShowItemsToggle.Location = New System.Drawing.Point(246, 329)
        Me.lblD2DITBmanShowItemsToggle.Name = "lblD2DITBmanShowItemsToggle"
        Me.lblD2DITBmanShowItemsToggle.TabIndex = 30
        Me.lblD2DITBmanShowItemsToggle.Text = "D2D"
        '
        'chkITDortadorPotionStacking
        '
        Me.chkITDortadorPotionStacking.Location = New System.Drawing.Point(8, 18)
        Me.chkITDortadorPotionStacking.Name = "chkITDortadorPotionStacking"
        Me.chkITDortadorPotionStacking.Size = New System.Drawing.Size(226, 20)
        Me.chkITDortadorPotionStacking.TabIndex = 31
        Me.chkITDortadorPotionStacking.Text = "Potion Stacking"
        Me.chkITDortadorPotionStacking.UseVisualStyleBackColor = True
        Me.chkITDortadorPotionStacking.Visible = False
        '
        'lblITDortadorPotionStacking
        '
        Me.lblITDortadorPotionStacking.AutoSize = True
        Me.lblITDortadorPotionStacking.Location = New System.Drawing.Point(236, 21)
        Me.lblITDortadorPotionStacking.Name = "lblITDortadorPotionStacking"
        Me.lblITDortadorPotionStacking.TabIndex = 32
        Me.lblITDortadorPotionStacking.Text = "?"
        Me.lblITDortadorPotionStacking.Visible = False
        '
        'chkITDortadorRelicsInUniques
        '
        Me.chkITDortadorRelicsInUniques.Location = New System.Drawing.Point(8, 40)
        Me.chkITDortadorRelicsInUniques.Name = "chkITDortadorRelicsInUniques"
        Me.chkITDortadorRelicsInUniques.Size = New System.Drawing.Size(226, 20)
        Me.chkITDortadorRelicsInUniques.TabIndex = 33
        Me.chkITDortadorRelicsInUniques.Text = "Relics In Uniques"
        Me.chkITDortadorRelicsInUniques.UseVisualStyleBackColor = True
        Me.chkITDortadorRelicsInUniques.Visible = False
        '
        'lblITDortadorRelicsInUniques
        '
        Me.lblITDortadorRelicsInUniques.AutoSize = True
        Me.lblITDortadorRelicsInUniques.Location = New System.Drawing.Point(236, 43)
        Me.lblITDortadorRelicsInUniques.Name = "lblITDortadorRelicsInUniques"
        Me.lblITDortadorRelicsInUniques.TabIndex = 34
        Me.lblITDortadorRelicsInUniques.Text = "?"
        Me.lblITDortadorRelicsInUniques.Visible = False
        '
        'chkITDortadorRelicsInAll
        '
        Me.chkITDortadorRelicsInAll.Location = New System.Drawing.Point(8, 62)
        Me.chkITDortadorRelicsInAll.Name = "chkITDortadorRelicsInAll"
        Me.chkITDortadorRelicsInAll.Size = New System.Drawing.Size(226, 20)
        Me.chkITDortadorRelicsInAll.TabIndex = 35
        Me.chkITDortadorRelicsInAll.Text = "Relics In All"
        Me.chkITDortadorRelicsInAll.UseVisualStyleBackColor = True
        Me.chkITDortadorRelicsInAll.Visible = False
        '
        'lblITDortadorRelicsInAll
        '
        Me.lblITDortadorRelicsInAll.AutoSize = True
        Me.lblITDortadorRelicsInAll.Location = New System.Drawing.Point(236, 65)
        Me.lblITDortadorRelicsInAll.Name = "lblITDortadorRelicsInAll"
        Me.lblITDortadorRelicsInAll.TabIndex = 36
        Me.lblITDortadorRelicsInAll.Text = "?"
        Me.lblITDortadorRelicsInAll.Visible = False
        '
        'chkITDortadorRelicsAreRelative
        '
        Me.chkITDortadorRelicsAreRelative.Location = New System.Drawing.Point(8, 84)
        Me.chkITDortadorRelicsAreRelative.Name = "chkITDortadorRelicsAreRelative"
        Me.chkITDortadorRelicsAreRelative.Size = New System.Drawing.Size(226, 20)
        Me.chkITDortadorRelicsAreRelative.TabIndex = 37
        Me.chkITDortadorRelicsAreRelative.Text = "Relics Are Relative"
        Me.chkITDortadorRelicsAreRelative.UseVisualStyleBackColor = True
        Me.chkITDortadorRelicsAreRelative.Visible = False
        '
        'lblITDortadorRelicsAreRelative
        '
        Me.lblITDortadorRelicsAreRelative.AutoSize = True
        Me.lblITDortadorRelicsAreRelative.Location = New System.Drawing.Point(236, 87)
        Me.lblITDortadorRelicsAreRelative.Name = "lblITDortadorRelicsAreRelative"
        Me.lblITDortadorRelicsAreRelative.TabIndex = 38
        Me.lblITDortadorRelicsAreRelative.Text = "?"
        Me.lblITDortadorRelicsAreRelative.Visible = False
        '
        'chkITDortadorRemoveBrokenItems
        '
        Me.chkITDortadorRemoveBrokenItems.Location = New System.Drawing.Point(8, 106)
        Me.chkITDortadorRemoveBrokenItems.Name = "chkITDortadorRemoveBrokenItems"
        Me.chkITDortadorRemoveBrokenItems.Size = New System.Drawing.Size(226, 20)
        Me.chkITDortadorRemoveBrokenItems.TabIndex = 39
        Me.chkITDortadorRemoveBrokenItems.Text = "Remove Broken Items"
        Me.chkITDortadorRemoveBrokenItems.UseVisualStyleBackColor = True
        Me.chkITDortadorRemoveBrokenItems.Visible = False
        '
        'lblITDortadorRemoveBrokenItems
        '
        Me.lblITDortadorRemoveBrokenItems.AutoSize = True
        Me.lblITDortadorRemoveBrokenItems.Location = New System.Drawing.Point(236, 109)
        Me.lblITDortadorRemoveBrokenItems.Name = "lblITDortadorRemoveBrokenItems"
        Me.lblITDortadorRemoveBrokenItems.TabIndex = 40
        Me.lblITDortadorRemoveBrokenItems.Text = "?"
        Me.lblITDortadorRemoveBrokenItems.Visible = False
        '
        'chkITDortadorRemoveCommonItems
        '
        Me.chkITDortadorRemoveCommonItems.Location = New System.Drawing.Point(8, 128)
        Me.chkITDortadorRemoveCommonItems.Name = "chkITDortadorRemoveCommonItems"
        Me.chkITDortadorRemoveCommonItems.Size = New System.Drawing.Size(226, 20)
        Me.chkITDortadorRemoveCommonItems.TabIndex = 41
        Me.chkITDortadorRemoveCommonItems.Text = "Remove Common Items"
        Me.chkITDortadorRemoveCommonItems.UseVisualStyleBackColor = True
        Me.chkITDortadorRemoveCommonItems.Visible = False
        '
        'chkITDortadorRemoveUncommonItems
        '
        Me.chkITDortadorRemoveUncommonItems.Location = New System.Drawing.Point(8, 150)
        Me.chkITDortadorRemoveUncommonItems.Name = "chkITDortadorRemoveUncommonItems"
        Me.chkITDortadorRemoveUncommonItems.Size = New System.Drawing.Size(226, 20)
        Me.chkITDortadorRemoveUncommonItems.TabIndex = 42
        Me.chkITDortadorRemoveUncommonItems.Text = "Remove Uncommon Items"
        Me.chkITDortadorRemoveUncommonItems.UseVisualStyleBackColor = True
        Me.chkITDortadorRemoveUncommonItems.Visible = False
        '
        'chkITDortadorNoArtifactIngredients
        '
        Me.chkITDortadorNoArtifactIngredients.Location = New System.Drawing.Point(8, 172)
        Me.chkITDortadorNoArtifactIngredients.Name = "chkITDortadorNoArtifactIngredients"
        Me.chkITDortadorNoArtifactIngredients.Size = New System.Drawing.Size(226, 20)
        Me.chkITDortadorNoArtifactIngredients.TabIndex = 43
        Me.chkITDortadorNoArtifactIngredients.Text = "No Artifact Ingredients"
        Me.chkITDortadorNoArtifactIngredients.UseVisualStyleBackColor = True
        Me.chkITDortadorNoArtifactIngredients.Visible = False
        '
        'lblITDortadorNoArtifactIngredients
        '
        Me.lblITDortadorNoArtifactIngredients.AutoSize = True
        Me.lblITDortadorNoArtifactIngredients.Location = New System.Drawing.Point(236, 175)
        Me.lblITDortadorNoArtifactIngredients.Name = "lblITDortadorNoArtifactIngredients"
        Me.lblITDortadorNoArtifactIngredients.TabIndex = 44
        Me.lblITDortadorNoArtifactIngredients.Text = "?"
        Me.lblITDortadorNoArtifactIngredients.Visible = False
        '
        'chkITDortadorUniqueChanceMultiplier
        '
        Me.chkITDortadorUniqueChanceMultiplier.Location = New System.Drawing.Point(8, 194)
        Me.chkITDortadorUniqueChanceMultiplier.Name = "chkITDortadorUniqueChanceMultiplier"
        Me.chkITDortadorUniqueChanceMultiplier.Size = New System.Drawing.Size(226, 20)
        Me.chkITDortadorUniqueChanceMultiplier.TabIndex = 45
        Me.chkITDortadorUniqueChanceMultiplier.Text = "Unique Chance Multiplier (Monsters) (v1.10)"
        Me.chkITDortadorUniqueChanceMultiplier.UseVisualStyleBackColor = True
        Me.chkITDortadorUniqueChanceMultiplier.Visible = False
        '
        'chkITDortadorShowDamage
        '
        Me.chkITDortadorShowDamage.Location = New System.Drawing.Point(8, 216)
        Me.chkITDortadorShowDamage.Name = "chkITDortadorShowDamage"
        Me.chkITDortadorShowDamage.Size = New System.Drawing.Size(226, 20)
        Me.chkITDortadorShowDamage.TabIndex = 46
        Me.chkITDortadorShowDamage.Text = "Show Damage"
        Me.chkITDortadorShowDamage.UseVisualStyleBackColor = True
        Me.chkITDortadorShowDamage.Visible = False
        '
        'lblITDortadorShowDamage
        '
        Me.lblITDortadorShowDamage.AutoSize = True
        Me.lblITDortadorShowDamage.Location = New System.Drawing.Point(236, 219)
        Me.lblITDortadorShowDamage.Name = "lblITDortadorShowDamage"
        Me.lblITDortadorShowDamage.TabIndex = 47
        Me.lblITDortadorShowDamage.Text = "?"
        Me.lblITDortadorShowDamage.Visible = False
        '
        'chkITDortadorShowPetDamage
        '
        Me.chkITDortadorShowPetDamage.Location = New System.Drawing.Point(8, 238)
        Me.chkITDortadorShowPetDamage.Name = "chkITDortadorShowPetDamage"
        Me.chkITDortadorShowPetDamage.Size = New System.Drawing.Size(226, 20)
        Me.chkITDortadorShowPetDamage.TabIndex = 48
        Me.chkITDortadorShowPetDamage.Text = "Show Pet Damage"
        Me.chkITDortadorShowPetDamage.UseVisualStyleBackColor = True
        Me.chkITDortadorShowPetDamage.Visible = False
        '
        'lblITDortadorShowPetDamage
        '
        Me.lblITDortadorShowPetDamage.AutoSize = True
        Me.lblITDortadorShowPetDamage.Location = New System.Drawing.Point(236, 241)
        Me.lblITDortadorShowPetDamage.Name = "lblITDortadorShowPetDamage"
        Me.lblITDortadorShowPetDamage.TabIndex = 49
        Me.lblITDortadorShowPetDamage.Text = "?"
        Me.lblITDortadorShowPetDamage.Visible = False
        '
        'chkITDortadorFlyingBodies
        '
        Me.chkITDortadorFlyingBodies.Location = New System.Drawing.Point(8, 260)
        Me.chkITDortadorFlyingBodies.Name = "chkITDortadorFlyingBodies"
        Me.chkITDortadorFlyingBodies.Size = New System.Drawing.Size(226, 20)
        Me.chkITDortadorFlyingBodies.TabIndex = 50
        Me.chkITDortadorFlyingBodies.Text = "Flying Bodies"
        Me.chkITDortadorFlyingBodies.UseVisualStyleBackColor = True
        Me.chkITDortadorFlyingBodies.Visible = False
        '
        'lblITDortadorFlyingBodies
        '
        Me.lblITDortadorFlyingBodies.AutoSize = True
        Me.lblITDortadorFlyingBodies.Location = New System.Drawing.Point(236, 263)
        Me.lblITDortadorFlyingBodies.Name = "lblITDortadorFlyingBodies"
        Me.lblITDortadorFlyingBodies.TabIndex = 51
        Me.lblITDortadorFlyingBodies.Text = "?"
        Me.lblITDortadorFlyingBodies.Visible = False
        '
        'chkITDortadorRockinCriticals
        '
        Me.chkITDortadorRockinCriticals.Location = New System.Drawing.Point(8, 282)
        Me.chkITDortadorRockinCriticals.Name = "chkITDortadorRockinCriticals"
        Me.chkITDortadorRockinCriticals.Size = New System.Drawing.Size(226, 20)
        Me.chkITDortadorRockinCriticals.TabIndex = 52
        Me.chkITDortadorRockinCriticals.Text = "Rockin Criticals"
        Me.chkITDortadorRockinCriticals.UseVisualStyleBackColor = True
        Me.chkITDortadorRockinCriticals.Visible = False
        '
        'lblITDortadorRockinCriticals
        '
        Me.lblITDortadorRockinCriticals.AutoSize = True
        Me.lblITDortadorRockinCriticals.Location = New System.Drawing.Point(236, 285)
        Me.lblITDortadorRockinCriticals.Name = "lblITDortadorRockinCriticals"
        Me.lblITDortadorRockinCriticals.TabIndex = 53
        Me.lblITDortadorRockinCriticals.Text = "?"
        Me.lblITDortadorRockinCriticals.Visible = False
        '
        'chkITDortadorShowHidden
        '
        Me.chkITDortadorShowHidden.Location = New System.Drawing.Point(8, 304)
        Me.chkITDortadorShowHidden.Name = "chkITDortadorShowHidden"
        Me.chkITDortadorShowHidden.Size = New System.Drawing.Size(226, 20)
        Me.chkITDortadorShowHidden.TabIndex = 54
        Me.chkITDortadorShowHidden.Text = "Show Hidden Affixes"
        Me.chkITDortadorShowHidden.UseVisualStyleBackColor = True
        Me.chkITDortadorShowHidden.Visible = False
        '
        'lblITDortadorShowHidden
        '
        Me.lblITDortadorShowHidden.AutoSize = True
        Me.lblITDortadorShowHidden.Location = New System.Drawing.Point(236, 307)
        Me.lblITDortadorShowHidden.Name = "lblITDortadorShowHidden"
        Me.lblITDortadorShowHidden.TabIndex = 55
        Me.lblITDortadorShowHidden.Text = "?"
        Me.lblITDortadorShowHidden.Visible = False
        '
        'chkITDortadorShowItemsToggle
        '
        Me.chkITDortadorShowItemsToggle.Location = New System.Drawing.Point(8, 326)
        Me.chkITDortadorShowItemsToggle.Name = "chkITDortadorShowItemsToggle"
        Me.chkITDortadorShowItemsToggle.Size = New System.Drawing.Size(226, 20)
        Me.chkITDortadorShowItemsToggle.TabIndex = 56
        Me.chkITDortadorShowItemsToggle.Text = "Show Items Toggle"
        Me.chkITDortadorShowItemsToggle.UseVisualStyleBackColor = True
        Me.chkITDortadorShowItemsToggle.Visible = False
        '
        'lblD2DITDortadorShowItemsToggle
        '
        Me.lblD2DITDortadorShowItemsToggle.AutoSize = True
        Me.lblD2DITDortadorShowItemsToggle.Location = New System.Drawing.Point(246, 329)
        Me.lblD2DITDortadorShowItemsToggle.Name = "lblD2DITDortadorShowItemsToggle"
        Me.lblD2DITDortadorShowItemsToggle.TabIndex = 57
        Me.lblD2DITDortadorShowItemsToggle.Text = "D2D"
        Me.lblD2DITDortadorShowItemsToggle.Visible = False
        '
        'fraITRaven
        '
        Me.fraITRaven.Controls.Add(Me.chkITRavenChanceMultiplier)
        Me.fraITRaven.Controls.Add(Me.lblITRavenChanceMultiplier)
        Me.fraITRaven.Controls.Add(Me.chkITRavenChestItems)
        Me.fraITRaven.Controls.Add(Me.lblITRavenChestItems)
        Me.fraITRaven.Controls.Add(Me.chkITRavenExperienceMultiplier)
        Me.fraITRaven.Controls.Add(Me.lblITRavenExperienceMultiplier)
        Me.fraITRaven.Controls.Add(Me.chkITRavenStatsPerLevel)
        Me.fraITRaven.Controls.Add(Me.lblITRavenStatsPerLevel)
        Me.fraITRaven.Controls.Add(Me.chkITRavenSkillsPerLevel)
        Me.fraITRaven.Controls.Add(Me.lblITRavenSkillsPerLevel)
        Me.fraITRaven.Location = New System.Drawing.Point(558, 6)
        Me.fraITRaven.Name = "fraITRaven"
        Me.fraITRaven.Size = New System.Drawing.Size(270, 134)
        Me.fraITRaven.TabIndex = 2
        Me.fraITRaven.TabStop = False
        Me.fraITRaven.Text = "Raven"
        '
        'chkITRavenChanceMultiplier
        '
        Me.chkITRavenChanceMultiplier.Location = New System.Drawing.Point(8, 18)
        Me.chkITRavenChanceMultiplier.Name = "chkITRavenChanceMultiplier"
        Me.chkITRavenChanceMultiplier.Size = New System.Drawing.Size(226, 20)
        Me.chkITRavenChanceMultiplier.TabIndex = 0
        Me.chkITRavenChanceMultiplier.Text = "Unique Chance Multiplier (Chests) (v1.10)"
        Me.chkITRavenChanceMultiplier.UseVisualStyleBackColor = True
        '
        'lblITRavenChanceMultiplier
        '
        Me.lblITRavenChanceMultiplier.AutoSize = True
        Me.lblITRavenChanceMultiplier.Location = New System.Drawing.Point(236, 21)
        Me.lblITRavenChanceMultiplier.Name = "lblITRavenChanceMultiplier"
        Me.lblITRavenChanceMultiplier.TabIndex = 1
        Me.lblITRavenChanceMultiplier.Text = "?"
        Me.lblITRavenChanceMultiplier.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITRavenChanceMultiplier.ForeColor = System.Drawing.Color.Blue
        '
        'chkITRavenChestItems
        '
        Me.chkITRavenChestItems.Location = New System.Drawing.Point(8, 40)
        Me.chkITRavenChestItems.Name = "chkITRavenChestItems"
        Me.chkITRavenChestItems.Size = New System.Drawing.Size(226, 20)
        Me.chkITRavenChestItems.TabIndex = 2
        Me.chkITRavenChestItems.Text = "Increase Chest Items By # (v1.10)"
        Me.chkITRavenChestItems.UseVisualStyleBackColor = True
        '
        'lblITRavenChestItems
        '
        Me.lblITRavenChestItems.AutoSize = True
        Me.lblITRavenChestItems.Location = New System.Drawing.Point(236, 43)
        Me.lblITRavenChestItems.Name = "lblITRavenChestItems"
        Me.lblITRavenChestItems.TabIndex = 3
        Me.lblITRavenChestItems.Text = "?"
        Me.lblITRavenChestItems.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITRavenChestItems.ForeColor = System.Drawing.Color.Blue
        '
        'chkITRavenExperienceMultiplier
        '
        Me.chkITRavenExperienceMultiplier.Location = New System.Drawing.Point(8, 62)
        Me.chkITRavenExperienceMultiplier.Name = "chkITRavenExperienceMultiplier"
        Me.chkITRavenExperienceMultiplier.Size = New System.Drawing.Size(226, 20)
        Me.chkITRavenExperienceMultiplier.TabIndex = 4
        Me.chkITRavenExperienceMultiplier.Text = "Experience Multiplier (v1.10)"
        Me.chkITRavenExperienceMultiplier.UseVisualStyleBackColor = True
        '
        'lblITRavenExperienceMultiplier
        '
        Me.lblITRavenExperienceMultiplier.AutoSize = True
        Me.lblITRavenExperienceMultiplier.Location = New System.Drawing.Point(236, 65)
        Me.lblITRavenExperienceMultiplier.Name = "lblITRavenExperienceMultiplier"
        Me.lblITRavenExperienceMultiplier.TabIndex = 5
        Me.lblITRavenExperienceMultiplier.Text = "?"
        Me.lblITRavenExperienceMultiplier.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITRavenExperienceMultiplier.ForeColor = System.Drawing.Color.Blue
        '
        'chkITRavenStatsPerLevel
        '
        Me.chkITRavenStatsPerLevel.Location = New System.Drawing.Point(8, 84)
        Me.chkITRavenStatsPerLevel.Name = "chkITRavenStatsPerLevel"
        Me.chkITRavenStatsPerLevel.Size = New System.Drawing.Size(226, 20)
        Me.chkITRavenStatsPerLevel.TabIndex = 6
        Me.chkITRavenStatsPerLevel.Text = "Stat Points Gained Per Level (v1.10)"
        Me.chkITRavenStatsPerLevel.UseVisualStyleBackColor = True
        '
        'lblITRavenStatsPerLevel
        '
        Me.lblITRavenStatsPerLevel.AutoSize = True
        Me.lblITRavenStatsPerLevel.Location = New System.Drawing.Point(236, 87)
        Me.lblITRavenStatsPerLevel.Name = "lblITRavenStatsPerLevel"
        Me.lblITRavenStatsPerLevel.TabIndex = 7
        Me.lblITRavenStatsPerLevel.Text = "?"
        Me.lblITRavenStatsPerLevel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITRavenStatsPerLevel.ForeColor = System.Drawing.Color.Blue
        '
        'chkITRavenSkillsPerLevel
        '
        Me.chkITRavenSkillsPerLevel.Location = New System.Drawing.Point(8, 106)
        Me.chkITRavenSkillsPerLevel.Name = "chkITRavenSkillsPerLevel"
        Me.chkITRavenSkillsPerLevel.Size = New System.Drawing.Size(226, 20)
        Me.chkITRavenSkillsPerLevel.TabIndex = 8
        Me.chkITRavenSkillsPerLevel.Text = "Skill Points Gained Per Level (v1.10)"
        Me.chkITRavenSkillsPerLevel.UseVisualStyleBackColor = True
        '
        'lblITRavenSkillsPerLevel
        '
        Me.lblITRavenSkillsPerLevel.AutoSize = True
        Me.lblITRavenSkillsPerLevel.Location = New System.Drawing.Point(236, 109)
        Me.lblITRavenSkillsPerLevel.Name = "lblITRavenSkillsPerLevel"
        Me.lblITRavenSkillsPerLevel.TabIndex = 9
        Me.lblITRavenSkillsPerLevel.Text = "?"
        Me.lblITRavenSkillsPerLevel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITRavenSkillsPerLevel.ForeColor = System.Drawing.Color.Blue
        '
        'fraITTeamAGRU
        '
        Me.fraITTeamAGRU.Controls.Add(Me.chkITNoGoldDrops)
        Me.fraITTeamAGRU.Controls.Add(Me.lblITNoGoldDrops)
        Me.fraITTeamAGRU.Location = New System.Drawing.Point(558, 146)
        Me.fraITTeamAGRU.Name = "fraITTeamAGRU"
        Me.fraITTeamAGRU.Size = New System.Drawing.Size(270, 46)
        Me.fraITTeamAGRU.TabIndex = 3
        Me.fraITTeamAGRU.TabStop = False
        Me.fraITTeamAGRU.Text = "TeamAGRU"
        '
        'chkITNoGoldDrops
        '
        Me.chkITNoGoldDrops.Location = New System.Drawing.Point(8, 18)
        Me.chkITNoGoldDrops.Name = "chkITNoGoldDrops"
        Me.chkITNoGoldDrops.Size = New System.Drawing.Size(226, 20)
        Me.chkITNoGoldDrops.TabIndex = 0
        Me.chkITNoGoldDrops.Text = "No Gold Drops"
        Me.chkITNoGoldDrops.UseVisualStyleBackColor = True
        '
        'lblITNoGoldDrops
        '
        Me.lblITNoGoldDrops.AutoSize = True
        Me.lblITNoGoldDrops.Location = New System.Drawing.Point(236, 21)
        Me.lblITNoGoldDrops.Name = "lblITNoGoldDrops"
        Me.lblITNoGoldDrops.TabIndex = 1
        Me.lblITNoGoldDrops.Text = "?"
        Me.lblITNoGoldDrops.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITNoGoldDrops.ForeColor = System.Drawing.Color.Blue
        '
        'fraITMaxSound
        '
        Me.fraITMaxSound.Controls.Add(Me.chkITMaxSoundFreezeTime)
        Me.fraITMaxSound.Controls.Add(Me.lblITMaxSoundFreezeTime)
        Me.fraITMaxSound.Location = New System.Drawing.Point(558, 198)
        Me.fraITMaxSound.Name = "fraITMaxSound"
        Me.fraITMaxSound.Size = New System.Drawing.Size(270, 46)
        Me.fraITMaxSound.TabIndex = 4
        Me.fraITMaxSound.TabStop = False
        Me.fraITMaxSound.Text = "MaxSound"
        '
        'chkITMaxSoundFreezeTime
        '
        Me.chkITMaxSoundFreezeTime.Location = New System.Drawing.Point(8, 18)
        Me.chkITMaxSoundFreezeTime.Name = "chkITMaxSoundFreezeTime"
        Me.chkITMaxSoundFreezeTime.Size = New System.Drawing.Size(226, 20)
        Me.chkITMaxSoundFreezeTime.TabIndex = 0
        Me.chkITMaxSoundFreezeTime.Text = "Freeze Time Of Day (v1.10)"
        Me.chkITMaxSoundFreezeTime.UseVisualStyleBackColor = True
        '
        'lblITMaxSoundFreezeTime
        '
        Me.lblITMaxSoundFreezeTime.AutoSize = True
        Me.lblITMaxSoundFreezeTime.Location = New System.Drawing.Point(236, 21)
        Me.lblITMaxSoundFreezeTime.Name = "lblITMaxSoundFreezeTime"
        Me.lblITMaxSoundFreezeTime.TabIndex = 1
        Me.lblITMaxSoundFreezeTime.Text = "?"
        Me.lblITMaxSoundFreezeTime.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITMaxSoundFreezeTime.ForeColor = System.Drawing.Color.Blue
        '
        'fraITPelvaZo
        '
        Me.fraITPelvaZo.Controls.Add(Me.chkITPelvaZoFreezeTime)
        Me.fraITPelvaZo.Controls.Add(Me.lblITPelvaZoFreezeTime)
        Me.fraITPelvaZo.Location = New System.Drawing.Point(558, 198)
        Me.fraITPelvaZo.Name = "fraITPelvaZo"
        Me.fraITPelvaZo.Size = New System.Drawing.Size(270, 46)
        Me.fraITPelvaZo.TabIndex = 5
        Me.fraITPelvaZo.TabStop = False
        Me.fraITPelvaZo.Text = "PelvaZo"
        Me.fraITPelvaZo.Visible = False
        '
        'chkITPelvaZoFreezeTime
        '
        Me.chkITPelvaZoFreezeTime.Location = New System.Drawing.Point(8, 18)
        Me.chkITPelvaZoFreezeTime.Name = "chkITPelvaZoFreezeTime"
        Me.chkITPelvaZoFreezeTime.Size = New System.Drawing.Size(226, 20)
        Me.chkITPelvaZoFreezeTime.TabIndex = 0
        Me.chkITPelvaZoFreezeTime.Text = "Freeze Time Of Day (v1.10)"
        Me.chkITPelvaZoFreezeTime.UseVisualStyleBackColor = True
        '
        'lblITPelvaZoFreezeTime
        '
        Me.lblITPelvaZoFreezeTime.AutoSize = True
        Me.lblITPelvaZoFreezeTime.Location = New System.Drawing.Point(236, 21)
        Me.lblITPelvaZoFreezeTime.Name = "lblITPelvaZoFreezeTime"
        Me.lblITPelvaZoFreezeTime.TabIndex = 1
        Me.lblITPelvaZoFreezeTime.Text = "?"
        Me.lblITPelvaZoFreezeTime.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITPelvaZoFreezeTime.ForeColor = System.Drawing.Color.Blue
        '
        'fraITSeldeVik
        '
        Me.fraITSeldeVik.Location = New System.Drawing.Point(558, 250)
        Me.fraITSeldeVik.Name = "fraITSeldeVik"
        Me.fraITSeldeVik.Size = New System.Drawing.Size(270, 46)
        Me.fraITSeldeVik.TabIndex = 6
        Me.fraITSeldeVik.TabStop = False
        Me.fraITSeldeVik.Text = "SeldeVik"
        Me.fraITSeldeVik.Visible = False
        '
        'fraITEJFudd
        '
        Me.fraITEJFudd.Controls.Add(Me.chkITEJFuddRNGFix)
        Me.fraITEJFudd.Controls.Add(Me.lblITEJFuddRNGFix)
        Me.fraITEJFudd.Controls.Add(Me.lblRNGFixNote)
        Me.fraITEJFudd.Location = New System.Drawing.Point(558, 250)
        Me.fraITEJFudd.Name = "fraITEJFudd"
        Me.fraITEJFudd.Size = New System.Drawing.Size(270, 64)
        Me.fraITEJFudd.TabIndex = 7
        Me.fraITEJFudd.TabStop = False
        Me.fraITEJFudd.Text = "EJFudd"
        '
        'chkITEJFuddRNGFix
        '
        Me.chkITEJFuddRNGFix.Location = New System.Drawing.Point(8, 18)
        Me.chkITEJFuddRNGFix.Name = "chkITEJFuddRNGFix"
        Me.chkITEJFuddRNGFix.Size = New System.Drawing.Size(226, 20)
        Me.chkITEJFuddRNGFix.TabIndex = 0
        Me.chkITEJFuddRNGFix.Text = "RNG Fix"
        Me.chkITEJFuddRNGFix.UseVisualStyleBackColor = True
        '
        'lblITEJFuddRNGFix
        '
        Me.lblITEJFuddRNGFix.AutoSize = True
        Me.lblITEJFuddRNGFix.Location = New System.Drawing.Point(236, 21)
        Me.lblITEJFuddRNGFix.Name = "lblITEJFuddRNGFix"
        Me.lblITEJFuddRNGFix.TabIndex = 1
        Me.lblITEJFuddRNGFix.Text = "?"
        Me.lblITEJFuddRNGFix.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITEJFuddRNGFix.ForeColor = System.Drawing.Color.Blue
        '
        'lblRNGFixNote
        '
        Me.lblRNGFixNote.AutoSize = True
        Me.lblRNGFixNote.Location = New System.Drawing.Point(26, 42)
        Me.lblRNGFixNote.Name = "lblRNGFixNote"
        Me.lblRNGFixNote.TabIndex = 2
        Me.lblRNGFixNote.Text = "Engine.dll mod"
        '
        'fraITRick
        '
        Me.fraITRick.Controls.Add(Me.chkITRickSocketFix)
        Me.fraITRick.Controls.Add(Me.lblITRickSocketFix)
        Me.fraITRick.Location = New System.Drawing.Point(558, 320)
        Me.fraITRick.Name = "fraITRick"
        Me.fraITRick.Size = New System.Drawing.Size(270, 46)
        Me.fraITRick.TabIndex = 8
        Me.fraITRick.TabStop = False
        Me.fraITRick.Text = "Rick"
        '
        'chkITRickSocketFix
        '
        Me.chkITRickSocketFix.Location = New System.Drawing.Point(8, 18)
        Me.chkITRickSocketFix.Name = "chkITRickSocketFix"
        Me.chkITRickSocketFix.Size = New System.Drawing.Size(226, 20)
        Me.chkITRickSocketFix.TabIndex = 0
        Me.chkITRickSocketFix.Text = "Socket Fix"
        Me.chkITRickSocketFix.UseVisualStyleBackColor = True
        '
        'lblITRickSocketFix
        '
        Me.lblITRickSocketFix.AutoSize = True
        Me.lblITRickSocketFix.Location = New System.Drawing.Point(236, 21)
        Me.lblITRickSocketFix.Name = "lblITRickSocketFix"
        Me.lblITRickSocketFix.TabIndex = 1
        Me.lblITRickSocketFix.Text = "?"
        Me.lblITRickSocketFix.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITRickSocketFix.ForeColor = System.Drawing.Color.Blue
        '
        'fraITLoS
        '
        Me.fraITLoS.Controls.Add(Me.chkITLoSSlowCastFix)
        Me.fraITLoS.Controls.Add(Me.lblITLoSSlowCastFix)
        Me.fraITLoS.Controls.Add(Me.lblSlowCastNote)
        Me.fraITLoS.Location = New System.Drawing.Point(558, 374)
        Me.fraITLoS.Name = "fraITLoS"
        Me.fraITLoS.Size = New System.Drawing.Size(270, 64)
        Me.fraITLoS.TabIndex = 9
        Me.fraITLoS.TabStop = False
        Me.fraITLoS.Text = "LoS"
        '
        'chkITLoSSlowCastFix
        '
        Me.chkITLoSSlowCastFix.Location = New System.Drawing.Point(8, 18)
        Me.chkITLoSSlowCastFix.Name = "chkITLoSSlowCastFix"
        Me.chkITLoSSlowCastFix.Size = New System.Drawing.Size(226, 20)
        Me.chkITLoSSlowCastFix.TabIndex = 0
        Me.chkITLoSSlowCastFix.Text = "Slow Cast Fix"
        Me.chkITLoSSlowCastFix.UseVisualStyleBackColor = True
        '
        'lblITLoSSlowCastFix
        '
        Me.lblITLoSSlowCastFix.AutoSize = True
        Me.lblITLoSSlowCastFix.Location = New System.Drawing.Point(236, 21)
        Me.lblITLoSSlowCastFix.Name = "lblITLoSSlowCastFix"
        Me.lblITLoSSlowCastFix.TabIndex = 1
        Me.lblITLoSSlowCastFix.Text = "?"
        Me.lblITLoSSlowCastFix.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblITLoSSlowCastFix.ForeColor = System.Drawing.Color.Blue
        '
        'lblSlowCastNote
        '
        Me.lblSlowCastNote.AutoSize = True
        Me.lblSlowCastNote.Location = New System.Drawing.Point(26, 42)
        Me.lblSlowCastNote.Name = "lblSlowCastNote"
        Me.lblSlowCastNote.TabIndex = 2
        Me.lblSlowCastNote.Text = "Needs Patch.dll in the game folder"
        '
        'lblPathInfo
        '
        Me.lblPathInfo.Location = New System.Drawing.Point(8, 518)
        Me.lblPathInfo.Name = "lblPathInfo"
        Me.lblPathInfo.Size = New System.Drawing.Size(560, 30)
        Me.lblPathInfo.Text = ""
        '
        'lblD2DCompatible
        '
        Me.lblD2DCompatible.AutoSize = True
        Me.lblD2DCompatible.Location = New System.Drawing.Point(600, 518)
        Me.lblD2DCompatible.Name = "lblD2DCompatible"
        Me.lblD2DCompatible.Text = "D2D = D2D compatible"
        '
        'lblWarning
        '
        Me.lblWarning.Location = New System.Drawing.Point(8, 552)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(640, 20)
        Me.lblWarning.Text = "The game is running: close it before changing mods."
        Me.lblWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblWarning.ForeColor = System.Drawing.Color.Red
        Me.lblWarning.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(756, 550)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 26)
        Me.cmdClose.Text = "&Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'tmrRefresh
        '
        Me.tmrRefresh.Interval = 1000
        '
        'tmrWarning
        '
        Me.tmrWarning.Interval = 1000
        '
        'frmMods
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.lblPathInfo)
        Me.Controls.Add(Me.lblD2DCompatible)
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.MenuStripMain)
        Me.ClientSize = New System.Drawing.Size(862, 584)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStripMain
        Me.MaximizeBox = False
        Me.Name = "frmMods"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mods"
        Me.MenuStripMain.ResumeLayout(False)
        Me.MenuStripMain.PerformLayout()
        Me.tabMain.ResumeLayout(False)
        Me.TQ.ResumeLayout(False)
        Me.TQ.PerformLayout()
        Me.IT.ResumeLayout(False)
        Me.IT.PerformLayout()
        Me.fraBelsaRia.ResumeLayout(False)
        Me.fraBelsaRia.PerformLayout()
        Me.fraRaven.ResumeLayout(False)
        Me.fraRaven.PerformLayout()
        Me.fraBman.ResumeLayout(False)
        Me.fraBman.PerformLayout()
        Me.fraDortador.ResumeLayout(False)
        Me.fraDortador.PerformLayout()
        Me.fraTeamAGRU.ResumeLayout(False)
        Me.fraTeamAGRU.PerformLayout()
        Me.fraMaxSound.ResumeLayout(False)
        Me.fraMaxSound.PerformLayout()
        Me.fraPelvaZo.ResumeLayout(False)
        Me.fraPelvaZo.PerformLayout()
        Me.fraSeldeVik.ResumeLayout(False)
        Me.fraSeldeVik.PerformLayout()
        Me.fraITBelsaRia.ResumeLayout(False)
        Me.fraITBelsaRia.PerformLayout()
        Me.fraITDortador.ResumeLayout(False)
        Me.fraITDortador.PerformLayout()
        Me.fraITRaven.ResumeLayout(False)
        Me.fraITRaven.PerformLayout()
        Me.fraITTeamAGRU.ResumeLayout(False)
        Me.fraITTeamAGRU.PerformLayout()
        Me.fraITMaxSound.ResumeLayout(False)
        Me.fraITMaxSound.PerformLayout()
        Me.fraITPelvaZo.ResumeLayout(False)
        Me.fraITPelvaZo.PerformLayout()
        Me.fraITSeldeVik.ResumeLayout(False)
        Me.fraITSeldeVik.PerformLayout()
        Me.fraITEJFudd.ResumeLayout(False)
        Me.fraITEJFudd.PerformLayout()
        Me.fraITRick.ResumeLayout(False)
        Me.fraITRick.PerformLayout()
        Me.fraITLoS.ResumeLayout(False)
        Me.fraITLoS.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chkITBmanRemoveCommonItems As System.Windows.Forms.CheckBox
    Friend WithEvents lblITBmanRemoveBrokenItems As System.Windows.Forms.Label
    Friend WithEvents chkITBmanRemoveBrokenItems As System.Windows.Forms.CheckBox
    Friend WithEvents lblITBmanRelicsInAll As System.Windows.Forms.Label
    Friend WithEvents chkITBmanRelicsInAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblITBmanRelicsAreRelative As System.Windows.Forms.Label
    Friend WithEvents chkITBmanRelicsAreRelative As System.Windows.Forms.CheckBox
    Friend WithEvents lblITBmanFlyingBodies As System.Windows.Forms.Label
    Friend WithEvents chkITBmanFlyingBodies As System.Windows.Forms.CheckBox
    Friend WithEvents lblITBmanShowDamage As System.Windows.Forms.Label
    Friend WithEvents chkITBmanShowDamage As System.Windows.Forms.CheckBox
    Friend WithEvents lblITBmanRelicsInUniques As System.Windows.Forms.Label
    Friend WithEvents chkITBmanRelicsInUniques As System.Windows.Forms.CheckBox
    Friend WithEvents lblITBmanPotionStacking As System.Windows.Forms.Label
    Friend WithEvents chkITBmanPotionStacking As System.Windows.Forms.CheckBox
    Friend WithEvents lblITBmanShowPetDamage As System.Windows.Forms.Label
    Friend WithEvents chkITBmanShowPetDamage As System.Windows.Forms.CheckBox
    Friend WithEvents lblITBmanNoArtifactIngredients As System.Windows.Forms.Label
    Friend WithEvents chkITBmanNoArtifactIngredients As System.Windows.Forms.CheckBox
    Friend WithEvents lblITBmanRockinCriticals As System.Windows.Forms.Label
    Friend WithEvents chkITBmanRockinCriticals As System.Windows.Forms.CheckBox
    Friend WithEvents chkITBmanUniqueChanceMultiplier As System.Windows.Forms.CheckBox
    Friend WithEvents chkITBmanShowItemsToggle As System.Windows.Forms.CheckBox
    Friend WithEvents lblD2DITBmanShowItemsToggle As System.Windows.Forms.Label
    Friend WithEvents fraITTeamAGRU As System.Windows.Forms.GroupBox
    Friend WithEvents lblITNoGoldDrops As System.Windows.Forms.Label
    Friend WithEvents chkITNoGoldDrops As System.Windows.Forms.CheckBox
    Friend WithEvents fraITMaxSound As System.Windows.Forms.GroupBox
    Friend WithEvents lblITMaxSoundFreezeTime As System.Windows.Forms.Label
    Friend WithEvents chkITMaxSoundFreezeTime As System.Windows.Forms.CheckBox
    Friend WithEvents fraITRaven As System.Windows.Forms.GroupBox
    Friend WithEvents lblITRavenChestItems As System.Windows.Forms.Label
    Friend WithEvents chkITRavenChestItems As System.Windows.Forms.CheckBox
    Friend WithEvents chkITRavenChanceMultiplier As System.Windows.Forms.CheckBox
    Friend WithEvents lblITRavenSkillsPerLevel As System.Windows.Forms.Label
    Friend WithEvents chkITRavenSkillsPerLevel As System.Windows.Forms.CheckBox
    Friend WithEvents lblITRavenStatsPerLevel As System.Windows.Forms.Label
End Class
