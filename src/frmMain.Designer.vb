Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStripMain = New System.Windows.Forms.MenuStrip()
        Me.mnuMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCharacter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModsBy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLinks = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownload = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainRunTQ = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainRunTQPVP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainRunIT = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainGameOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainDisableTQIntroVideos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainDisableITIntroVideo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainChangeTQCDKey = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainChangeITCDKey = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMainSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMainExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCharacterExpandCaravan = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCharacterExpandSS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCharacterViewSummary = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCharacterViewInventory = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCharacterCopyToMainQuest = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCharacterMakeACopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCharacterFixAllSkins = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCharacterRestoreORIG = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCharacterResetUniqueID = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCharacterDeleteCharacter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCharacterDeleteORIGBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCharacterTitanCalcLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLinksMyTQWebsite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLinksMyWebsiteForums = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLinksWordsFromTheSoul = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLinksTitanQuestNet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLinksTQITWiki = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIGNWebsite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLinksRavensModsDownloads = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLinksCommunityPatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLinksUpdatedCommunityPatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLinksGrimDawn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownloadUpdateNow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDownloadLite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownloadFull = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownloadOriginalGameFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDownloadTQLoot = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownloadITLoot = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDownloadRavensTQMercury = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownloadDeighvydsITCameraMod = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownloadDeighvydsTQCameraMod = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDownloadMaxMcGuiresTextureViewer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownloadBenjaminHaischArcExplorer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownloadPreedsGetItAllModule = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownloadItemusModule = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDownloadBmansTQVault = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownloadBmansTQVaultS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDownloadCBFP = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDownloadAllSkinsIT = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDownloadAllSkinsTQ = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMailerTool = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSysIcon = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuSysIconQuit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.QuitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.sysIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.tmrFixMe = New System.Windows.Forms.Timer(Me.components)
        Me.tmrQOTD = New System.Windows.Forms.Timer(Me.components)
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.Main = New System.Windows.Forms.TabPage()
        Me.Character = New System.Windows.Forms.TabPage()
        Me.About = New System.Windows.Forms.TabPage()
        Me.lblCharacters = New System.Windows.Forms.Label()
        Me.lstCharList = New System.Windows.Forms.ListBox()
        Me.lblCharTotal = New System.Windows.Forms.Label()
        Me.lstCharFiles = New System.Windows.Forms.ListBox()
        Me.lblLatestNews = New System.Windows.Forms.Label()
        Me.rtfLatestNews = New System.Windows.Forms.RichTextBox()
        Me.cmdGetNews = New System.Windows.Forms.Button()
        Me.btnUpdateNow = New System.Windows.Forms.Button()
        Me.cmdFixCaravanFiles = New System.Windows.Forms.Button()
        Me.lblFixAllInformation = New System.Windows.Forms.Label()
        Me.cmdPatchGame = New System.Windows.Forms.Button()
        Me.lblPatchGameInformation = New System.Windows.Forms.Label()
        Me.lblAllSkinsMod = New System.Windows.Forms.Label()
        Me.btnFixAllSkins = New System.Windows.Forms.Button()
        Me.btnResetAllSkins = New System.Windows.Forms.Button()
        Me.picDefilerLogo = New System.Windows.Forms.PictureBox()
        Me.lblQuoteOfTheDay = New System.Windows.Forms.Label()
        Me.lblQOTD = New System.Windows.Forms.Label()
        Me.lblQuoteLink = New System.Windows.Forms.LinkLabel()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.lblCharacterName = New System.Windows.Forms.Label()
        Me.tabStats = New System.Windows.Forms.TabControl()
        Me.Basic = New System.Windows.Forms.TabPage()
        Me.Stats = New System.Windows.Forms.TabPage()
        Me.Masteries = New System.Windows.Forms.TabPage()
        Me.SkillsList = New System.Windows.Forms.TabPage()
        Me.Inventory = New System.Windows.Forms.TabPage()
        Me.DiffWPs = New System.Windows.Forms.TabPage()
        Me.Rebirth = New System.Windows.Forms.TabPage()
        Me.DeathsKills = New System.Windows.Forms.TabPage()
        Me.Misc = New System.Windows.Forms.TabPage()
        Me.lblDisplayName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.cmdChangeCharacterName = New System.Windows.Forms.Button()
        Me.lblDisplayLevel = New System.Windows.Forms.Label()
        Me.lblLevel = New System.Windows.Forms.Label()
        Me.cmdChangeLevel = New System.Windows.Forms.Button()
        Me.lblDisplayExperience = New System.Windows.Forms.Label()
        Me.txtExperience = New System.Windows.Forms.TextBox()
        Me.cmdChangeExperience = New System.Windows.Forms.Button()
        Me.lblDisplayGold = New System.Windows.Forms.Label()
        Me.txtGold = New System.Windows.Forms.TextBox()
        Me.cmdChangeGold = New System.Windows.Forms.Button()
        Me.cmdLevelMeUp = New System.Windows.Forms.Button()
        Me.lblLevelMeUp = New System.Windows.Forms.Label()
        Me.lblGender = New System.Windows.Forms.Label()
        Me.optMale = New System.Windows.Forms.RadioButton()
        Me.optFemale = New System.Windows.Forms.RadioButton()
        Me.lblTunicColor = New System.Windows.Forms.Label()
        Me.cboTunicColor = New System.Windows.Forms.ComboBox()
        Me.lblCurrentStats = New System.Windows.Forms.Label()
        Me.lblDisplayHealth = New System.Windows.Forms.Label()
        Me.lblHealth = New System.Windows.Forms.Label()
        Me.cmdChangeHealth = New System.Windows.Forms.Button()
        Me.lblDisplayEnergy = New System.Windows.Forms.Label()
        Me.lblEnergy = New System.Windows.Forms.Label()
        Me.cmdChangeEnergy = New System.Windows.Forms.Button()
        Me.lblDisplayStrength = New System.Windows.Forms.Label()
        Me.lblStrength = New System.Windows.Forms.Label()
        Me.cmdChangeStrength = New System.Windows.Forms.Button()
        Me.lblDisplayIntelligence = New System.Windows.Forms.Label()
        Me.lblIntelligence = New System.Windows.Forms.Label()
        Me.cmdChangeIntelligence = New System.Windows.Forms.Button()
        Me.lblDisplayDexterity = New System.Windows.Forms.Label()
        Me.lblDexterity = New System.Windows.Forms.Label()
        Me.cmdChangeDexterity = New System.Windows.Forms.Button()
        Me.lblDisplayStatPoints = New System.Windows.Forms.Label()
        Me.lblStatPoints = New System.Windows.Forms.Label()
        Me.cmdChangeStatPoints = New System.Windows.Forms.Button()
        Me.lblBaseNote = New System.Windows.Forms.Label()
        Me.fraSkillPoints = New System.Windows.Forms.GroupBox()
        Me.lblDisplaySkillPoints = New System.Windows.Forms.Label()
        Me.lblSkillPoints = New System.Windows.Forms.Label()
        Me.cmdChangeSkillPoints = New System.Windows.Forms.Button()
        Me.lblDisplayReclamationPoints = New System.Windows.Forms.Label()
        Me.lblReclamationPoints = New System.Windows.Forms.Label()
        Me.cmdChangeReclamationPoints = New System.Windows.Forms.Button()
        Me.lblReclamationNote = New System.Windows.Forms.Label()
        Me.fraMasteries = New System.Windows.Forms.GroupBox()
        Me.lblMasteriesAvailable = New System.Windows.Forms.Label()
        Me.cboMasteriesAvailable = New System.Windows.Forms.ComboBox()
        Me.lblDisplayMasteryOne = New System.Windows.Forms.Label()
        Me.lblMasteryOne = New System.Windows.Forms.Label()
        Me.cmdResetMasteryOne = New System.Windows.Forms.Button()
        Me.lblDisplayMasteryTwo = New System.Windows.Forms.Label()
        Me.lblMasteryTwo = New System.Windows.Forms.Label()
        Me.cmdResetMasteryTwo = New System.Windows.Forms.Button()
        Me.lblMasteryNote = New System.Windows.Forms.Label()
        Me.lblMasteryCheat = New System.Windows.Forms.Label()
        Me.lblYourSkills = New System.Windows.Forms.Label()
        Me.lstSkills = New System.Windows.Forms.ListBox()
        Me.lstSkillsIndex = New System.Windows.Forms.ListBox()
        Me.lblTotalSkills = New System.Windows.Forms.Label()
        Me.lblDisplaySkillRecord = New System.Windows.Forms.Label()
        Me.lblSkillRecord = New System.Windows.Forms.Label()
        Me.lblDisplaySkillLevel = New System.Windows.Forms.Label()
        Me.lblSkillLevel = New System.Windows.Forms.Label()
        Me.cmdChangeSkillLevel = New System.Windows.Forms.Button()
        Me.cmdDeleteSkill = New System.Windows.Forms.Button()
        Me.lblSkillsOrderNote = New System.Windows.Forms.Label()
        Me.lblNumberOfBags = New System.Windows.Forms.Label()
        Me.lblSelectedBag = New System.Windows.Forms.Label()
        Me.tabInventory = New System.Windows.Forms.TabControl()
        Me.pagInventory = New System.Windows.Forms.TabPage()
        Me.lstInventory = New System.Windows.Forms.ListBox()
        Me.pagBag1 = New System.Windows.Forms.TabPage()
        Me.lstBag1 = New System.Windows.Forms.ListBox()
        Me.pagBag2 = New System.Windows.Forms.TabPage()
        Me.lstBag2 = New System.Windows.Forms.ListBox()
        Me.pagBag3 = New System.Windows.Forms.TabPage()
        Me.lstBag3 = New System.Windows.Forms.ListBox()
        Me.pagEquipped = New System.Windows.Forms.TabPage()
        Me.lstEquipped = New System.Windows.Forms.ListBox()
        Me.lblBasicItemInfo = New System.Windows.Forms.Label()
        Me.lblTestNote = New System.Windows.Forms.Label()
        Me.lblHighestOpen = New System.Windows.Forms.Label()
        Me.cboHighestDifficulty = New System.Windows.Forms.ComboBox()
        Me.fraSelectDifficulty = New System.Windows.Forms.GroupBox()
        Me.optWPsNormal = New System.Windows.Forms.RadioButton()
        Me.optWPsEpic = New System.Windows.Forms.RadioButton()
        Me.optWPsLegendary = New System.Windows.Forms.RadioButton()
        Me.lblGreece = New System.Windows.Forms.Label()
        Me.chkCheckAllGreece = New System.Windows.Forms.CheckBox()
        Me.chkCity0 = New System.Windows.Forms.CheckBox()
        Me.chkCity1 = New System.Windows.Forms.CheckBox()
        Me.chkCity2 = New System.Windows.Forms.CheckBox()
        Me.chkCity3 = New System.Windows.Forms.CheckBox()
        Me.chkCity4 = New System.Windows.Forms.CheckBox()
        Me.chkCity5 = New System.Windows.Forms.CheckBox()
        Me.chkCity6 = New System.Windows.Forms.CheckBox()
        Me.lblEgypt = New System.Windows.Forms.Label()
        Me.chkCheckAllEgypt = New System.Windows.Forms.CheckBox()
        Me.chkCity7 = New System.Windows.Forms.CheckBox()
        Me.chkCity8 = New System.Windows.Forms.CheckBox()
        Me.chkCity9 = New System.Windows.Forms.CheckBox()
        Me.chkCity10 = New System.Windows.Forms.CheckBox()
        Me.chkCity11 = New System.Windows.Forms.CheckBox()
        Me.chkCity12 = New System.Windows.Forms.CheckBox()
        Me.chkCity13 = New System.Windows.Forms.CheckBox()
        Me.lblOrient = New System.Windows.Forms.Label()
        Me.chkCheckAllOrient = New System.Windows.Forms.CheckBox()
        Me.chkCity14 = New System.Windows.Forms.CheckBox()
        Me.chkCity15 = New System.Windows.Forms.CheckBox()
        Me.chkCity16 = New System.Windows.Forms.CheckBox()
        Me.chkCity17 = New System.Windows.Forms.CheckBox()
        Me.chkCity18 = New System.Windows.Forms.CheckBox()
        Me.chkCity19 = New System.Windows.Forms.CheckBox()
        Me.chkCity20 = New System.Windows.Forms.CheckBox()
        Me.chkCity21 = New System.Windows.Forms.CheckBox()
        Me.lblHades = New System.Windows.Forms.Label()
        Me.chkCheckAllHades = New System.Windows.Forms.CheckBox()
        Me.chkCity22 = New System.Windows.Forms.CheckBox()
        Me.chkCity23 = New System.Windows.Forms.CheckBox()
        Me.chkCity24 = New System.Windows.Forms.CheckBox()
        Me.chkCity25 = New System.Windows.Forms.CheckBox()
        Me.chkCity26 = New System.Windows.Forms.CheckBox()
        Me.chkCity27 = New System.Windows.Forms.CheckBox()
        Me.chkCity28 = New System.Windows.Forms.CheckBox()
        Me.chkCity29 = New System.Windows.Forms.CheckBox()
        Me.cmdSaveWPData = New System.Windows.Forms.Button()
        Me.fraRebirths = New System.Windows.Forms.GroupBox()
        Me.lblSLDifficulty = New System.Windows.Forms.Label()
        Me.optRFNormal = New System.Windows.Forms.RadioButton()
        Me.lblRFNormal = New System.Windows.Forms.Label()
        Me.optRFEpic = New System.Windows.Forms.RadioButton()
        Me.lblRFEpic = New System.Windows.Forms.Label()
        Me.optRFLegendary = New System.Windows.Forms.RadioButton()
        Me.lblRFLegendary = New System.Windows.Forms.Label()
        Me.lblStartingLocation = New System.Windows.Forms.Label()
        Me.cboStartingLocation = New System.Windows.Forms.ComboBox()
        Me.cmdSetRF = New System.Windows.Forms.Button()
        Me.lblRFShorcuts = New System.Windows.Forms.Label()
        Me.cboRFShortcuts = New System.Windows.Forms.ComboBox()
        Me.lblRebirthNote = New System.Windows.Forms.Label()
        Me.lblDisplayNumberOfDeaths = New System.Windows.Forms.Label()
        Me.txtNumberOfDeaths = New System.Windows.Forms.TextBox()
        Me.btnResetDeaths = New System.Windows.Forms.Button()
        Me.lblDisplayNumberOfKills = New System.Windows.Forms.Label()
        Me.txtNumberOfKills = New System.Windows.Forms.TextBox()
        Me.lblDisplayKillToDeathRatio = New System.Windows.Forms.Label()
        Me.txtKillToDeathRatio = New System.Windows.Forms.TextBox()
        Me.lblDisplayKillToLevelRatio = New System.Windows.Forms.Label()
        Me.txtKillToLevelRatio = New System.Windows.Forms.TextBox()
        Me.lblDisplayExperienceFromKills = New System.Windows.Forms.Label()
        Me.txtExperienceFromKills = New System.Windows.Forms.TextBox()
        Me.lblDisplayXPToLevelRatio = New System.Windows.Forms.Label()
        Me.txtXPToLevelRatio = New System.Windows.Forms.TextBox()
        Me.lblDisplayPlayerScore = New System.Windows.Forms.Label()
        Me.txtPlayerScore = New System.Windows.Forms.TextBox()
        Me.lblDisplayHitsReceived = New System.Windows.Forms.Label()
        Me.txtHitsReceived = New System.Windows.Forms.TextBox()
        Me.lblDisplayHitsInflicted = New System.Windows.Forms.Label()
        Me.txtHitsInflicted = New System.Windows.Forms.TextBox()
        Me.lblDisplayCriticalHitsInflicted = New System.Windows.Forms.Label()
        Me.txtCriticalHitsInflicted = New System.Windows.Forms.TextBox()
        Me.lblGreatestDamageDealt = New System.Windows.Forms.Label()
        Me.txtGreatestDamage = New System.Windows.Forms.TextBox()
        Me.cmdResetDamageDealt = New System.Windows.Forms.Button()
        Me.lblMonsterKilledNormal = New System.Windows.Forms.Label()
        Me.txtMonsterNormal = New System.Windows.Forms.TextBox()
        Me.lblMonsterKilledEpic = New System.Windows.Forms.Label()
        Me.txtMonsterEpic = New System.Windows.Forms.TextBox()
        Me.lblMonsterKilledLegendary = New System.Windows.Forms.Label()
        Me.txtMonsterLegendary = New System.Windows.Forms.TextBox()
        Me.lblDisplayPlayTimeInSeconds = New System.Windows.Forms.Label()
        Me.txtPlayTimeInSeconds = New System.Windows.Forms.TextBox()
        Me.lblPotionsUsed = New System.Windows.Forms.Label()
        Me.lblDisplayHealthPotions = New System.Windows.Forms.Label()
        Me.lblHealthPotions = New System.Windows.Forms.Label()
        Me.lblDisplayManaPotions = New System.Windows.Forms.Label()
        Me.lblManaPotions = New System.Windows.Forms.Label()
        Me.lblDisplayHeaderVersion = New System.Windows.Forms.Label()
        Me.lblHeaderVersion = New System.Windows.Forms.Label()
        Me.lblDisplayPlayerVersion = New System.Windows.Forms.Label()
        Me.lblPlayerVersion = New System.Windows.Forms.Label()
        Me.lblDisplayTeleportDataVersion = New System.Windows.Forms.Label()
        Me.lblTeleportDataVersion = New System.Windows.Forms.Label()
        Me.lblDisplayRespawnDataVersion = New System.Windows.Forms.Label()
        Me.lblRespawnDataVersion = New System.Windows.Forms.Label()
        Me.lblDisplayRebirthDataVersion = New System.Windows.Forms.Label()
        Me.lblRebirthDataVersion = New System.Windows.Forms.Label()
        Me.lblDisplayDeathPenalty = New System.Windows.Forms.Label()
        Me.lblDeathPenalty = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblProgram = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblRevision = New System.Windows.Forms.Label()
        Me.lblBETA = New System.Windows.Forms.Label()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.lblVersionUpload = New System.Windows.Forms.Label()
        Me.lblMyWebsite = New System.Windows.Forms.LinkLabel()
        Me.lblMyForums = New System.Windows.Forms.LinkLabel()
        Me.lblEmail = New System.Windows.Forms.LinkLabel()
        Me.picDonate = New System.Windows.Forms.PictureBox()
        Me.picTwitter = New System.Windows.Forms.PictureBox()
        Me.cmdMailerTool = New System.Windows.Forms.Button()
        Me.cmdEncryptTest = New System.Windows.Forms.Button()
        Me.cmdEncodingTest = New System.Windows.Forms.Button()
        Me.cmdErrorTest = New System.Windows.Forms.Button()
        Me.cmdHexTest = New System.Windows.Forms.Button()
        Me.cmdRunAsTest = New System.Windows.Forms.Button()
        Me.cmdByteTest = New System.Windows.Forms.Button()
        Me.cmdCRCTest = New System.Windows.Forms.Button()
        Me.MenuStripMain.SuspendLayout()
        Me.mnuSysIcon.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.Main.SuspendLayout()
        Me.Character.SuspendLayout()
        Me.About.SuspendLayout()
        Me.tabStats.SuspendLayout()
        Me.Basic.SuspendLayout()
        Me.Stats.SuspendLayout()
        Me.Masteries.SuspendLayout()
        Me.SkillsList.SuspendLayout()
        Me.Inventory.SuspendLayout()
        Me.DiffWPs.SuspendLayout()
        Me.Rebirth.SuspendLayout()
        Me.DeathsKills.SuspendLayout()
        Me.Misc.SuspendLayout()
        Me.fraSkillPoints.SuspendLayout()
        Me.fraMasteries.SuspendLayout()
        Me.tabInventory.SuspendLayout()
        Me.pagInventory.SuspendLayout()
        Me.pagBag1.SuspendLayout()
        Me.pagBag2.SuspendLayout()
        Me.pagBag3.SuspendLayout()
        Me.pagEquipped.SuspendLayout()
        Me.fraSelectDifficulty.SuspendLayout()
        Me.fraRebirths.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStripMain
        '
        Me.MenuStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMain, Me.mnuCharacter, Me.mnuModsBy, Me.mnuLinks, Me.mnuDownload})
        Me.MenuStripMain.Location = New System.Drawing.Point(0, 0)
        Me.MenuStripMain.Name = "MenuStripMain"
        Me.MenuStripMain.Size = New System.Drawing.Size(640, 24)
        '
        'mnuMain
        '
        Me.mnuMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMainRunTQ, Me.mnuMainRunTQPVP, Me.mnuMainRunIT, Me.mnuMainGameOptions, Me.ToolStripMenuItem1, Me.mnuMainSettings, Me.ToolStripMenuItem2, Me.mnuMainExit})
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Text = "&Main"
        '
        'mnuCharacter
        '
        Me.mnuCharacter.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCharacterExpandCaravan, Me.mnuCharacterExpandSS, Me.mnuCharacterViewSummary, Me.mnuCharacterViewInventory, Me.ToolStripMenuItem4, Me.mnuCharacterCopyToMainQuest, Me.mnuCharacterMakeACopy, Me.ToolStripMenuItem5, Me.mnuCharacterFixAllSkins, Me.ToolStripSeparator9, Me.mnuCharacterRestoreORIG, Me.mnuCharacterResetUniqueID, Me.ToolStripMenuItem6, Me.mnuCharacterDeleteCharacter, Me.mnuCharacterDeleteORIGBackup, Me.ToolStripSeparator2, Me.mnuCharacterTitanCalcLink})
        Me.mnuCharacter.Name = "mnuCharacter"
        Me.mnuCharacter.Text = "&Character"
        '
        'mnuModsBy
        '
        Me.mnuModsBy.Name = "mnuModsBy"
        Me.mnuModsBy.Text = "M&ods..."
        '
        'mnuLinks
        '
        Me.mnuLinks.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLinksMyTQWebsite, Me.mnuLinksMyWebsiteForums, Me.ToolStripMenuItem7, Me.mnuLinksWordsFromTheSoul, Me.ToolStripMenuItem8, Me.mnuLinksTitanQuestNet, Me.mnuLinksTQITWiki, Me.mnuIGNWebsite, Me.mnuLinksRavensModsDownloads, Me.ToolStripSeparator1, Me.mnuLinksCommunityPatch, Me.mnuLinksUpdatedCommunityPatch, Me.ToolStripSeparator10, Me.mnuLinksGrimDawn})
        Me.mnuLinks.Name = "mnuLinks"
        Me.mnuLinks.Text = "&Links"
        '
        'mnuDownload
        '
        Me.mnuDownload.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDownloadUpdateNow, Me.ToolStripSeparator8, Me.mnuDownloadLite, Me.mnuDownloadFull, Me.mnuDownloadOriginalGameFiles, Me.ToolStripMenuItem9, Me.mnuDownloadTQLoot, Me.mnuDownloadITLoot, Me.ToolStripMenuItem10, Me.mnuDownloadRavensTQMercury, Me.mnuDownloadDeighvydsITCameraMod, Me.mnuDownloadDeighvydsTQCameraMod, Me.ToolStripMenuItem11, Me.mnuDownloadMaxMcGuiresTextureViewer, Me.mnuDownloadBenjaminHaischArcExplorer, Me.mnuDownloadPreedsGetItAllModule, Me.mnuDownloadItemusModule, Me.ToolStripSeparator3, Me.mnuDownloadBmansTQVault, Me.mnuDownloadBmansTQVaultS, Me.ToolStripSeparator4, Me.mnuDownloadCBFP, Me.ToolStripSeparator5, Me.mnuDownloadAllSkinsIT, Me.mnuDownloadAllSkinsTQ, Me.ToolStripSeparator6, Me.mnuMailerTool})
        Me.mnuDownload.Name = "mnuDownload"
        Me.mnuDownload.Text = "&Download"
        '
        'mnuMainRunTQ
        '
        Me.mnuMainRunTQ.Name = "mnuMainRunTQ"
        Me.mnuMainRunTQ.Text = "Run &Titan Quest"
        '
        'mnuMainRunTQPVP
        '
        Me.mnuMainRunTQPVP.Name = "mnuMainRunTQPVP"
        Me.mnuMainRunTQPVP.Text = "Run Titan Quest With &PvP"
        '
        'mnuMainRunIT
        '
        Me.mnuMainRunIT.Name = "mnuMainRunIT"
        Me.mnuMainRunIT.Text = "Run &Immortal Throne"
        '
        'mnuMainGameOptions
        '
        Me.mnuMainGameOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMainDisableTQIntroVideos, Me.mnuMainDisableITIntroVideo, Me.mnuMainChangeTQCDKey, Me.mnuMainChangeITCDKey})
        Me.mnuMainGameOptions.Name = "mnuMainGameOptions"
        Me.mnuMainGameOptions.Text = "&Game Options"
        '
        'mnuMainDisableTQIntroVideos
        '
        Me.mnuMainDisableTQIntroVideos.Name = "mnuMainDisableTQIntroVideos"
        Me.mnuMainDisableTQIntroVideos.Text = "Disable Titan Quest Intro Videos"
        '
        'mnuMainDisableITIntroVideo
        '
        Me.mnuMainDisableITIntroVideo.Name = "mnuMainDisableITIntroVideo"
        Me.mnuMainDisableITIntroVideo.Text = "Disable Immortal Throne Intro Video"
        '
        'mnuMainChangeTQCDKey
        '
        Me.mnuMainChangeTQCDKey.Name = "mnuMainChangeTQCDKey"
        Me.mnuMainChangeTQCDKey.Text = "Change Titan Quest CD-Key..."
        Me.mnuMainChangeTQCDKey.Enabled = False
        '
        'mnuMainChangeITCDKey
        '
        Me.mnuMainChangeITCDKey.Name = "mnuMainChangeITCDKey"
        Me.mnuMainChangeITCDKey.Text = "Change Immortal Throne CD-Key..."
        Me.mnuMainChangeITCDKey.Enabled = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        '
        'mnuMainSettings
        '
        Me.mnuMainSettings.Name = "mnuMainSettings"
        Me.mnuMainSettings.Text = "&Settings..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        '
        'mnuMainExit
        '
        Me.mnuMainExit.Name = "mnuMainExit"
        Me.mnuMainExit.Text = "E&xit"
        '
        'mnuCharacterExpandCaravan
        '
        Me.mnuCharacterExpandCaravan.Name = "mnuCharacterExpandCaravan"
        Me.mnuCharacterExpandCaravan.Text = "Expand &Caravan"
        '
        'mnuCharacterExpandSS
        '
        Me.mnuCharacterExpandSS.Name = "mnuCharacterExpandSS"
        Me.mnuCharacterExpandSS.Text = "Expand &Shared Storage"
        '
        'mnuCharacterViewSummary
        '
        Me.mnuCharacterViewSummary.Name = "mnuCharacterViewSummary"
        Me.mnuCharacterViewSummary.Text = "View Summary"
        Me.mnuCharacterViewSummary.Enabled = False
        '
        'mnuCharacterViewInventory
        '
        Me.mnuCharacterViewInventory.Name = "mnuCharacterViewInventory"
        Me.mnuCharacterViewInventory.Text = "View &Inventory (TQVault)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        '
        'mnuCharacterCopyToMainQuest
        '
        Me.mnuCharacterCopyToMainQuest.Name = "mnuCharacterCopyToMainQuest"
        Me.mnuCharacterCopyToMainQuest.Text = "Copy To &Main Quest"
        '
        'mnuCharacterMakeACopy
        '
        Me.mnuCharacterMakeACopy.Name = "mnuCharacterMakeACopy"
        Me.mnuCharacterMakeACopy.Text = "Make A C&opy..."
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        '
        'mnuCharacterFixAllSkins
        '
        Me.mnuCharacterFixAllSkins.Name = "mnuCharacterFixAllSkins"
        Me.mnuCharacterFixAllSkins.Text = "Fix All Skins"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'mnuCharacterRestoreORIG
        '
        Me.mnuCharacterRestoreORIG.Name = "mnuCharacterRestoreORIG"
        Me.mnuCharacterRestoreORIG.Text = "&Restore ORIG Backup"
        '
        'mnuCharacterResetUniqueID
        '
        Me.mnuCharacterResetUniqueID.Name = "mnuCharacterResetUniqueID"
        Me.mnuCharacterResetUniqueID.Text = "Reset &Unique ID"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        '
        'mnuCharacterDeleteCharacter
        '
        Me.mnuCharacterDeleteCharacter.Name = "mnuCharacterDeleteCharacter"
        Me.mnuCharacterDeleteCharacter.Text = "&Delete Character"
        '
        'mnuCharacterDeleteORIGBackup
        '
        Me.mnuCharacterDeleteORIGBackup.Name = "mnuCharacterDeleteORIGBackup"
        Me.mnuCharacterDeleteORIGBackup.Text = "Delete ORIG &Backup"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'mnuCharacterTitanCalcLink
        '
        Me.mnuCharacterTitanCalcLink.Name = "mnuCharacterTitanCalcLink"
        Me.mnuCharacterTitanCalcLink.Text = "&TitanCalc Link"
        '
        'mnuLinksMyTQWebsite
        '
        Me.mnuLinksMyTQWebsite.Name = "mnuLinksMyTQWebsite"
        Me.mnuLinksMyTQWebsite.Text = "My TQ Website"
        '
        'mnuLinksMyWebsiteForums
        '
        Me.mnuLinksMyWebsiteForums.Name = "mnuLinksMyWebsiteForums"
        Me.mnuLinksMyWebsiteForums.Text = "My Website Forums"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        '
        'mnuLinksWordsFromTheSoul
        '
        Me.mnuLinksWordsFromTheSoul.Name = "mnuLinksWordsFromTheSoul"
        Me.mnuLinksWordsFromTheSoul.Text = "Words From The Soul"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        '
        'mnuLinksTitanQuestNet
        '
        Me.mnuLinksTitanQuestNet.Name = "mnuLinksTitanQuestNet"
        Me.mnuLinksTitanQuestNet.Text = "TitanQuest.net"
        '
        'mnuLinksTQITWiki
        '
        Me.mnuLinksTQITWiki.Name = "mnuLinksTQITWiki"
        Me.mnuLinksTQITWiki.Text = "TQIT Wiki"
        '
        'mnuIGNWebsite
        '
        Me.mnuIGNWebsite.Name = "mnuIGNWebsite"
        Me.mnuIGNWebsite.Text = "IGN Titan Quest Website"
        '
        'mnuLinksRavensModsDownloads
        '
        Me.mnuLinksRavensModsDownloads.Name = "mnuLinksRavensModsDownloads"
        Me.mnuLinksRavensModsDownloads.Text = "Raven's Mods Downloads"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'mnuLinksCommunityPatch
        '
        Me.mnuLinksCommunityPatch.Name = "mnuLinksCommunityPatch"
        Me.mnuLinksCommunityPatch.Text = "Community Patch"
        '
        'mnuLinksUpdatedCommunityPatch
        '
        Me.mnuLinksUpdatedCommunityPatch.Name = "mnuLinksUpdatedCommunityPatch"
        Me.mnuLinksUpdatedCommunityPatch.Text = "Updated Community Patch"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'mnuLinksGrimDawn
        '
        Me.mnuLinksGrimDawn.Name = "mnuLinksGrimDawn"
        Me.mnuLinksGrimDawn.Text = "Grim Dawn"
        '
        'mnuDownloadUpdateNow
        '
        Me.mnuDownloadUpdateNow.Name = "mnuDownloadUpdateNow"
        Me.mnuDownloadUpdateNow.Text = "Run Auto-Update"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'mnuDownloadLite
        '
        Me.mnuDownloadLite.Name = "mnuDownloadLite"
        Me.mnuDownloadLite.Text = "Lite Version"
        '
        'mnuDownloadFull
        '
        Me.mnuDownloadFull.Name = "mnuDownloadFull"
        Me.mnuDownloadFull.Text = "Full Version"
        '
        'mnuDownloadOriginalGameFiles
        '
        Me.mnuDownloadOriginalGameFiles.Name = "mnuDownloadOriginalGameFiles"
        Me.mnuDownloadOriginalGameFiles.Text = "Original Game Files"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        '
        'mnuDownloadTQLoot
        '
        Me.mnuDownloadTQLoot.Name = "mnuDownloadTQLoot"
        Me.mnuDownloadTQLoot.Text = "TQ Loot Tables"
        '
        'mnuDownloadITLoot
        '
        Me.mnuDownloadITLoot.Name = "mnuDownloadITLoot"
        Me.mnuDownloadITLoot.Text = "IT Loot Tables"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        '
        'mnuDownloadRavensTQMercury
        '
        Me.mnuDownloadRavensTQMercury.Name = "mnuDownloadRavensTQMercury"
        Me.mnuDownloadRavensTQMercury.Text = "Raven's TQ Mercury"
        '
        'mnuDownloadDeighvydsITCameraMod
        '
        Me.mnuDownloadDeighvydsITCameraMod.Name = "mnuDownloadDeighvydsITCameraMod"
        Me.mnuDownloadDeighvydsITCameraMod.Text = "Deighvyd's IT Camera Mod"
        '
        'mnuDownloadDeighvydsTQCameraMod
        '
        Me.mnuDownloadDeighvydsTQCameraMod.Name = "mnuDownloadDeighvydsTQCameraMod"
        Me.mnuDownloadDeighvydsTQCameraMod.Text = "Deighvyd's TQ Camera Mod"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        '
        'mnuDownloadMaxMcGuiresTextureViewer
        '
        Me.mnuDownloadMaxMcGuiresTextureViewer.Name = "mnuDownloadMaxMcGuiresTextureViewer"
        Me.mnuDownloadMaxMcGuiresTextureViewer.Text = "Max McGuire's Texture Viewer"
        '
        'mnuDownloadBenjaminHaischArcExplorer
        '
        Me.mnuDownloadBenjaminHaischArcExplorer.Name = "mnuDownloadBenjaminHaischArcExplorer"
        Me.mnuDownloadBenjaminHaischArcExplorer.Text = "Benjamin Haisch's ARC Explorer"
        '
        'mnuDownloadPreedsGetItAllModule
        '
        Me.mnuDownloadPreedsGetItAllModule.Name = "mnuDownloadPreedsGetItAllModule"
        Me.mnuDownloadPreedsGetItAllModule.Text = "Preed's Get It All Module"
        '
        'mnuDownloadItemusModule
        '
        Me.mnuDownloadItemusModule.Name = "mnuDownloadItemusModule"
        Me.mnuDownloadItemusModule.Text = "Itemus Module"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'mnuDownloadBmansTQVault
        '
        Me.mnuDownloadBmansTQVault.Name = "mnuDownloadBmansTQVault"
        Me.mnuDownloadBmansTQVault.Text = "Bman's TQVault"
        '
        'mnuDownloadBmansTQVaultS
        '
        Me.mnuDownloadBmansTQVaultS.Name = "mnuDownloadBmansTQVaultS"
        Me.mnuDownloadBmansTQVaultS.Text = "Bman's TQVault (Source)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'mnuDownloadCBFP
        '
        Me.mnuDownloadCBFP.Name = "mnuDownloadCBFP"
        Me.mnuDownloadCBFP.Text = "Community Bug Fix Patch"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'mnuDownloadAllSkinsIT
        '
        Me.mnuDownloadAllSkinsIT.Name = "mnuDownloadAllSkinsIT"
        Me.mnuDownloadAllSkinsIT.Text = "All Skins Mod (IT)"
        '
        'mnuDownloadAllSkinsTQ
        '
        Me.mnuDownloadAllSkinsTQ.Name = "mnuDownloadAllSkinsTQ"
        Me.mnuDownloadAllSkinsTQ.Text = "All Skins Mod (TQ)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'mnuMailerTool
        '
        Me.mnuMailerTool.Name = "mnuMailerTool"
        Me.mnuMailerTool.Text = "Mailer Tool (Send Feedback)..."
        '
        'mnuSysIcon
        '
        Me.mnuSysIcon.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSysIconQuit, Me.ToolStripMenuItem13, Me.QuitToolStripMenuItem, Me.ToolStripSeparator7})
        Me.mnuSysIcon.Name = "mnuSysIcon"
        Me.mnuSysIcon.Size = New System.Drawing.Size(153, 54)
        '
        'mnuSysIconQuit
        '
        Me.mnuSysIconQuit.Name = "mnuSysIconQuit"
        Me.mnuSysIconQuit.Text = "BelsaRia's TQ Defiler.NET"
        Me.mnuSysIconQuit.Enabled = False
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        '
        'QuitToolStripMenuItem
        '
        Me.QuitToolStripMenuItem.Name = "QuitToolStripMenuItem"
        Me.QuitToolStripMenuItem.Text = "&Quit"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'sysIcon
        '
        Me.sysIcon.Text = "BelsaRia's TQ Defiler.NET"
        Me.sysIcon.ContextMenuStrip = Me.mnuSysIcon
        Me.sysIcon.Icon = System.Drawing.SystemIcons.Application
        Me.sysIcon.Visible = True
        '
        'tmrFixMe
        '
        Me.tmrFixMe.Interval = 1000
        '
        'tmrQOTD
        '
        Me.tmrQOTD.Interval = 150
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.Main)
        Me.tabMain.Controls.Add(Me.Character)
        Me.tabMain.Controls.Add(Me.About)
        Me.tabMain.Location = New System.Drawing.Point(0, 24)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.Size = New System.Drawing.Size(640, 436)
        Me.tabMain.SelectedIndex = 0
        '
        'Main
        '
        Me.Main.Controls.Add(Me.lblCharacters)
        Me.Main.Controls.Add(Me.lstCharList)
        Me.Main.Controls.Add(Me.lblCharTotal)
        Me.Main.Controls.Add(Me.lstCharFiles)
        Me.Main.Controls.Add(Me.lblLatestNews)
        Me.Main.Controls.Add(Me.rtfLatestNews)
        Me.Main.Controls.Add(Me.cmdGetNews)
        Me.Main.Controls.Add(Me.btnUpdateNow)
        Me.Main.Controls.Add(Me.cmdFixCaravanFiles)
        Me.Main.Controls.Add(Me.lblFixAllInformation)
        Me.Main.Controls.Add(Me.cmdPatchGame)
        Me.Main.Controls.Add(Me.lblPatchGameInformation)
        Me.Main.Controls.Add(Me.lblAllSkinsMod)
        Me.Main.Controls.Add(Me.btnFixAllSkins)
        Me.Main.Controls.Add(Me.btnResetAllSkins)
        Me.Main.Controls.Add(Me.picDefilerLogo)
        Me.Main.Controls.Add(Me.lblQuoteOfTheDay)
        Me.Main.Controls.Add(Me.lblQOTD)
        Me.Main.Controls.Add(Me.lblQuoteLink)
        Me.Main.Controls.Add(Me.cmdExit)
        Me.Main.Location = New System.Drawing.Point(4, 22)
        Me.Main.Name = "Main"
        Me.Main.Size = New System.Drawing.Size(632, 410)
        Me.Main.TabIndex = 0
        Me.Main.Text = "Main"
        Me.Main.UseVisualStyleBackColor = True
        '
        'Character
        '
        Me.Character.Controls.Add(Me.lblCharacterName)
        Me.Character.Controls.Add(Me.tabStats)
        Me.Character.Location = New System.Drawing.Point(4, 22)
        Me.Character.Name = "Character"
        Me.Character.Size = New System.Drawing.Size(632, 410)
        Me.Character.TabIndex = 1
        Me.Character.Text = "Character"
        Me.Character.UseVisualStyleBackColor = True
        '
        'About
        '
        Me.About.Controls.Add(Me.picLogo)
        Me.About.Controls.Add(Me.lblProgram)
        Me.About.Controls.Add(Me.lblVersion)
        Me.About.Controls.Add(Me.lblRevision)
        Me.About.Controls.Add(Me.lblBETA)
        Me.About.Controls.Add(Me.lblDesc)
        Me.About.Controls.Add(Me.lblVersionUpload)
        Me.About.Controls.Add(Me.lblMyWebsite)
        Me.About.Controls.Add(Me.lblMyForums)
        Me.About.Controls.Add(Me.lblEmail)
        Me.About.Controls.Add(Me.picDonate)
        Me.About.Controls.Add(Me.picTwitter)
        Me.About.Controls.Add(Me.cmdMailerTool)
        Me.About.Controls.Add(Me.cmdEncryptTest)
        Me.About.Controls.Add(Me.cmdEncodingTest)
        Me.About.Controls.Add(Me.cmdErrorTest)
        Me.About.Controls.Add(Me.cmdHexTest)
        Me.About.Controls.Add(Me.cmdRunAsTest)
        Me.About.Controls.Add(Me.cmdByteTest)
        Me.About.Controls.Add(Me.cmdCRCTest)
        Me.About.Location = New System.Drawing.Point(4, 22)
        Me.About.Name = "About"
        Me.About.Size = New System.Drawing.Size(632, 410)
        Me.About.TabIndex = 2
        Me.About.Text = "About"
        Me.About.UseVisualStyleBackColor = True
        '
        'lblCharacters
        '
        Me.lblCharacters.AutoSize = True
        Me.lblCharacters.Location = New System.Drawing.Point(8, 8)
        Me.lblCharacters.Name = "lblCharacters"
        Me.lblCharacters.TabIndex = 0
        Me.lblCharacters.Text = "Characters:"
        '
        'lstCharList
        '
        Me.lstCharList.Location = New System.Drawing.Point(8, 26)
        Me.lstCharList.Name = "lstCharList"
        Me.lstCharList.Size = New System.Drawing.Size(200, 290)
        Me.lstCharList.TabIndex = 1
        '
        'lblCharTotal
        '
        Me.lblCharTotal.Location = New System.Drawing.Point(8, 320)
        Me.lblCharTotal.Name = "lblCharTotal"
        Me.lblCharTotal.Size = New System.Drawing.Size(200, 16)
        Me.lblCharTotal.TabIndex = 2
        Me.lblCharTotal.Text = "Total Characters: 0"
        '
        'lstCharFiles
        '
        Me.lstCharFiles.Location = New System.Drawing.Point(8, 340)
        Me.lstCharFiles.Name = "lstCharFiles"
        Me.lstCharFiles.Size = New System.Drawing.Size(200, 30)
        Me.lstCharFiles.TabIndex = 3
        Me.lstCharFiles.Visible = False
        '
        'lblLatestNews
        '
        Me.lblLatestNews.AutoSize = True
        Me.lblLatestNews.Location = New System.Drawing.Point(216, 8)
        Me.lblLatestNews.Name = "lblLatestNews"
        Me.lblLatestNews.TabIndex = 4
        Me.lblLatestNews.Text = "Latest News:"
        '
        'rtfLatestNews
        '
        Me.rtfLatestNews.Location = New System.Drawing.Point(216, 26)
        Me.rtfLatestNews.Name = "rtfLatestNews"
        Me.rtfLatestNews.ReadOnly = True
        Me.rtfLatestNews.Size = New System.Drawing.Size(408, 200)
        Me.rtfLatestNews.TabIndex = 5
        Me.rtfLatestNews.Text = ""
        '
        'cmdGetNews
        '
        Me.cmdGetNews.Location = New System.Drawing.Point(216, 232)
        Me.cmdGetNews.Name = "cmdGetNews"
        Me.cmdGetNews.Size = New System.Drawing.Size(110, 24)
        Me.cmdGetNews.TabIndex = 6
        Me.cmdGetNews.Text = "Refresh News"
        Me.cmdGetNews.UseVisualStyleBackColor = True
        '
        'btnUpdateNow
        '
        Me.btnUpdateNow.Location = New System.Drawing.Point(332, 232)
        Me.btnUpdateNow.Name = "btnUpdateNow"
        Me.btnUpdateNow.Size = New System.Drawing.Size(110, 24)
        Me.btnUpdateNow.TabIndex = 7
        Me.btnUpdateNow.Text = "Update Now!"
        Me.btnUpdateNow.UseVisualStyleBackColor = True
        Me.btnUpdateNow.Visible = False
        '
        'cmdFixCaravanFiles
        '
        Me.cmdFixCaravanFiles.Location = New System.Drawing.Point(216, 264)
        Me.cmdFixCaravanFiles.Name = "cmdFixCaravanFiles"
        Me.cmdFixCaravanFiles.Size = New System.Drawing.Size(150, 24)
        Me.cmdFixCaravanFiles.TabIndex = 8
        Me.cmdFixCaravanFiles.Text = "Fix All Caravan Files"
        Me.cmdFixCaravanFiles.UseVisualStyleBackColor = True
        '
        'lblFixAllInformation
        '
        Me.lblFixAllInformation.AutoSize = True
        Me.lblFixAllInformation.Location = New System.Drawing.Point(370, 269)
        Me.lblFixAllInformation.Name = "lblFixAllInformation"
        Me.lblFixAllInformation.TabIndex = 9
        Me.lblFixAllInformation.Text = "[?]"
        Me.lblFixAllInformation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblFixAllInformation.ForeColor = System.Drawing.Color.Blue
        '
        'cmdPatchGame
        '
        Me.cmdPatchGame.Location = New System.Drawing.Point(216, 294)
        Me.cmdPatchGame.Name = "cmdPatchGame"
        Me.cmdPatchGame.Size = New System.Drawing.Size(150, 24)
        Me.cmdPatchGame.TabIndex = 10
        Me.cmdPatchGame.Text = "Patch Game"
        Me.cmdPatchGame.UseVisualStyleBackColor = True
        '
        'lblPatchGameInformation
        '
        Me.lblPatchGameInformation.AutoSize = True
        Me.lblPatchGameInformation.Location = New System.Drawing.Point(370, 299)
        Me.lblPatchGameInformation.Name = "lblPatchGameInformation"
        Me.lblPatchGameInformation.TabIndex = 11
        Me.lblPatchGameInformation.Text = "[?]"
        Me.lblPatchGameInformation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblPatchGameInformation.ForeColor = System.Drawing.Color.Blue
        '
        'lblAllSkinsMod
        '
        Me.lblAllSkinsMod.AutoSize = True
        Me.lblAllSkinsMod.Location = New System.Drawing.Point(216, 324)
        Me.lblAllSkinsMod.Name = "lblAllSkinsMod"
        Me.lblAllSkinsMod.TabIndex = 12
        Me.lblAllSkinsMod.Text = "All Skins Mod:"
        Me.lblAllSkinsMod.Visible = False
        '
        'btnFixAllSkins
        '
        Me.btnFixAllSkins.Location = New System.Drawing.Point(300, 320)
        Me.btnFixAllSkins.Name = "btnFixAllSkins"
        Me.btnFixAllSkins.Size = New System.Drawing.Size(80, 24)
        Me.btnFixAllSkins.TabIndex = 13
        Me.btnFixAllSkins.Text = "Fix All Skins"
        Me.btnFixAllSkins.UseVisualStyleBackColor = True
        Me.btnFixAllSkins.Visible = False
        '
        'btnResetAllSkins
        '
        Me.btnResetAllSkins.Location = New System.Drawing.Point(384, 320)
        Me.btnResetAllSkins.Name = "btnResetAllSkins"
        Me.btnResetAllSkins.Size = New System.Drawing.Size(80, 24)
        Me.btnResetAllSkins.TabIndex = 14
        Me.btnResetAllSkins.Text = "Reset Skins"
        Me.btnResetAllSkins.UseVisualStyleBackColor = True
        Me.btnResetAllSkins.Visible = False
        '
        'picDefilerLogo
        '
        Me.picDefilerLogo.Location = New System.Drawing.Point(470, 232)
        Me.picDefilerLogo.Name = "picDefilerLogo"
        Me.picDefilerLogo.Size = New System.Drawing.Size(154, 86)
        Me.picDefilerLogo.TabIndex = 15
        Me.picDefilerLogo.TabStop = False
        '
        'lblQuoteOfTheDay
        '
        Me.lblQuoteOfTheDay.AutoSize = True
        Me.lblQuoteOfTheDay.Location = New System.Drawing.Point(8, 380)
        Me.lblQuoteOfTheDay.Name = "lblQuoteOfTheDay"
        Me.lblQuoteOfTheDay.TabIndex = 16
        Me.lblQuoteOfTheDay.Text = "Quote Of The Day:"
        '
        'lblQOTD
        '
        Me.lblQOTD.Location = New System.Drawing.Point(110, 380)
        Me.lblQOTD.Name = "lblQOTD"
        Me.lblQOTD.Size = New System.Drawing.Size(370, 16)
        Me.lblQOTD.TabIndex = 17
        Me.lblQOTD.Text = ""
        '
        'lblQuoteLink
        '
        Me.lblQuoteLink.AutoSize = True
        Me.lblQuoteLink.Location = New System.Drawing.Point(486, 380)
        Me.lblQuoteLink.Name = "lblQuoteLink"
        Me.lblQuoteLink.TabIndex = 18
        Me.lblQuoteLink.Text = "Full Quote"
        Me.lblQuoteLink.Visible = False
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(554, 376)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(70, 24)
        Me.cmdExit.TabIndex = 19
        Me.cmdExit.Text = "E&xit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'lblCharacterName
        '
        Me.lblCharacterName.Location = New System.Drawing.Point(8, 6)
        Me.lblCharacterName.Name = "lblCharacterName"
        Me.lblCharacterName.Size = New System.Drawing.Size(616, 20)
        Me.lblCharacterName.TabIndex = 0
        Me.lblCharacterName.Text = ""
        Me.lblCharacterName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'tabStats
        '
        Me.tabStats.Controls.Add(Me.Basic)
        Me.tabStats.Controls.Add(Me.Stats)
        Me.tabStats.Controls.Add(Me.Masteries)
        Me.tabStats.Controls.Add(Me.SkillsList)
        Me.tabStats.Controls.Add(Me.Inventory)
        Me.tabStats.Controls.Add(Me.DiffWPs)
        Me.tabStats.Controls.Add(Me.Rebirth)
        Me.tabStats.Controls.Add(Me.DeathsKills)
        Me.tabStats.Controls.Add(Me.Misc)
        Me.tabStats.Location = New System.Drawing.Point(4, 28)
        Me.tabStats.Name = "tabStats"
        Me.tabStats.Size = New System.Drawing.Size(624, 378)
        Me.tabStats.TabIndex = 1
        Me.tabStats.SelectedIndex = 0
        '
        'Basic
        '
        Me.Basic.Controls.Add(Me.lblDisplayName)
        Me.Basic.Controls.Add(Me.txtName)
        Me.Basic.Controls.Add(Me.cmdChangeCharacterName)
        Me.Basic.Controls.Add(Me.lblDisplayLevel)
        Me.Basic.Controls.Add(Me.lblLevel)
        Me.Basic.Controls.Add(Me.cmdChangeLevel)
        Me.Basic.Controls.Add(Me.lblDisplayExperience)
        Me.Basic.Controls.Add(Me.txtExperience)
        Me.Basic.Controls.Add(Me.cmdChangeExperience)
        Me.Basic.Controls.Add(Me.lblDisplayGold)
        Me.Basic.Controls.Add(Me.txtGold)
        Me.Basic.Controls.Add(Me.cmdChangeGold)
        Me.Basic.Controls.Add(Me.cmdLevelMeUp)
        Me.Basic.Controls.Add(Me.lblLevelMeUp)
        Me.Basic.Controls.Add(Me.lblGender)
        Me.Basic.Controls.Add(Me.optMale)
        Me.Basic.Controls.Add(Me.optFemale)
        Me.Basic.Controls.Add(Me.lblTunicColor)
        Me.Basic.Controls.Add(Me.cboTunicColor)
        Me.Basic.Location = New System.Drawing.Point(4, 22)
        Me.Basic.Name = "Basic"
        Me.Basic.Size = New System.Drawing.Size(616, 352)
        Me.Basic.TabIndex = 0
        Me.Basic.Text = "Basic"
        Me.Basic.UseVisualStyleBackColor = True
        '
        'Stats
        '
        Me.Stats.Controls.Add(Me.lblCurrentStats)
        Me.Stats.Controls.Add(Me.lblDisplayHealth)
        Me.Stats.Controls.Add(Me.lblHealth)
        Me.Stats.Controls.Add(Me.cmdChangeHealth)
        Me.Stats.Controls.Add(Me.lblDisplayEnergy)
        Me.Stats.Controls.Add(Me.lblEnergy)
        Me.Stats.Controls.Add(Me.cmdChangeEnergy)
        Me.Stats.Controls.Add(Me.lblDisplayStrength)
        Me.Stats.Controls.Add(Me.lblStrength)
        Me.Stats.Controls.Add(Me.cmdChangeStrength)
        Me.Stats.Controls.Add(Me.lblDisplayIntelligence)
        Me.Stats.Controls.Add(Me.lblIntelligence)
        Me.Stats.Controls.Add(Me.cmdChangeIntelligence)
        Me.Stats.Controls.Add(Me.lblDisplayDexterity)
        Me.Stats.Controls.Add(Me.lblDexterity)
        Me.Stats.Controls.Add(Me.cmdChangeDexterity)
        Me.Stats.Controls.Add(Me.lblDisplayStatPoints)
        Me.Stats.Controls.Add(Me.lblStatPoints)
        Me.Stats.Controls.Add(Me.cmdChangeStatPoints)
        Me.Stats.Controls.Add(Me.lblBaseNote)
        Me.Stats.Location = New System.Drawing.Point(4, 22)
        Me.Stats.Name = "Stats"
        Me.Stats.Size = New System.Drawing.Size(616, 352)
        Me.Stats.TabIndex = 1
        Me.Stats.Text = "Stats"
        Me.Stats.UseVisualStyleBackColor = True
        '
        'Masteries
        '
        Me.Masteries.Controls.Add(Me.fraSkillPoints)
        Me.Masteries.Controls.Add(Me.fraMasteries)
        Me.Masteries.Location = New System.Drawing.Point(4, 22)
        Me.Masteries.Name = "Masteries"
        Me.Masteries.Size = New System.Drawing.Size(616, 352)
        Me.Masteries.TabIndex = 2
        Me.Masteries.Text = "Masteries"
        Me.Masteries.UseVisualStyleBackColor = True
        '
        'SkillsList
        '
        Me.SkillsList.Controls.Add(Me.lblYourSkills)
        Me.SkillsList.Controls.Add(Me.lstSkills)
        Me.SkillsList.Controls.Add(Me.lstSkillsIndex)
        Me.SkillsList.Controls.Add(Me.lblTotalSkills)
        Me.SkillsList.Controls.Add(Me.lblDisplaySkillRecord)
        Me.SkillsList.Controls.Add(Me.lblSkillRecord)
        Me.SkillsList.Controls.Add(Me.lblDisplaySkillLevel)
        Me.SkillsList.Controls.Add(Me.lblSkillLevel)
        Me.SkillsList.Controls.Add(Me.cmdChangeSkillLevel)
        Me.SkillsList.Controls.Add(Me.cmdDeleteSkill)
        Me.SkillsList.Controls.Add(Me.lblSkillsOrderNote)
        Me.SkillsList.Location = New System.Drawing.Point(4, 22)
        Me.SkillsList.Name = "SkillsList"
        Me.SkillsList.Size = New System.Drawing.Size(616, 352)
        Me.SkillsList.TabIndex = 3
        Me.SkillsList.Text = "Skills"
        Me.SkillsList.UseVisualStyleBackColor = True
        '
        'Inventory
        '
        Me.Inventory.Controls.Add(Me.lblNumberOfBags)
        Me.Inventory.Controls.Add(Me.lblSelectedBag)
        Me.Inventory.Controls.Add(Me.tabInventory)
        Me.Inventory.Controls.Add(Me.lblBasicItemInfo)
        Me.Inventory.Controls.Add(Me.lblTestNote)
        Me.Inventory.Location = New System.Drawing.Point(4, 22)
        Me.Inventory.Name = "Inventory"
        Me.Inventory.Size = New System.Drawing.Size(616, 352)
        Me.Inventory.TabIndex = 4
        Me.Inventory.Text = "Inventory"
        Me.Inventory.UseVisualStyleBackColor = True
        '
        'DiffWPs
        '
        Me.DiffWPs.Controls.Add(Me.lblHighestOpen)
        Me.DiffWPs.Controls.Add(Me.cboHighestDifficulty)
        Me.DiffWPs.Controls.Add(Me.fraSelectDifficulty)
        Me.DiffWPs.Controls.Add(Me.lblGreece)
        Me.DiffWPs.Controls.Add(Me.chkCheckAllGreece)
        Me.DiffWPs.Controls.Add(Me.chkCity0)
        Me.DiffWPs.Controls.Add(Me.chkCity1)
        Me.DiffWPs.Controls.Add(Me.chkCity2)
        Me.DiffWPs.Controls.Add(Me.chkCity3)
        Me.DiffWPs.Controls.Add(Me.chkCity4)
        Me.DiffWPs.Controls.Add(Me.chkCity5)
        Me.DiffWPs.Controls.Add(Me.chkCity6)
        Me.DiffWPs.Controls.Add(Me.lblEgypt)
        Me.DiffWPs.Controls.Add(Me.chkCheckAllEgypt)
        Me.DiffWPs.Controls.Add(Me.chkCity7)
        Me.DiffWPs.Controls.Add(Me.chkCity8)
        Me.DiffWPs.Controls.Add(Me.chkCity9)
        Me.DiffWPs.Controls.Add(Me.chkCity10)
        Me.DiffWPs.Controls.Add(Me.chkCity11)
        Me.DiffWPs.Controls.Add(Me.chkCity12)
        Me.DiffWPs.Controls.Add(Me.chkCity13)
        Me.DiffWPs.Controls.Add(Me.lblOrient)
        Me.DiffWPs.Controls.Add(Me.chkCheckAllOrient)
        Me.DiffWPs.Controls.Add(Me.chkCity14)
        Me.DiffWPs.Controls.Add(Me.chkCity15)
        Me.DiffWPs.Controls.Add(Me.chkCity16)
        Me.DiffWPs.Controls.Add(Me.chkCity17)
        Me.DiffWPs.Controls.Add(Me.chkCity18)
        Me.DiffWPs.Controls.Add(Me.chkCity19)
        Me.DiffWPs.Controls.Add(Me.chkCity20)
        Me.DiffWPs.Controls.Add(Me.chkCity21)
        Me.DiffWPs.Controls.Add(Me.lblHades)
        Me.DiffWPs.Controls.Add(Me.chkCheckAllHades)
        Me.DiffWPs.Controls.Add(Me.chkCity22)
        Me.DiffWPs.Controls.Add(Me.chkCity23)
        Me.DiffWPs.Controls.Add(Me.chkCity24)
        Me.DiffWPs.Controls.Add(Me.chkCity25)
        Me.DiffWPs.Controls.Add(Me.chkCity26)
        Me.DiffWPs.Controls.Add(Me.chkCity27)
        Me.DiffWPs.Controls.Add(Me.chkCity28)
        Me.DiffWPs.Controls.Add(Me.chkCity29)
        Me.DiffWPs.Controls.Add(Me.cmdSaveWPData)
        Me.DiffWPs.Location = New System.Drawing.Point(4, 22)
        Me.DiffWPs.Name = "DiffWPs"
        Me.DiffWPs.Size = New System.Drawing.Size(616, 352)
        Me.DiffWPs.TabIndex = 5
        Me.DiffWPs.Text = "Difficulty/Waypoints"
        Me.DiffWPs.UseVisualStyleBackColor = True
        '
        'Rebirth
        '
        Me.Rebirth.Controls.Add(Me.fraRebirths)
        Me.Rebirth.Controls.Add(Me.lblRebirthNote)
        Me.Rebirth.Location = New System.Drawing.Point(4, 22)
        Me.Rebirth.Name = "Rebirth"
        Me.Rebirth.Size = New System.Drawing.Size(616, 352)
        Me.Rebirth.TabIndex = 6
        Me.Rebirth.Text = "Rebirth"
        Me.Rebirth.UseVisualStyleBackColor = True
        '
        'DeathsKills
        '
        Me.DeathsKills.Controls.Add(Me.lblDisplayNumberOfDeaths)
        Me.DeathsKills.Controls.Add(Me.txtNumberOfDeaths)
        Me.DeathsKills.Controls.Add(Me.btnResetDeaths)
        Me.DeathsKills.Controls.Add(Me.lblDisplayNumberOfKills)
        Me.DeathsKills.Controls.Add(Me.txtNumberOfKills)
        Me.DeathsKills.Controls.Add(Me.lblDisplayKillToDeathRatio)
        Me.DeathsKills.Controls.Add(Me.txtKillToDeathRatio)
        Me.DeathsKills.Controls.Add(Me.lblDisplayKillToLevelRatio)
        Me.DeathsKills.Controls.Add(Me.txtKillToLevelRatio)
        Me.DeathsKills.Controls.Add(Me.lblDisplayExperienceFromKills)
        Me.DeathsKills.Controls.Add(Me.txtExperienceFromKills)
        Me.DeathsKills.Controls.Add(Me.lblDisplayXPToLevelRatio)
        Me.DeathsKills.Controls.Add(Me.txtXPToLevelRatio)
        Me.DeathsKills.Controls.Add(Me.lblDisplayPlayerScore)
        Me.DeathsKills.Controls.Add(Me.txtPlayerScore)
        Me.DeathsKills.Controls.Add(Me.lblDisplayHitsReceived)
        Me.DeathsKills.Controls.Add(Me.txtHitsReceived)
        Me.DeathsKills.Controls.Add(Me.lblDisplayHitsInflicted)
        Me.DeathsKills.Controls.Add(Me.txtHitsInflicted)
        Me.DeathsKills.Controls.Add(Me.lblDisplayCriticalHitsInflicted)
        Me.DeathsKills.Controls.Add(Me.txtCriticalHitsInflicted)
        Me.DeathsKills.Controls.Add(Me.lblGreatestDamageDealt)
        Me.DeathsKills.Controls.Add(Me.txtGreatestDamage)
        Me.DeathsKills.Controls.Add(Me.cmdResetDamageDealt)
        Me.DeathsKills.Controls.Add(Me.lblMonsterKilledNormal)
        Me.DeathsKills.Controls.Add(Me.txtMonsterNormal)
        Me.DeathsKills.Controls.Add(Me.lblMonsterKilledEpic)
        Me.DeathsKills.Controls.Add(Me.txtMonsterEpic)
        Me.DeathsKills.Controls.Add(Me.lblMonsterKilledLegendary)
        Me.DeathsKills.Controls.Add(Me.txtMonsterLegendary)
        Me.DeathsKills.Location = New System.Drawing.Point(4, 22)
        Me.DeathsKills.Name = "DeathsKills"
        Me.DeathsKills.Size = New System.Drawing.Size(616, 352)
        Me.DeathsKills.TabIndex = 7
        Me.DeathsKills.Text = "Deaths/Kills"
        Me.DeathsKills.UseVisualStyleBackColor = True
        '
        'Misc
        '
        Me.Misc.Controls.Add(Me.lblDisplayPlayTimeInSeconds)
        Me.Misc.Controls.Add(Me.txtPlayTimeInSeconds)
        Me.Misc.Controls.Add(Me.lblPotionsUsed)
        Me.Misc.Controls.Add(Me.lblDisplayHealthPotions)
        Me.Misc.Controls.Add(Me.lblHealthPotions)
        Me.Misc.Controls.Add(Me.lblDisplayManaPotions)
        Me.Misc.Controls.Add(Me.lblManaPotions)
        Me.Misc.Controls.Add(Me.lblDisplayHeaderVersion)
        Me.Misc.Controls.Add(Me.lblHeaderVersion)
        Me.Misc.Controls.Add(Me.lblDisplayPlayerVersion)
        Me.Misc.Controls.Add(Me.lblPlayerVersion)
        Me.Misc.Controls.Add(Me.lblDisplayTeleportDataVersion)
        Me.Misc.Controls.Add(Me.lblTeleportDataVersion)
        Me.Misc.Controls.Add(Me.lblDisplayRespawnDataVersion)
        Me.Misc.Controls.Add(Me.lblRespawnDataVersion)
        Me.Misc.Controls.Add(Me.lblDisplayRebirthDataVersion)
        Me.Misc.Controls.Add(Me.lblRebirthDataVersion)
        Me.Misc.Controls.Add(Me.lblDisplayDeathPenalty)
        Me.Misc.Controls.Add(Me.lblDeathPenalty)
        Me.Misc.Location = New System.Drawing.Point(4, 22)
        Me.Misc.Name = "Misc"
        Me.Misc.Size = New System.Drawing.Size(616, 352)
        Me.Misc.TabIndex = 8
        Me.Misc.Text = "Misc"
        Me.Misc.UseVisualStyleBackColor = True
        '
        'lblDisplayName
        '
        Me.lblDisplayName.AutoSize = True
        Me.lblDisplayName.Location = New System.Drawing.Point(10, 15)
        Me.lblDisplayName.Name = "lblDisplayName"
        Me.lblDisplayName.TabIndex = 0
        Me.lblDisplayName.Text = "Name:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(150, 12)
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(150, 20)
        Me.txtName.TabIndex = 1
        '
        'cmdChangeCharacterName
        '
        Me.cmdChangeCharacterName.Location = New System.Drawing.Point(308, 11)
        Me.cmdChangeCharacterName.Name = "cmdChangeCharacterName"
        Me.cmdChangeCharacterName.Size = New System.Drawing.Size(80, 22)
        Me.cmdChangeCharacterName.TabIndex = 2
        Me.cmdChangeCharacterName.Text = "Change..."
        Me.cmdChangeCharacterName.UseVisualStyleBackColor = True
        '
        'lblDisplayLevel
        '
        Me.lblDisplayLevel.AutoSize = True
        Me.lblDisplayLevel.Location = New System.Drawing.Point(10, 43)
        Me.lblDisplayLevel.Name = "lblDisplayLevel"
        Me.lblDisplayLevel.TabIndex = 3
        Me.lblDisplayLevel.Text = "Level:"
        '
        'lblLevel
        '
        Me.lblLevel.Location = New System.Drawing.Point(150, 43)
        Me.lblLevel.Name = "lblLevel"
        Me.lblLevel.Size = New System.Drawing.Size(150, 16)
        Me.lblLevel.TabIndex = 4
        Me.lblLevel.Text = "0"
        '
        'cmdChangeLevel
        '
        Me.cmdChangeLevel.Location = New System.Drawing.Point(308, 39)
        Me.cmdChangeLevel.Name = "cmdChangeLevel"
        Me.cmdChangeLevel.Size = New System.Drawing.Size(80, 22)
        Me.cmdChangeLevel.TabIndex = 5
        Me.cmdChangeLevel.Text = "Change..."
        Me.cmdChangeLevel.UseVisualStyleBackColor = True
        '
        'lblDisplayExperience
        '
        Me.lblDisplayExperience.AutoSize = True
        Me.lblDisplayExperience.Location = New System.Drawing.Point(10, 71)
        Me.lblDisplayExperience.Name = "lblDisplayExperience"
        Me.lblDisplayExperience.TabIndex = 6
        Me.lblDisplayExperience.Text = "Experience:"
        '
        'txtExperience
        '
        Me.txtExperience.Location = New System.Drawing.Point(150, 68)
        Me.txtExperience.Name = "txtExperience"
        Me.txtExperience.ReadOnly = True
        Me.txtExperience.Size = New System.Drawing.Size(150, 20)
        Me.txtExperience.TabIndex = 7
        '
        'cmdChangeExperience
        '
        Me.cmdChangeExperience.Location = New System.Drawing.Point(308, 67)
        Me.cmdChangeExperience.Name = "cmdChangeExperience"
        Me.cmdChangeExperience.Size = New System.Drawing.Size(80, 22)
        Me.cmdChangeExperience.TabIndex = 8
        Me.cmdChangeExperience.Text = "Change..."
        Me.cmdChangeExperience.UseVisualStyleBackColor = True
        '
        'lblDisplayGold
        '
        Me.lblDisplayGold.AutoSize = True
        Me.lblDisplayGold.Location = New System.Drawing.Point(10, 99)
        Me.lblDisplayGold.Name = "lblDisplayGold"
        Me.lblDisplayGold.TabIndex = 9
        Me.lblDisplayGold.Text = "Gold:"
        '
        'txtGold
        '
        Me.txtGold.Location = New System.Drawing.Point(150, 96)
        Me.txtGold.Name = "txtGold"
        Me.txtGold.ReadOnly = True
        Me.txtGold.Size = New System.Drawing.Size(150, 20)
        Me.txtGold.TabIndex = 10
        '
        'cmdChangeGold
        '
        Me.cmdChangeGold.Location = New System.Drawing.Point(308, 95)
        Me.cmdChangeGold.Name = "cmdChangeGold"
        Me.cmdChangeGold.Size = New System.Drawing.Size(80, 22)
        Me.cmdChangeGold.TabIndex = 11
        Me.cmdChangeGold.Text = "Change..."
        Me.cmdChangeGold.UseVisualStyleBackColor = True
        '
        'cmdLevelMeUp
        '
        Me.cmdLevelMeUp.Location = New System.Drawing.Point(150, 126)
        Me.cmdLevelMeUp.Name = "cmdLevelMeUp"
        Me.cmdLevelMeUp.Size = New System.Drawing.Size(150, 24)
        Me.cmdLevelMeUp.TabIndex = 12
        Me.cmdLevelMeUp.Text = "Level Me Up..."
        Me.cmdLevelMeUp.UseVisualStyleBackColor = True
        '
        'lblLevelMeUp
        '
        Me.lblLevelMeUp.Location = New System.Drawing.Point(10, 156)
        Me.lblLevelMeUp.Name = "lblLevelMeUp"
        Me.lblLevelMeUp.Size = New System.Drawing.Size(400, 30)
        Me.lblLevelMeUp.TabIndex = 13
        Me.lblLevelMeUp.Text = "Raises the character to the level you enter, with the experience, stat points and skill points of that level."
        '
        'lblGender
        '
        Me.lblGender.AutoSize = True
        Me.lblGender.Location = New System.Drawing.Point(10, 196)
        Me.lblGender.Name = "lblGender"
        Me.lblGender.TabIndex = 14
        Me.lblGender.Text = "Gender:"
        '
        'optMale
        '
        Me.optMale.Location = New System.Drawing.Point(150, 194)
        Me.optMale.Name = "optMale"
        Me.optMale.Size = New System.Drawing.Size(60, 18)
        Me.optMale.TabIndex = 15
        Me.optMale.Text = "Male"
        Me.optMale.UseVisualStyleBackColor = True
        '
        'optFemale
        '
        Me.optFemale.Location = New System.Drawing.Point(215, 194)
        Me.optFemale.Name = "optFemale"
        Me.optFemale.Size = New System.Drawing.Size(70, 18)
        Me.optFemale.TabIndex = 16
        Me.optFemale.Text = "Female"
        Me.optFemale.UseVisualStyleBackColor = True
        '
        'lblTunicColor
        '
        Me.lblTunicColor.AutoSize = True
        Me.lblTunicColor.Location = New System.Drawing.Point(10, 226)
        Me.lblTunicColor.Name = "lblTunicColor"
        Me.lblTunicColor.TabIndex = 17
        Me.lblTunicColor.Text = "Tunic Color:"
        '
        'cboTunicColor
        '
        Me.cboTunicColor.Location = New System.Drawing.Point(150, 222)
        Me.cboTunicColor.Name = "cboTunicColor"
        Me.cboTunicColor.Size = New System.Drawing.Size(150, 21)
        Me.cboTunicColor.TabIndex = 18
        Me.cboTunicColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTunicColor.Items.AddRange(New Object() {"White"})
        '
        'lblCurrentStats
        '
        Me.lblCurrentStats.AutoSize = True
        Me.lblCurrentStats.Location = New System.Drawing.Point(10, 10)
        Me.lblCurrentStats.Name = "lblCurrentStats"
        Me.lblCurrentStats.TabIndex = 0
        Me.lblCurrentStats.Text = "Current Attributes:"
        '
        'lblDisplayHealth
        '
        Me.lblDisplayHealth.AutoSize = True
        Me.lblDisplayHealth.Location = New System.Drawing.Point(10, 39)
        Me.lblDisplayHealth.Name = "lblDisplayHealth"
        Me.lblDisplayHealth.TabIndex = 1
        Me.lblDisplayHealth.Text = "Health:"
        '
        'lblHealth
        '
        Me.lblHealth.Location = New System.Drawing.Point(150, 39)
        Me.lblHealth.Name = "lblHealth"
        Me.lblHealth.Size = New System.Drawing.Size(150, 16)
        Me.lblHealth.TabIndex = 2
        Me.lblHealth.Text = "0"
        '
        'cmdChangeHealth
        '
        Me.cmdChangeHealth.Location = New System.Drawing.Point(308, 35)
        Me.cmdChangeHealth.Name = "cmdChangeHealth"
        Me.cmdChangeHealth.Size = New System.Drawing.Size(80, 22)
        Me.cmdChangeHealth.TabIndex = 3
        Me.cmdChangeHealth.Text = "Change..."
        Me.cmdChangeHealth.UseVisualStyleBackColor = True
        '
        'lblDisplayEnergy
        '
        Me.lblDisplayEnergy.AutoSize = True
        Me.lblDisplayEnergy.Location = New System.Drawing.Point(10, 67)
        Me.lblDisplayEnergy.Name = "lblDisplayEnergy"
        Me.lblDisplayEnergy.TabIndex = 4
        Me.lblDisplayEnergy.Text = "Energy:"
        '
        'lblEnergy
        '
        Me.lblEnergy.Location = New System.Drawing.Point(150, 67)
        Me.lblEnergy.Name = "lblEnergy"
        Me.lblEnergy.Size = New System.Drawing.Size(150, 16)
        Me.lblEnergy.TabIndex = 5
        Me.lblEnergy.Text = "0"
        '
        'cmdChangeEnergy
        '
        Me.cmdChangeEnergy.Location = New System.Drawing.Point(308, 63)
        Me.cmdChangeEnergy.Name = "cmdChangeEnergy"
        Me.cmdChangeEnergy.Size = New System.Drawing.Size(80, 22)
        Me.cmdChangeEnergy.TabIndex = 6
        Me.cmdChangeEnergy.Text = "Change..."
        Me.cmdChangeEnergy.UseVisualStyleBackColor = True
        '
        'lblDisplayStrength
        '
        Me.lblDisplayStrength.AutoSize = True
        Me.lblDisplayStrength.Location = New System.Drawing.Point(10, 95)
        Me.lblDisplayStrength.Name = "lblDisplayStrength"
        Me.lblDisplayStrength.TabIndex = 7
        Me.lblDisplayStrength.Text = "Strength:"
        '
        'lblStrength
        '
        Me.lblStrength.Location = New System.Drawing.Point(150, 95)
        Me.lblStrength.Name = "lblStrength"
        Me.lblStrength.Size = New System.Drawing.Size(150, 16)
        Me.lblStrength.TabIndex = 8
        Me.lblStrength.Text = "0"
        '
        'cmdChangeStrength
        '
        Me.cmdChangeStrength.Location = New System.Drawing.Point(308, 91)
        Me.cmdChangeStrength.Name = "cmdChangeStrength"
        Me.cmdChangeStrength.Size = New System.Drawing.Size(80, 22)
        Me.cmdChangeStrength.TabIndex = 9
        Me.cmdChangeStrength.Text = "Change..."
        Me.cmdChangeStrength.UseVisualStyleBackColor = True
        '
        'lblDisplayIntelligence
        '
        Me.lblDisplayIntelligence.AutoSize = True
        Me.lblDisplayIntelligence.Location = New System.Drawing.Point(10, 123)
        Me.lblDisplayIntelligence.Name = "lblDisplayIntelligence"
        Me.lblDisplayIntelligence.TabIndex = 10
        Me.lblDisplayIntelligence.Text = "Intelligence:"
        '
        'lblIntelligence
        '
        Me.lblIntelligence.Location = New System.Drawing.Point(150, 123)
        Me.lblIntelligence.Name = "lblIntelligence"
        Me.lblIntelligence.Size = New System.Drawing.Size(150, 16)
        Me.lblIntelligence.TabIndex = 11
        Me.lblIntelligence.Text = "0"
        '
        'cmdChangeIntelligence
        '
        Me.cmdChangeIntelligence.Location = New System.Drawing.Point(308, 119)
        Me.cmdChangeIntelligence.Name = "cmdChangeIntelligence"
        Me.cmdChangeIntelligence.Size = New System.Drawing.Size(80, 22)
        Me.cmdChangeIntelligence.TabIndex = 12
        Me.cmdChangeIntelligence.Text = "Change..."
        Me.cmdChangeIntelligence.UseVisualStyleBackColor = True
        '
        'lblDisplayDexterity
        '
        Me.lblDisplayDexterity.AutoSize = True
        Me.lblDisplayDexterity.Location = New System.Drawing.Point(10, 151)
        Me.lblDisplayDexterity.Name = "lblDisplayDexterity"
        Me.lblDisplayDexterity.TabIndex = 13
        Me.lblDisplayDexterity.Text = "Dexterity:"
        '
        'lblDexterity
        '
        Me.lblDexterity.Location = New System.Drawing.Point(150, 151)
        Me.lblDexterity.Name = "lblDexterity"
        Me.lblDexterity.Size = New System.Drawing.Size(150, 16)
        Me.lblDexterity.TabIndex = 14
        Me.lblDexterity.Text = "0"
        '
        'cmdChangeDexterity
        '
        Me.cmdChangeDexterity.Location = New System.Drawing.Point(308, 147)
        Me.cmdChangeDexterity.Name = "cmdChangeDexterity"
        Me.cmdChangeDexterity.Size = New System.Drawing.Size(80, 22)
        Me.cmdChangeDexterity.TabIndex = 15
        Me.cmdChangeDexterity.Text = "Change..."
        Me.cmdChangeDexterity.UseVisualStyleBackColor = True
        '
        'lblDisplayStatPoints
        '
        Me.lblDisplayStatPoints.AutoSize = True
        Me.lblDisplayStatPoints.Location = New System.Drawing.Point(10, 193)
        Me.lblDisplayStatPoints.Name = "lblDisplayStatPoints"
        Me.lblDisplayStatPoints.TabIndex = 16
        Me.lblDisplayStatPoints.Text = "Attribute Points:"
        '
        'lblStatPoints
        '
        Me.lblStatPoints.Location = New System.Drawing.Point(150, 193)
        Me.lblStatPoints.Name = "lblStatPoints"
        Me.lblStatPoints.Size = New System.Drawing.Size(150, 16)
        Me.lblStatPoints.TabIndex = 17
        Me.lblStatPoints.Text = "0"
        '
        'cmdChangeStatPoints
        '
        Me.cmdChangeStatPoints.Location = New System.Drawing.Point(308, 189)
        Me.cmdChangeStatPoints.Name = "cmdChangeStatPoints"
        Me.cmdChangeStatPoints.Size = New System.Drawing.Size(80, 22)
        Me.cmdChangeStatPoints.TabIndex = 18
        Me.cmdChangeStatPoints.Text = "Change..."
        Me.cmdChangeStatPoints.UseVisualStyleBackColor = True
        '
        'lblBaseNote
        '
        Me.lblBaseNote.Location = New System.Drawing.Point(10, 226)
        Me.lblBaseNote.Name = "lblBaseNote"
        Me.lblBaseNote.Size = New System.Drawing.Size(500, 30)
        Me.lblBaseNote.TabIndex = 19
        Me.lblBaseNote.Text = "These are the base values saved in the character file; bonuses from items and skills are not included."
        '
        'fraSkillPoints
        '
        Me.fraSkillPoints.Controls.Add(Me.lblDisplaySkillPoints)
        Me.fraSkillPoints.Controls.Add(Me.lblSkillPoints)
        Me.fraSkillPoints.Controls.Add(Me.cmdChangeSkillPoints)
        Me.fraSkillPoints.Controls.Add(Me.lblDisplayReclamationPoints)
        Me.fraSkillPoints.Controls.Add(Me.lblReclamationPoints)
        Me.fraSkillPoints.Controls.Add(Me.cmdChangeReclamationPoints)
        Me.fraSkillPoints.Controls.Add(Me.lblReclamationNote)
        Me.fraSkillPoints.Location = New System.Drawing.Point(8, 6)
        Me.fraSkillPoints.Name = "fraSkillPoints"
        Me.fraSkillPoints.Size = New System.Drawing.Size(600, 120)
        Me.fraSkillPoints.TabIndex = 0
        Me.fraSkillPoints.TabStop = False
        Me.fraSkillPoints.Text = "Skill Points"
        '
        'lblDisplaySkillPoints
        '
        Me.lblDisplaySkillPoints.AutoSize = True
        Me.lblDisplaySkillPoints.Location = New System.Drawing.Point(10, 25)
        Me.lblDisplaySkillPoints.Name = "lblDisplaySkillPoints"
        Me.lblDisplaySkillPoints.TabIndex = 0
        Me.lblDisplaySkillPoints.Text = "Skill Points:"
        '
        'lblSkillPoints
        '
        Me.lblSkillPoints.Location = New System.Drawing.Point(170, 25)
        Me.lblSkillPoints.Name = "lblSkillPoints"
        Me.lblSkillPoints.Size = New System.Drawing.Size(150, 16)
        Me.lblSkillPoints.TabIndex = 1
        Me.lblSkillPoints.Text = "0"
        '
        'cmdChangeSkillPoints
        '
        Me.cmdChangeSkillPoints.Location = New System.Drawing.Point(328, 21)
        Me.cmdChangeSkillPoints.Name = "cmdChangeSkillPoints"
        Me.cmdChangeSkillPoints.Size = New System.Drawing.Size(80, 22)
        Me.cmdChangeSkillPoints.TabIndex = 2
        Me.cmdChangeSkillPoints.Text = "Change..."
        Me.cmdChangeSkillPoints.UseVisualStyleBackColor = True
        '
        'lblDisplayReclamationPoints
        '
        Me.lblDisplayReclamationPoints.AutoSize = True
        Me.lblDisplayReclamationPoints.Location = New System.Drawing.Point(10, 53)
        Me.lblDisplayReclamationPoints.Name = "lblDisplayReclamationPoints"
        Me.lblDisplayReclamationPoints.TabIndex = 3
        Me.lblDisplayReclamationPoints.Text = "Reclamation Points Used:"
        '
        'lblReclamationPoints
        '
        Me.lblReclamationPoints.Location = New System.Drawing.Point(170, 53)
        Me.lblReclamationPoints.Name = "lblReclamationPoints"
        Me.lblReclamationPoints.Size = New System.Drawing.Size(150, 16)
        Me.lblReclamationPoints.TabIndex = 4
        Me.lblReclamationPoints.Text = "0"
        '
        'cmdChangeReclamationPoints
        '
        Me.cmdChangeReclamationPoints.Location = New System.Drawing.Point(328, 49)
        Me.cmdChangeReclamationPoints.Name = "cmdChangeReclamationPoints"
        Me.cmdChangeReclamationPoints.Size = New System.Drawing.Size(80, 22)
        Me.cmdChangeReclamationPoints.TabIndex = 5
        Me.cmdChangeReclamationPoints.Text = "Change..."
        Me.cmdChangeReclamationPoints.UseVisualStyleBackColor = True
        '
        'lblReclamationNote
        '
        Me.lblReclamationNote.Location = New System.Drawing.Point(10, 80)
        Me.lblReclamationNote.Name = "lblReclamationNote"
        Me.lblReclamationNote.Size = New System.Drawing.Size(580, 30)
        Me.lblReclamationNote.TabIndex = 6
        Me.lblReclamationNote.Text = "Reclamation points are the skill points the character has taken back from skills."
        '
        'fraMasteries
        '
        Me.fraMasteries.Controls.Add(Me.lblMasteriesAvailable)
        Me.fraMasteries.Controls.Add(Me.cboMasteriesAvailable)
        Me.fraMasteries.Controls.Add(Me.lblDisplayMasteryOne)
        Me.fraMasteries.Controls.Add(Me.lblMasteryOne)
        Me.fraMasteries.Controls.Add(Me.cmdResetMasteryOne)
        Me.fraMasteries.Controls.Add(Me.lblDisplayMasteryTwo)
        Me.fraMasteries.Controls.Add(Me.lblMasteryTwo)
        Me.fraMasteries.Controls.Add(Me.cmdResetMasteryTwo)
        Me.fraMasteries.Controls.Add(Me.lblMasteryNote)
        Me.fraMasteries.Controls.Add(Me.lblMasteryCheat)
        Me.fraMasteries.Location = New System.Drawing.Point(8, 132)
        Me.fraMasteries.Name = "fraMasteries"
        Me.fraMasteries.Size = New System.Drawing.Size(600, 210)
        Me.fraMasteries.TabIndex = 1
        Me.fraMasteries.TabStop = False
        Me.fraMasteries.Text = "Masteries"
        '
        'lblMasteriesAvailable
        '
        Me.lblMasteriesAvailable.AutoSize = True
        Me.lblMasteriesAvailable.Location = New System.Drawing.Point(10, 25)
        Me.lblMasteriesAvailable.Name = "lblMasteriesAvailable"
        Me.lblMasteriesAvailable.TabIndex = 0
        Me.lblMasteriesAvailable.Text = "Masteries Available:"
        '
        'cboMasteriesAvailable
        '
        Me.cboMasteriesAvailable.Location = New System.Drawing.Point(170, 22)
        Me.cboMasteriesAvailable.Name = "cboMasteriesAvailable"
        Me.cboMasteriesAvailable.Size = New System.Drawing.Size(60, 21)
        Me.cboMasteriesAvailable.TabIndex = 1
        Me.cboMasteriesAvailable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMasteriesAvailable.Items.AddRange(New Object() {"0", "1", "2"})
        '
        'lblDisplayMasteryOne
        '
        Me.lblDisplayMasteryOne.AutoSize = True
        Me.lblDisplayMasteryOne.Location = New System.Drawing.Point(10, 56)
        Me.lblDisplayMasteryOne.Name = "lblDisplayMasteryOne"
        Me.lblDisplayMasteryOne.TabIndex = 2
        Me.lblDisplayMasteryOne.Text = "Mastery One:"
        '
        'lblMasteryOne
        '
        Me.lblMasteryOne.Location = New System.Drawing.Point(170, 56)
        Me.lblMasteryOne.Name = "lblMasteryOne"
        Me.lblMasteryOne.Size = New System.Drawing.Size(250, 16)
        Me.lblMasteryOne.TabIndex = 3
        Me.lblMasteryOne.Text = "<None>"
        '
        'cmdResetMasteryOne
        '
        Me.cmdResetMasteryOne.Location = New System.Drawing.Point(430, 52)
        Me.cmdResetMasteryOne.Name = "cmdResetMasteryOne"
        Me.cmdResetMasteryOne.Size = New System.Drawing.Size(80, 22)
        Me.cmdResetMasteryOne.TabIndex = 4
        Me.cmdResetMasteryOne.Text = "Remove"
        Me.cmdResetMasteryOne.UseVisualStyleBackColor = True
        '
        'lblDisplayMasteryTwo
        '
        Me.lblDisplayMasteryTwo.AutoSize = True
        Me.lblDisplayMasteryTwo.Location = New System.Drawing.Point(10, 84)
        Me.lblDisplayMasteryTwo.Name = "lblDisplayMasteryTwo"
        Me.lblDisplayMasteryTwo.TabIndex = 5
        Me.lblDisplayMasteryTwo.Text = "Mastery Two:"
        '
        'lblMasteryTwo
        '
        Me.lblMasteryTwo.Location = New System.Drawing.Point(170, 84)
        Me.lblMasteryTwo.Name = "lblMasteryTwo"
        Me.lblMasteryTwo.Size = New System.Drawing.Size(250, 16)
        Me.lblMasteryTwo.TabIndex = 6
        Me.lblMasteryTwo.Text = "<None>"
        '
        'cmdResetMasteryTwo
        '
        Me.cmdResetMasteryTwo.Location = New System.Drawing.Point(430, 80)
        Me.cmdResetMasteryTwo.Name = "cmdResetMasteryTwo"
        Me.cmdResetMasteryTwo.Size = New System.Drawing.Size(80, 22)
        Me.cmdResetMasteryTwo.TabIndex = 7
        Me.cmdResetMasteryTwo.Text = "Remove"
        Me.cmdResetMasteryTwo.UseVisualStyleBackColor = True
        '
        'lblMasteryNote
        '
        Me.lblMasteryNote.Location = New System.Drawing.Point(10, 114)
        Me.lblMasteryNote.Name = "lblMasteryNote"
        Me.lblMasteryNote.Size = New System.Drawing.Size(580, 30)
        Me.lblMasteryNote.TabIndex = 8
        Me.lblMasteryNote.Text = "A removed mastery can be restored here until the character is loaded into the game, which then drops it."
        '
        'lblMasteryCheat
        '
        Me.lblMasteryCheat.Location = New System.Drawing.Point(10, 150)
        Me.lblMasteryCheat.Name = "lblMasteryCheat"
        Me.lblMasteryCheat.Size = New System.Drawing.Size(580, 30)
        Me.lblMasteryCheat.TabIndex = 9
        Me.lblMasteryCheat.Text = "Raising the masteries available lets a character choose its masteries again."
        '
        'lblYourSkills
        '
        Me.lblYourSkills.AutoSize = True
        Me.lblYourSkills.Location = New System.Drawing.Point(10, 8)
        Me.lblYourSkills.Name = "lblYourSkills"
        Me.lblYourSkills.TabIndex = 0
        Me.lblYourSkills.Text = "Your Skills:"
        '
        'lstSkills
        '
        Me.lstSkills.Location = New System.Drawing.Point(10, 26)
        Me.lstSkills.Name = "lstSkills"
        Me.lstSkills.Size = New System.Drawing.Size(260, 290)
        Me.lstSkills.TabIndex = 1
        '
        'lstSkillsIndex
        '
        Me.lstSkillsIndex.Location = New System.Drawing.Point(10, 320)
        Me.lstSkillsIndex.Name = "lstSkillsIndex"
        Me.lstSkillsIndex.Size = New System.Drawing.Size(260, 20)
        Me.lstSkillsIndex.TabIndex = 2
        Me.lstSkillsIndex.Visible = False
        '
        'lblTotalSkills
        '
        Me.lblTotalSkills.Location = New System.Drawing.Point(10, 320)
        Me.lblTotalSkills.Name = "lblTotalSkills"
        Me.lblTotalSkills.Size = New System.Drawing.Size(260, 16)
        Me.lblTotalSkills.TabIndex = 3
        Me.lblTotalSkills.Text = "Total Skills: 0"
        '
        'lblDisplaySkillRecord
        '
        Me.lblDisplaySkillRecord.AutoSize = True
        Me.lblDisplaySkillRecord.Location = New System.Drawing.Point(284, 26)
        Me.lblDisplaySkillRecord.Name = "lblDisplaySkillRecord"
        Me.lblDisplaySkillRecord.TabIndex = 4
        Me.lblDisplaySkillRecord.Text = "Skill Record:"
        '
        'lblSkillRecord
        '
        Me.lblSkillRecord.Location = New System.Drawing.Point(284, 44)
        Me.lblSkillRecord.Name = "lblSkillRecord"
        Me.lblSkillRecord.Size = New System.Drawing.Size(320, 32)
        Me.lblSkillRecord.TabIndex = 5
        Me.lblSkillRecord.Text = ""
        '
        'lblDisplaySkillLevel
        '
        Me.lblDisplaySkillLevel.AutoSize = True
        Me.lblDisplaySkillLevel.Location = New System.Drawing.Point(284, 84)
        Me.lblDisplaySkillLevel.Name = "lblDisplaySkillLevel"
        Me.lblDisplaySkillLevel.TabIndex = 6
        Me.lblDisplaySkillLevel.Text = "Skill Level:"
        '
        'lblSkillLevel
        '
        Me.lblSkillLevel.Location = New System.Drawing.Point(360, 84)
        Me.lblSkillLevel.Name = "lblSkillLevel"
        Me.lblSkillLevel.Size = New System.Drawing.Size(80, 16)
        Me.lblSkillLevel.TabIndex = 7
        Me.lblSkillLevel.Text = ""
        '
        'cmdChangeSkillLevel
        '
        Me.cmdChangeSkillLevel.Location = New System.Drawing.Point(284, 108)
        Me.cmdChangeSkillLevel.Name = "cmdChangeSkillLevel"
        Me.cmdChangeSkillLevel.Size = New System.Drawing.Size(110, 24)
        Me.cmdChangeSkillLevel.TabIndex = 8
        Me.cmdChangeSkillLevel.Text = "Change Level..."
        Me.cmdChangeSkillLevel.UseVisualStyleBackColor = True
        '
        'cmdDeleteSkill
        '
        Me.cmdDeleteSkill.Location = New System.Drawing.Point(400, 108)
        Me.cmdDeleteSkill.Name = "cmdDeleteSkill"
        Me.cmdDeleteSkill.Size = New System.Drawing.Size(110, 24)
        Me.cmdDeleteSkill.TabIndex = 9
        Me.cmdDeleteSkill.Text = "Delete Skill"
        Me.cmdDeleteSkill.Enabled = False
        Me.cmdDeleteSkill.UseVisualStyleBackColor = True
        '
        'lblSkillsOrderNote
        '
        Me.lblSkillsOrderNote.Location = New System.Drawing.Point(284, 144)
        Me.lblSkillsOrderNote.Name = "lblSkillsOrderNote"
        Me.lblSkillsOrderNote.Size = New System.Drawing.Size(320, 44)
        Me.lblSkillsOrderNote.TabIndex = 10
        Me.lblSkillsOrderNote.Text = "Skills are listed in the order the character file stores them."
        '
        'lblNumberOfBags
        '
        Me.lblNumberOfBags.Location = New System.Drawing.Point(10, 8)
        Me.lblNumberOfBags.Name = "lblNumberOfBags"
        Me.lblNumberOfBags.Size = New System.Drawing.Size(200, 16)
        Me.lblNumberOfBags.TabIndex = 0
        Me.lblNumberOfBags.Text = "Number Of Bags: 0"
        '
        'lblSelectedBag
        '
        Me.lblSelectedBag.Location = New System.Drawing.Point(220, 8)
        Me.lblSelectedBag.Name = "lblSelectedBag"
        Me.lblSelectedBag.Size = New System.Drawing.Size(200, 16)
        Me.lblSelectedBag.TabIndex = 1
        Me.lblSelectedBag.Text = "Selected: None"
        '
        'tabInventory
        '
        Me.tabInventory.Controls.Add(Me.pagInventory)
        Me.tabInventory.Controls.Add(Me.pagBag1)
        Me.tabInventory.Controls.Add(Me.pagBag2)
        Me.tabInventory.Controls.Add(Me.pagBag3)
        Me.tabInventory.Controls.Add(Me.pagEquipped)
        Me.tabInventory.Location = New System.Drawing.Point(8, 28)
        Me.tabInventory.Name = "tabInventory"
        Me.tabInventory.Size = New System.Drawing.Size(400, 318)
        Me.tabInventory.TabIndex = 2
        Me.tabInventory.SelectedIndex = 0
        '
        'pagInventory
        '
        Me.pagInventory.Controls.Add(Me.lstInventory)
        Me.pagInventory.Location = New System.Drawing.Point(4, 22)
        Me.pagInventory.Name = "pagInventory"
        Me.pagInventory.Size = New System.Drawing.Size(392, 292)
        Me.pagInventory.TabIndex = 0
        Me.pagInventory.Text = "Inventory"
        Me.pagInventory.UseVisualStyleBackColor = True
        '
        'lstInventory
        '
        Me.lstInventory.Location = New System.Drawing.Point(4, 4)
        Me.lstInventory.Name = "lstInventory"
        Me.lstInventory.Size = New System.Drawing.Size(382, 280)
        Me.lstInventory.TabIndex = 0
        '
        'pagBag1
        '
        Me.pagBag1.Controls.Add(Me.lstBag1)
        Me.pagBag1.Location = New System.Drawing.Point(4, 22)
        Me.pagBag1.Name = "pagBag1"
        Me.pagBag1.Size = New System.Drawing.Size(392, 292)
        Me.pagBag1.TabIndex = 1
        Me.pagBag1.Text = "Bag 1"
        Me.pagBag1.UseVisualStyleBackColor = True
        '
        'lstBag1
        '
        Me.lstBag1.Location = New System.Drawing.Point(4, 4)
        Me.lstBag1.Name = "lstBag1"
        Me.lstBag1.Size = New System.Drawing.Size(382, 280)
        Me.lstBag1.TabIndex = 0
        '
        'pagBag2
        '
        Me.pagBag2.Controls.Add(Me.lstBag2)
        Me.pagBag2.Location = New System.Drawing.Point(4, 22)
        Me.pagBag2.Name = "pagBag2"
        Me.pagBag2.Size = New System.Drawing.Size(392, 292)
        Me.pagBag2.TabIndex = 2
        Me.pagBag2.Text = "Bag 2"
        Me.pagBag2.UseVisualStyleBackColor = True
        '
        'lstBag2
        '
        Me.lstBag2.Location = New System.Drawing.Point(4, 4)
        Me.lstBag2.Name = "lstBag2"
        Me.lstBag2.Size = New System.Drawing.Size(382, 280)
        Me.lstBag2.TabIndex = 0
        '
        'pagBag3
        '
        Me.pagBag3.Controls.Add(Me.lstBag3)
        Me.pagBag3.Location = New System.Drawing.Point(4, 22)
        Me.pagBag3.Name = "pagBag3"
        Me.pagBag3.Size = New System.Drawing.Size(392, 292)
        Me.pagBag3.TabIndex = 3
        Me.pagBag3.Text = "Bag 3"
        Me.pagBag3.UseVisualStyleBackColor = True
        '
        'lstBag3
        '
        Me.lstBag3.Location = New System.Drawing.Point(4, 4)
        Me.lstBag3.Name = "lstBag3"
        Me.lstBag3.Size = New System.Drawing.Size(382, 280)
        Me.lstBag3.TabIndex = 0
        '
        'pagEquipped
        '
        Me.pagEquipped.Controls.Add(Me.lstEquipped)
        Me.pagEquipped.Location = New System.Drawing.Point(4, 22)
        Me.pagEquipped.Name = "pagEquipped"
        Me.pagEquipped.Size = New System.Drawing.Size(392, 292)
        Me.pagEquipped.TabIndex = 4
        Me.pagEquipped.Text = "Equipped"
        Me.pagEquipped.UseVisualStyleBackColor = True
        '
        'lstEquipped
        '
        Me.lstEquipped.Location = New System.Drawing.Point(4, 4)
        Me.lstEquipped.Name = "lstEquipped"
        Me.lstEquipped.Size = New System.Drawing.Size(382, 280)
        Me.lstEquipped.TabIndex = 0
        '
        'lblBasicItemInfo
        '
        Me.lblBasicItemInfo.Location = New System.Drawing.Point(416, 30)
        Me.lblBasicItemInfo.Name = "lblBasicItemInfo"
        Me.lblBasicItemInfo.Size = New System.Drawing.Size(190, 60)
        Me.lblBasicItemInfo.TabIndex = 3
        Me.lblBasicItemInfo.Text = "Select an item in a list to see its record, seed, prefix, suffix, relic and grid position."
        '
        'lblTestNote
        '
        Me.lblTestNote.Location = New System.Drawing.Point(416, 100)
        Me.lblTestNote.Name = "lblTestNote"
        Me.lblTestNote.Size = New System.Drawing.Size(190, 60)
        Me.lblTestNote.TabIndex = 4
        Me.lblTestNote.Text = "The inventory view is read only."
        '
        'lblHighestOpen
        '
        Me.lblHighestOpen.AutoSize = True
        Me.lblHighestOpen.Location = New System.Drawing.Point(10, 11)
        Me.lblHighestOpen.Name = "lblHighestOpen"
        Me.lblHighestOpen.TabIndex = 0
        Me.lblHighestOpen.Text = "Highest Difficulty Open:"
        '
        'cboHighestDifficulty
        '
        Me.cboHighestDifficulty.Location = New System.Drawing.Point(150, 8)
        Me.cboHighestDifficulty.Name = "cboHighestDifficulty"
        Me.cboHighestDifficulty.Size = New System.Drawing.Size(110, 21)
        Me.cboHighestDifficulty.TabIndex = 1
        Me.cboHighestDifficulty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHighestDifficulty.Items.AddRange(New Object() {"Normal", "Epic", "Legendary"})
        '
        'fraSelectDifficulty
        '
        Me.fraSelectDifficulty.Controls.Add(Me.optWPsNormal)
        Me.fraSelectDifficulty.Controls.Add(Me.optWPsEpic)
        Me.fraSelectDifficulty.Controls.Add(Me.optWPsLegendary)
        Me.fraSelectDifficulty.Location = New System.Drawing.Point(290, 0)
        Me.fraSelectDifficulty.Name = "fraSelectDifficulty"
        Me.fraSelectDifficulty.Size = New System.Drawing.Size(320, 40)
        Me.fraSelectDifficulty.TabIndex = 2
        Me.fraSelectDifficulty.TabStop = False
        Me.fraSelectDifficulty.Text = "Waypoints For"
        '
        'optWPsNormal
        '
        Me.optWPsNormal.Location = New System.Drawing.Point(8, 15)
        Me.optWPsNormal.Name = "optWPsNormal"
        Me.optWPsNormal.Size = New System.Drawing.Size(95, 20)
        Me.optWPsNormal.TabIndex = 0
        Me.optWPsNormal.Text = "Normal"
        Me.optWPsNormal.Tag = "0"
        Me.optWPsNormal.UseVisualStyleBackColor = True
        '
        'optWPsEpic
        '
        Me.optWPsEpic.Location = New System.Drawing.Point(108, 15)
        Me.optWPsEpic.Name = "optWPsEpic"
        Me.optWPsEpic.Size = New System.Drawing.Size(95, 20)
        Me.optWPsEpic.TabIndex = 1
        Me.optWPsEpic.Text = "Epic"
        Me.optWPsEpic.Tag = "1"
        Me.optWPsEpic.UseVisualStyleBackColor = True
        '
        'optWPsLegendary
        '
        Me.optWPsLegendary.Location = New System.Drawing.Point(208, 15)
        Me.optWPsLegendary.Name = "optWPsLegendary"
        Me.optWPsLegendary.Size = New System.Drawing.Size(105, 20)
        Me.optWPsLegendary.TabIndex = 2
        Me.optWPsLegendary.Text = "Legendary"
        Me.optWPsLegendary.Tag = "2"
        Me.optWPsLegendary.UseVisualStyleBackColor = True
        '
        'lblGreece
        '
        Me.lblGreece.AutoSize = True
        Me.lblGreece.Location = New System.Drawing.Point(10, 50)
        Me.lblGreece.Name = "lblGreece"
        Me.lblGreece.TabIndex = 3
        Me.lblGreece.Text = "Greece"
        Me.lblGreece.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'chkCheckAllGreece
        '
        Me.chkCheckAllGreece.Location = New System.Drawing.Point(10, 70)
        Me.chkCheckAllGreece.Name = "chkCheckAllGreece"
        Me.chkCheckAllGreece.Size = New System.Drawing.Size(140, 18)
        Me.chkCheckAllGreece.TabIndex = 4
        Me.chkCheckAllGreece.Text = "Check All"
        Me.chkCheckAllGreece.UseVisualStyleBackColor = True
        '
        'chkCity0
        '
        Me.chkCity0.Location = New System.Drawing.Point(20, 92)
        Me.chkCity0.Name = "chkCity0"
        Me.chkCity0.Size = New System.Drawing.Size(130, 18)
        Me.chkCity0.TabIndex = 5
        Me.chkCity0.Text = "Waypoint 1"
        Me.chkCity0.UseVisualStyleBackColor = True
        '
        'chkCity1
        '
        Me.chkCity1.Location = New System.Drawing.Point(20, 114)
        Me.chkCity1.Name = "chkCity1"
        Me.chkCity1.Size = New System.Drawing.Size(130, 18)
        Me.chkCity1.TabIndex = 6
        Me.chkCity1.Text = "Waypoint 2"
        Me.chkCity1.UseVisualStyleBackColor = True
        '
        'chkCity2
        '
        Me.chkCity2.Location = New System.Drawing.Point(20, 136)
        Me.chkCity2.Name = "chkCity2"
        Me.chkCity2.Size = New System.Drawing.Size(130, 18)
        Me.chkCity2.TabIndex = 7
        Me.chkCity2.Text = "Waypoint 3"
        Me.chkCity2.UseVisualStyleBackColor = True
        '
        'chkCity3
        '
        Me.chkCity3.Location = New System.Drawing.Point(20, 158)
        Me.chkCity3.Name = "chkCity3"
        Me.chkCity3.Size = New System.Drawing.Size(130, 18)
        Me.chkCity3.TabIndex = 8
        Me.chkCity3.Text = "Waypoint 4"
        Me.chkCity3.UseVisualStyleBackColor = True
        '
        'chkCity4
        '
        Me.chkCity4.Location = New System.Drawing.Point(20, 180)
        Me.chkCity4.Name = "chkCity4"
        Me.chkCity4.Size = New System.Drawing.Size(130, 18)
        Me.chkCity4.TabIndex = 9
        Me.chkCity4.Text = "Waypoint 5"
        Me.chkCity4.UseVisualStyleBackColor = True
        '
        'chkCity5
        '
        Me.chkCity5.Location = New System.Drawing.Point(20, 202)
        Me.chkCity5.Name = "chkCity5"
        Me.chkCity5.Size = New System.Drawing.Size(130, 18)
        Me.chkCity5.TabIndex = 10
        Me.chkCity5.Text = "Waypoint 6"
        Me.chkCity5.UseVisualStyleBackColor = True
        '
        'chkCity6
        '
        Me.chkCity6.Location = New System.Drawing.Point(20, 224)
        Me.chkCity6.Name = "chkCity6"
        Me.chkCity6.Size = New System.Drawing.Size(130, 18)
        Me.chkCity6.TabIndex = 11
        Me.chkCity6.Text = "Waypoint 7"
        Me.chkCity6.UseVisualStyleBackColor = True
        '
        'lblEgypt
        '
        Me.lblEgypt.AutoSize = True
        Me.lblEgypt.Location = New System.Drawing.Point(160, 50)
        Me.lblEgypt.Name = "lblEgypt"
        Me.lblEgypt.TabIndex = 12
        Me.lblEgypt.Text = "Egypt"
        Me.lblEgypt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'chkCheckAllEgypt
        '
        Me.chkCheckAllEgypt.Location = New System.Drawing.Point(160, 70)
        Me.chkCheckAllEgypt.Name = "chkCheckAllEgypt"
        Me.chkCheckAllEgypt.Size = New System.Drawing.Size(140, 18)
        Me.chkCheckAllEgypt.TabIndex = 13
        Me.chkCheckAllEgypt.Text = "Check All"
        Me.chkCheckAllEgypt.UseVisualStyleBackColor = True
        '
        'chkCity7
        '
        Me.chkCity7.Location = New System.Drawing.Point(170, 92)
        Me.chkCity7.Name = "chkCity7"
        Me.chkCity7.Size = New System.Drawing.Size(130, 18)
        Me.chkCity7.TabIndex = 14
        Me.chkCity7.Text = "Waypoint 1"
        Me.chkCity7.UseVisualStyleBackColor = True
        '
        'chkCity8
        '
        Me.chkCity8.Location = New System.Drawing.Point(170, 114)
        Me.chkCity8.Name = "chkCity8"
        Me.chkCity8.Size = New System.Drawing.Size(130, 18)
        Me.chkCity8.TabIndex = 15
        Me.chkCity8.Text = "Waypoint 2"
        Me.chkCity8.UseVisualStyleBackColor = True
        '
        'chkCity9
        '
        Me.chkCity9.Location = New System.Drawing.Point(170, 136)
        Me.chkCity9.Name = "chkCity9"
        Me.chkCity9.Size = New System.Drawing.Size(130, 18)
        Me.chkCity9.TabIndex = 16
        Me.chkCity9.Text = "Waypoint 3"
        Me.chkCity9.UseVisualStyleBackColor = True
        '
        'chkCity10
        '
        Me.chkCity10.Location = New System.Drawing.Point(170, 158)
        Me.chkCity10.Name = "chkCity10"
        Me.chkCity10.Size = New System.Drawing.Size(130, 18)
        Me.chkCity10.TabIndex = 17
        Me.chkCity10.Text = "Waypoint 4"
        Me.chkCity10.UseVisualStyleBackColor = True
        '
        'chkCity11
        '
        Me.chkCity11.Location = New System.Drawing.Point(170, 180)
        Me.chkCity11.Name = "chkCity11"
        Me.chkCity11.Size = New System.Drawing.Size(130, 18)
        Me.chkCity11.TabIndex = 18
        Me.chkCity11.Text = "Waypoint 5"
        Me.chkCity11.UseVisualStyleBackColor = True
        '
        'chkCity12
        '
        Me.chkCity12.Location = New System.Drawing.Point(170, 202)
        Me.chkCity12.Name = "chkCity12"
        Me.chkCity12.Size = New System.Drawing.Size(130, 18)
        Me.chkCity12.TabIndex = 19
        Me.chkCity12.Text = "Waypoint 6"
        Me.chkCity12.UseVisualStyleBackColor = True
        '
        'chkCity13
        '
        Me.chkCity13.Location = New System.Drawing.Point(170, 224)
        Me.chkCity13.Name = "chkCity13"
        Me.chkCity13.Size = New System.Drawing.Size(130, 18)
        Me.chkCity13.TabIndex = 20
        Me.chkCity13.Text = "Waypoint 7"
        Me.chkCity13.UseVisualStyleBackColor = True
        '
        'lblOrient
        '
        Me.lblOrient.AutoSize = True
        Me.lblOrient.Location = New System.Drawing.Point(310, 50)
        Me.lblOrient.Name = "lblOrient"
        Me.lblOrient.TabIndex = 21
        Me.lblOrient.Text = "Orient"
        Me.lblOrient.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'chkCheckAllOrient
        '
        Me.chkCheckAllOrient.Location = New System.Drawing.Point(310, 70)
        Me.chkCheckAllOrient.Name = "chkCheckAllOrient"
        Me.chkCheckAllOrient.Size = New System.Drawing.Size(140, 18)
        Me.chkCheckAllOrient.TabIndex = 22
        Me.chkCheckAllOrient.Text = "Check All"
        Me.chkCheckAllOrient.UseVisualStyleBackColor = True
        '
        'chkCity14
        '
        Me.chkCity14.Location = New System.Drawing.Point(320, 92)
        Me.chkCity14.Name = "chkCity14"
        Me.chkCity14.Size = New System.Drawing.Size(130, 18)
        Me.chkCity14.TabIndex = 23
        Me.chkCity14.Text = "Waypoint 1"
        Me.chkCity14.UseVisualStyleBackColor = True
        '
        'chkCity15
        '
        Me.chkCity15.Location = New System.Drawing.Point(320, 114)
        Me.chkCity15.Name = "chkCity15"
        Me.chkCity15.Size = New System.Drawing.Size(130, 18)
        Me.chkCity15.TabIndex = 24
        Me.chkCity15.Text = "Waypoint 2"
        Me.chkCity15.UseVisualStyleBackColor = True
        '
        'chkCity16
        '
        Me.chkCity16.Location = New System.Drawing.Point(320, 136)
        Me.chkCity16.Name = "chkCity16"
        Me.chkCity16.Size = New System.Drawing.Size(130, 18)
        Me.chkCity16.TabIndex = 25
        Me.chkCity16.Text = "Waypoint 3"
        Me.chkCity16.UseVisualStyleBackColor = True
        '
        'chkCity17
        '
        Me.chkCity17.Location = New System.Drawing.Point(320, 158)
        Me.chkCity17.Name = "chkCity17"
        Me.chkCity17.Size = New System.Drawing.Size(130, 18)
        Me.chkCity17.TabIndex = 26
        Me.chkCity17.Text = "Waypoint 4"
        Me.chkCity17.UseVisualStyleBackColor = True
        '
        'chkCity18
        '
        Me.chkCity18.Location = New System.Drawing.Point(320, 180)
        Me.chkCity18.Name = "chkCity18"
        Me.chkCity18.Size = New System.Drawing.Size(130, 18)
        Me.chkCity18.TabIndex = 27
        Me.chkCity18.Text = "Waypoint 5"
        Me.chkCity18.UseVisualStyleBackColor = True
        '
        'chkCity19
        '
        Me.chkCity19.Location = New System.Drawing.Point(320, 202)
        Me.chkCity19.Name = "chkCity19"
        Me.chkCity19.Size = New System.Drawing.Size(130, 18)
        Me.chkCity19.TabIndex = 28
        Me.chkCity19.Text = "Waypoint 6"
        Me.chkCity19.UseVisualStyleBackColor = True
        '
        'chkCity20
        '
        Me.chkCity20.Location = New System.Drawing.Point(320, 224)
        Me.chkCity20.Name = "chkCity20"
        Me.chkCity20.Size = New System.Drawing.Size(130, 18)
        Me.chkCity20.TabIndex = 29
        Me.chkCity20.Text = "Waypoint 7"
        Me.chkCity20.UseVisualStyleBackColor = True
        '
        'chkCity21
        '
        Me.chkCity21.Location = New System.Drawing.Point(320, 246)
        Me.chkCity21.Name = "chkCity21"
        Me.chkCity21.Size = New System.Drawing.Size(130, 18)
        Me.chkCity21.TabIndex = 30
        Me.chkCity21.Text = "Waypoint 8"
        Me.chkCity21.UseVisualStyleBackColor = True
        '
        'lblHades
        '
        Me.lblHades.AutoSize = True
        Me.lblHades.Location = New System.Drawing.Point(460, 50)
        Me.lblHades.Name = "lblHades"
        Me.lblHades.TabIndex = 31
        Me.lblHades.Text = "Hades"
        Me.lblHades.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'chkCheckAllHades
        '
        Me.chkCheckAllHades.Location = New System.Drawing.Point(460, 70)
        Me.chkCheckAllHades.Name = "chkCheckAllHades"
        Me.chkCheckAllHades.Size = New System.Drawing.Size(140, 18)
        Me.chkCheckAllHades.TabIndex = 32
        Me.chkCheckAllHades.Text = "Check All"
        Me.chkCheckAllHades.UseVisualStyleBackColor = True
        '
        'chkCity22
        '
        Me.chkCity22.Location = New System.Drawing.Point(470, 92)
        Me.chkCity22.Name = "chkCity22"
        Me.chkCity22.Size = New System.Drawing.Size(130, 18)
        Me.chkCity22.TabIndex = 33
        Me.chkCity22.Text = "Waypoint 1"
        Me.chkCity22.UseVisualStyleBackColor = True
        '
        'chkCity23
        '
        Me.chkCity23.Location = New System.Drawing.Point(470, 114)
        Me.chkCity23.Name = "chkCity23"
        Me.chkCity23.Size = New System.Drawing.Size(130, 18)
        Me.chkCity23.TabIndex = 34
        Me.chkCity23.Text = "Waypoint 2"
        Me.chkCity23.UseVisualStyleBackColor = True
        '
        'chkCity24
        '
        Me.chkCity24.Location = New System.Drawing.Point(470, 136)
        Me.chkCity24.Name = "chkCity24"
        Me.chkCity24.Size = New System.Drawing.Size(130, 18)
        Me.chkCity24.TabIndex = 35
        Me.chkCity24.Text = "Waypoint 3"
        Me.chkCity24.UseVisualStyleBackColor = True
        '
        'chkCity25
        '
        Me.chkCity25.Location = New System.Drawing.Point(470, 158)
        Me.chkCity25.Name = "chkCity25"
        Me.chkCity25.Size = New System.Drawing.Size(130, 18)
        Me.chkCity25.TabIndex = 36
        Me.chkCity25.Text = "Waypoint 4"
        Me.chkCity25.UseVisualStyleBackColor = True
        '
        'chkCity26
        '
        Me.chkCity26.Location = New System.Drawing.Point(470, 180)
        Me.chkCity26.Name = "chkCity26"
        Me.chkCity26.Size = New System.Drawing.Size(130, 18)
        Me.chkCity26.TabIndex = 37
        Me.chkCity26.Text = "Waypoint 5"
        Me.chkCity26.UseVisualStyleBackColor = True
        '
        'chkCity27
        '
        Me.chkCity27.Location = New System.Drawing.Point(470, 202)
        Me.chkCity27.Name = "chkCity27"
        Me.chkCity27.Size = New System.Drawing.Size(130, 18)
        Me.chkCity27.TabIndex = 38
        Me.chkCity27.Text = "Waypoint 6"
        Me.chkCity27.UseVisualStyleBackColor = True
        '
        'chkCity28
        '
        Me.chkCity28.Location = New System.Drawing.Point(470, 224)
        Me.chkCity28.Name = "chkCity28"
        Me.chkCity28.Size = New System.Drawing.Size(130, 18)
        Me.chkCity28.TabIndex = 39
        Me.chkCity28.Text = "Waypoint 7"
        Me.chkCity28.UseVisualStyleBackColor = True
        '
        'chkCity29
        '
        Me.chkCity29.Location = New System.Drawing.Point(470, 246)
        Me.chkCity29.Name = "chkCity29"
        Me.chkCity29.Size = New System.Drawing.Size(130, 18)
        Me.chkCity29.TabIndex = 40
        Me.chkCity29.Text = "Waypoint 8"
        Me.chkCity29.UseVisualStyleBackColor = True
        '
        'cmdSaveWPData
        '
        Me.cmdSaveWPData.Location = New System.Drawing.Point(10, 276)
        Me.cmdSaveWPData.Name = "cmdSaveWPData"
        Me.cmdSaveWPData.Size = New System.Drawing.Size(130, 24)
        Me.cmdSaveWPData.TabIndex = 41
        Me.cmdSaveWPData.Text = "Save Waypoints"
        Me.cmdSaveWPData.UseVisualStyleBackColor = True
        '
        'fraRebirths
        '
        Me.fraRebirths.Controls.Add(Me.lblSLDifficulty)
        Me.fraRebirths.Controls.Add(Me.optRFNormal)
        Me.fraRebirths.Controls.Add(Me.lblRFNormal)
        Me.fraRebirths.Controls.Add(Me.optRFEpic)
        Me.fraRebirths.Controls.Add(Me.lblRFEpic)
        Me.fraRebirths.Controls.Add(Me.optRFLegendary)
        Me.fraRebirths.Controls.Add(Me.lblRFLegendary)
        Me.fraRebirths.Controls.Add(Me.lblStartingLocation)
        Me.fraRebirths.Controls.Add(Me.cboStartingLocation)
        Me.fraRebirths.Controls.Add(Me.cmdSetRF)
        Me.fraRebirths.Controls.Add(Me.lblRFShorcuts)
        Me.fraRebirths.Controls.Add(Me.cboRFShortcuts)
        Me.fraRebirths.Location = New System.Drawing.Point(8, 6)
        Me.fraRebirths.Name = "fraRebirths"
        Me.fraRebirths.Size = New System.Drawing.Size(600, 110)
        Me.fraRebirths.TabIndex = 0
        Me.fraRebirths.TabStop = False
        Me.fraRebirths.Text = "Rebirth Fountains"
        '
        'lblSLDifficulty
        '
        Me.lblSLDifficulty.AutoSize = True
        Me.lblSLDifficulty.Location = New System.Drawing.Point(10, 20)
        Me.lblSLDifficulty.Name = "lblSLDifficulty"
        Me.lblSLDifficulty.TabIndex = 0
        Me.lblSLDifficulty.Text = "Difficulty (rebirths):"
        '
        'optRFNormal
        '
        Me.optRFNormal.Location = New System.Drawing.Point(10, 40)
        Me.optRFNormal.Name = "optRFNormal"
        Me.optRFNormal.Size = New System.Drawing.Size(90, 20)
        Me.optRFNormal.TabIndex = 1
        Me.optRFNormal.Text = "Normal"
        Me.optRFNormal.Tag = "0"
        Me.optRFNormal.UseVisualStyleBackColor = True
        '
        'lblRFNormal
        '
        Me.lblRFNormal.Location = New System.Drawing.Point(110, 43)
        Me.lblRFNormal.Name = "lblRFNormal"
        Me.lblRFNormal.Size = New System.Drawing.Size(60, 16)
        Me.lblRFNormal.TabIndex = 2
        Me.lblRFNormal.Text = "0"
        '
        'optRFEpic
        '
        Me.optRFEpic.Location = New System.Drawing.Point(10, 62)
        Me.optRFEpic.Name = "optRFEpic"
        Me.optRFEpic.Size = New System.Drawing.Size(90, 20)
        Me.optRFEpic.TabIndex = 3
        Me.optRFEpic.Text = "Epic"
        Me.optRFEpic.Tag = "1"
        Me.optRFEpic.UseVisualStyleBackColor = True
        '
        'lblRFEpic
        '
        Me.lblRFEpic.Location = New System.Drawing.Point(110, 65)
        Me.lblRFEpic.Name = "lblRFEpic"
        Me.lblRFEpic.Size = New System.Drawing.Size(60, 16)
        Me.lblRFEpic.TabIndex = 4
        Me.lblRFEpic.Text = "0"
        '
        'optRFLegendary
        '
        Me.optRFLegendary.Location = New System.Drawing.Point(10, 84)
        Me.optRFLegendary.Name = "optRFLegendary"
        Me.optRFLegendary.Size = New System.Drawing.Size(90, 20)
        Me.optRFLegendary.TabIndex = 5
        Me.optRFLegendary.Text = "Legendary"
        Me.optRFLegendary.Tag = "2"
        Me.optRFLegendary.UseVisualStyleBackColor = True
        '
        'lblRFLegendary
        '
        Me.lblRFLegendary.Location = New System.Drawing.Point(110, 87)
        Me.lblRFLegendary.Name = "lblRFLegendary"
        Me.lblRFLegendary.Size = New System.Drawing.Size(60, 16)
        Me.lblRFLegendary.TabIndex = 6
        Me.lblRFLegendary.Text = "0"
        '
        'lblStartingLocation
        '
        Me.lblStartingLocation.AutoSize = True
        Me.lblStartingLocation.Location = New System.Drawing.Point(190, 20)
        Me.lblStartingLocation.Name = "lblStartingLocation"
        Me.lblStartingLocation.TabIndex = 7
        Me.lblStartingLocation.Text = "Starting Location:"
        '
        'cboStartingLocation
        '
        Me.cboStartingLocation.Location = New System.Drawing.Point(190, 40)
        Me.cboStartingLocation.Name = "cboStartingLocation"
        Me.cboStartingLocation.Size = New System.Drawing.Size(250, 21)
        Me.cboStartingLocation.TabIndex = 8
        Me.cboStartingLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'cmdSetRF
        '
        Me.cmdSetRF.Location = New System.Drawing.Point(450, 38)
        Me.cmdSetRF.Name = "cmdSetRF"
        Me.cmdSetRF.Size = New System.Drawing.Size(80, 24)
        Me.cmdSetRF.TabIndex = 9
        Me.cmdSetRF.Text = "Set"
        Me.cmdSetRF.UseVisualStyleBackColor = True
        '
        'lblRFShorcuts
        '
        Me.lblRFShorcuts.AutoSize = True
        Me.lblRFShorcuts.Location = New System.Drawing.Point(190, 70)
        Me.lblRFShorcuts.Name = "lblRFShorcuts"
        Me.lblRFShorcuts.TabIndex = 10
        Me.lblRFShorcuts.Text = "Shortcuts:"
        '
        'cboRFShortcuts
        '
        Me.cboRFShortcuts.Location = New System.Drawing.Point(260, 66)
        Me.cboRFShortcuts.Name = "cboRFShortcuts"
        Me.cboRFShortcuts.Size = New System.Drawing.Size(180, 21)
        Me.cboRFShortcuts.TabIndex = 11
        Me.cboRFShortcuts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRFShortcuts.Items.AddRange(New Object() {"City of Megara", "City of Delphi", "City of Athens", "City of Rhakotis", "City of Memphis", "City of Chang'an", "City of Rhodes", "City of Paseron", "City of Lost Souls"})
        '
        'lblRebirthNote
        '
        Me.lblRebirthNote.Location = New System.Drawing.Point(10, 124)
        Me.lblRebirthNote.Name = "lblRebirthNote"
        Me.lblRebirthNote.Size = New System.Drawing.Size(590, 30)
        Me.lblRebirthNote.TabIndex = 1
        Me.lblRebirthNote.Text = "The starting location is where the character appears when it enters the game in that difficulty."
        '
        'lblDisplayNumberOfDeaths
        '
        Me.lblDisplayNumberOfDeaths.AutoSize = True
        Me.lblDisplayNumberOfDeaths.Location = New System.Drawing.Point(10, 13)
        Me.lblDisplayNumberOfDeaths.Name = "lblDisplayNumberOfDeaths"
        Me.lblDisplayNumberOfDeaths.TabIndex = 0
        Me.lblDisplayNumberOfDeaths.Text = "Number Of Deaths:"
        '
        'txtNumberOfDeaths
        '
        Me.txtNumberOfDeaths.Location = New System.Drawing.Point(200, 10)
        Me.txtNumberOfDeaths.Name = "txtNumberOfDeaths"
        Me.txtNumberOfDeaths.ReadOnly = True
        Me.txtNumberOfDeaths.Size = New System.Drawing.Size(200, 20)
        Me.txtNumberOfDeaths.TabIndex = 1
        '
        'btnResetDeaths
        '
        Me.btnResetDeaths.Location = New System.Drawing.Point(408, 9)
        Me.btnResetDeaths.Name = "btnResetDeaths"
        Me.btnResetDeaths.Size = New System.Drawing.Size(80, 22)
        Me.btnResetDeaths.TabIndex = 2
        Me.btnResetDeaths.Text = "Reset"
        Me.btnResetDeaths.UseVisualStyleBackColor = True
        '
        'lblDisplayNumberOfKills
        '
        Me.lblDisplayNumberOfKills.AutoSize = True
        Me.lblDisplayNumberOfKills.Location = New System.Drawing.Point(10, 39)
        Me.lblDisplayNumberOfKills.Name = "lblDisplayNumberOfKills"
        Me.lblDisplayNumberOfKills.TabIndex = 3
        Me.lblDisplayNumberOfKills.Text = "Number Of Kills:"
        '
        'txtNumberOfKills
        '
        Me.txtNumberOfKills.Location = New System.Drawing.Point(200, 36)
        Me.txtNumberOfKills.Name = "txtNumberOfKills"
        Me.txtNumberOfKills.ReadOnly = True
        Me.txtNumberOfKills.Size = New System.Drawing.Size(200, 20)
        Me.txtNumberOfKills.TabIndex = 4
        '
        'lblDisplayKillToDeathRatio
        '
        Me.lblDisplayKillToDeathRatio.AutoSize = True
        Me.lblDisplayKillToDeathRatio.Location = New System.Drawing.Point(10, 65)
        Me.lblDisplayKillToDeathRatio.Name = "lblDisplayKillToDeathRatio"
        Me.lblDisplayKillToDeathRatio.TabIndex = 5
        Me.lblDisplayKillToDeathRatio.Text = "Kill To Death Ratio:"
        '
        'txtKillToDeathRatio
        '
        Me.txtKillToDeathRatio.Location = New System.Drawing.Point(200, 62)
        Me.txtKillToDeathRatio.Name = "txtKillToDeathRatio"
        Me.txtKillToDeathRatio.ReadOnly = True
        Me.txtKillToDeathRatio.Size = New System.Drawing.Size(200, 20)
        Me.txtKillToDeathRatio.TabIndex = 6
        '
        'lblDisplayKillToLevelRatio
        '
        Me.lblDisplayKillToLevelRatio.AutoSize = True
        Me.lblDisplayKillToLevelRatio.Location = New System.Drawing.Point(10, 91)
        Me.lblDisplayKillToLevelRatio.Name = "lblDisplayKillToLevelRatio"
        Me.lblDisplayKillToLevelRatio.TabIndex = 7
        Me.lblDisplayKillToLevelRatio.Text = "Kill To Level Ratio:"
        '
        'txtKillToLevelRatio
        '
        Me.txtKillToLevelRatio.Location = New System.Drawing.Point(200, 88)
        Me.txtKillToLevelRatio.Name = "txtKillToLevelRatio"
        Me.txtKillToLevelRatio.ReadOnly = True
        Me.txtKillToLevelRatio.Size = New System.Drawing.Size(200, 20)
        Me.txtKillToLevelRatio.TabIndex = 8
        '
        'lblDisplayExperienceFromKills
        '
        Me.lblDisplayExperienceFromKills.AutoSize = True
        Me.lblDisplayExperienceFromKills.Location = New System.Drawing.Point(10, 117)
        Me.lblDisplayExperienceFromKills.Name = "lblDisplayExperienceFromKills"
        Me.lblDisplayExperienceFromKills.TabIndex = 9
        Me.lblDisplayExperienceFromKills.Text = "Experience From Kills:"
        '
        'txtExperienceFromKills
        '
        Me.txtExperienceFromKills.Location = New System.Drawing.Point(200, 114)
        Me.txtExperienceFromKills.Name = "txtExperienceFromKills"
        Me.txtExperienceFromKills.ReadOnly = True
        Me.txtExperienceFromKills.Size = New System.Drawing.Size(200, 20)
        Me.txtExperienceFromKills.TabIndex = 10
        '
        'lblDisplayXPToLevelRatio
        '
        Me.lblDisplayXPToLevelRatio.AutoSize = True
        Me.lblDisplayXPToLevelRatio.Location = New System.Drawing.Point(10, 143)
        Me.lblDisplayXPToLevelRatio.Name = "lblDisplayXPToLevelRatio"
        Me.lblDisplayXPToLevelRatio.TabIndex = 11
        Me.lblDisplayXPToLevelRatio.Text = "Experience To Level Ratio:"
        '
        'txtXPToLevelRatio
        '
        Me.txtXPToLevelRatio.Location = New System.Drawing.Point(200, 140)
        Me.txtXPToLevelRatio.Name = "txtXPToLevelRatio"
        Me.txtXPToLevelRatio.ReadOnly = True
        Me.txtXPToLevelRatio.Size = New System.Drawing.Size(200, 20)
        Me.txtXPToLevelRatio.TabIndex = 12
        '
        'lblDisplayPlayerScore
        '
        Me.lblDisplayPlayerScore.AutoSize = True
        Me.lblDisplayPlayerScore.Location = New System.Drawing.Point(10, 169)
        Me.lblDisplayPlayerScore.Name = "lblDisplayPlayerScore"
        Me.lblDisplayPlayerScore.TabIndex = 13
        Me.lblDisplayPlayerScore.Text = "Player Score:"
        '
        'txtPlayerScore
        '
        Me.txtPlayerScore.Location = New System.Drawing.Point(200, 166)
        Me.txtPlayerScore.Name = "txtPlayerScore"
        Me.txtPlayerScore.ReadOnly = True
        Me.txtPlayerScore.Size = New System.Drawing.Size(200, 20)
        Me.txtPlayerScore.TabIndex = 14
        '
        'lblDisplayHitsReceived
        '
        Me.lblDisplayHitsReceived.AutoSize = True
        Me.lblDisplayHitsReceived.Location = New System.Drawing.Point(10, 195)
        Me.lblDisplayHitsReceived.Name = "lblDisplayHitsReceived"
        Me.lblDisplayHitsReceived.TabIndex = 15
        Me.lblDisplayHitsReceived.Text = "Hits Received:"
        '
        'txtHitsReceived
        '
        Me.txtHitsReceived.Location = New System.Drawing.Point(200, 192)
        Me.txtHitsReceived.Name = "txtHitsReceived"
        Me.txtHitsReceived.ReadOnly = True
        Me.txtHitsReceived.Size = New System.Drawing.Size(200, 20)
        Me.txtHitsReceived.TabIndex = 16
        '
        'lblDisplayHitsInflicted
        '
        Me.lblDisplayHitsInflicted.AutoSize = True
        Me.lblDisplayHitsInflicted.Location = New System.Drawing.Point(10, 221)
        Me.lblDisplayHitsInflicted.Name = "lblDisplayHitsInflicted"
        Me.lblDisplayHitsInflicted.TabIndex = 17
        Me.lblDisplayHitsInflicted.Text = "Hits Inflicted:"
        '
        'txtHitsInflicted
        '
        Me.txtHitsInflicted.Location = New System.Drawing.Point(200, 218)
        Me.txtHitsInflicted.Name = "txtHitsInflicted"
        Me.txtHitsInflicted.ReadOnly = True
        Me.txtHitsInflicted.Size = New System.Drawing.Size(200, 20)
        Me.txtHitsInflicted.TabIndex = 18
        '
        'lblDisplayCriticalHitsInflicted
        '
        Me.lblDisplayCriticalHitsInflicted.AutoSize = True
        Me.lblDisplayCriticalHitsInflicted.Location = New System.Drawing.Point(10, 247)
        Me.lblDisplayCriticalHitsInflicted.Name = "lblDisplayCriticalHitsInflicted"
        Me.lblDisplayCriticalHitsInflicted.TabIndex = 19
        Me.lblDisplayCriticalHitsInflicted.Text = "Critical Hits Inflicted:"
        '
        'txtCriticalHitsInflicted
        '
        Me.txtCriticalHitsInflicted.Location = New System.Drawing.Point(200, 244)
        Me.txtCriticalHitsInflicted.Name = "txtCriticalHitsInflicted"
        Me.txtCriticalHitsInflicted.ReadOnly = True
        Me.txtCriticalHitsInflicted.Size = New System.Drawing.Size(200, 20)
        Me.txtCriticalHitsInflicted.TabIndex = 20
        '
        'lblGreatestDamageDealt
        '
        Me.lblGreatestDamageDealt.AutoSize = True
        Me.lblGreatestDamageDealt.Location = New System.Drawing.Point(10, 273)
        Me.lblGreatestDamageDealt.Name = "lblGreatestDamageDealt"
        Me.lblGreatestDamageDealt.TabIndex = 21
        Me.lblGreatestDamageDealt.Text = "Greatest Damage Dealt:"
        '
        'txtGreatestDamage
        '
        Me.txtGreatestDamage.Location = New System.Drawing.Point(200, 270)
        Me.txtGreatestDamage.Name = "txtGreatestDamage"
        Me.txtGreatestDamage.ReadOnly = True
        Me.txtGreatestDamage.Size = New System.Drawing.Size(200, 20)
        Me.txtGreatestDamage.TabIndex = 22
        '
        'cmdResetDamageDealt
        '
        Me.cmdResetDamageDealt.Location = New System.Drawing.Point(408, 269)
        Me.cmdResetDamageDealt.Name = "cmdResetDamageDealt"
        Me.cmdResetDamageDealt.Size = New System.Drawing.Size(80, 22)
        Me.cmdResetDamageDealt.TabIndex = 23
        Me.cmdResetDamageDealt.Text = "Reset"
        Me.cmdResetDamageDealt.UseVisualStyleBackColor = True
        '
        'lblMonsterKilledNormal
        '
        Me.lblMonsterKilledNormal.AutoSize = True
        Me.lblMonsterKilledNormal.Location = New System.Drawing.Point(10, 299)
        Me.lblMonsterKilledNormal.Name = "lblMonsterKilledNormal"
        Me.lblMonsterKilledNormal.TabIndex = 24
        Me.lblMonsterKilledNormal.Text = "Greatest Monster (Normal):"
        '
        'txtMonsterNormal
        '
        Me.txtMonsterNormal.Location = New System.Drawing.Point(200, 296)
        Me.txtMonsterNormal.Name = "txtMonsterNormal"
        Me.txtMonsterNormal.ReadOnly = True
        Me.txtMonsterNormal.Size = New System.Drawing.Size(200, 20)
        Me.txtMonsterNormal.TabIndex = 25
        '
        'lblMonsterKilledEpic
        '
        Me.lblMonsterKilledEpic.AutoSize = True
        Me.lblMonsterKilledEpic.Location = New System.Drawing.Point(10, 325)
        Me.lblMonsterKilledEpic.Name = "lblMonsterKilledEpic"
        Me.lblMonsterKilledEpic.TabIndex = 26
        Me.lblMonsterKilledEpic.Text = "Greatest Monster (Epic):"
        '
        'txtMonsterEpic
        '
        Me.txtMonsterEpic.Location = New System.Drawing.Point(200, 322)
        Me.txtMonsterEpic.Name = "txtMonsterEpic"
        Me.txtMonsterEpic.ReadOnly = True
        Me.txtMonsterEpic.Size = New System.Drawing.Size(200, 20)
        Me.txtMonsterEpic.TabIndex = 27
        '
        'lblMonsterKilledLegendary
        '
        Me.lblMonsterKilledLegendary.AutoSize = True
        Me.lblMonsterKilledLegendary.Location = New System.Drawing.Point(10, 351)
        Me.lblMonsterKilledLegendary.Name = "lblMonsterKilledLegendary"
        Me.lblMonsterKilledLegendary.TabIndex = 28
        Me.lblMonsterKilledLegendary.Text = "Greatest Monster (Legendary):"
        '
        'txtMonsterLegendary
        '
        Me.txtMonsterLegendary.Location = New System.Drawing.Point(200, 348)
        Me.txtMonsterLegendary.Name = "txtMonsterLegendary"
        Me.txtMonsterLegendary.ReadOnly = True
        Me.txtMonsterLegendary.Size = New System.Drawing.Size(200, 20)
        Me.txtMonsterLegendary.TabIndex = 29
        '
        'lblDisplayPlayTimeInSeconds
        '
        Me.lblDisplayPlayTimeInSeconds.AutoSize = True
        Me.lblDisplayPlayTimeInSeconds.Location = New System.Drawing.Point(10, 13)
        Me.lblDisplayPlayTimeInSeconds.Name = "lblDisplayPlayTimeInSeconds"
        Me.lblDisplayPlayTimeInSeconds.TabIndex = 0
        Me.lblDisplayPlayTimeInSeconds.Text = "Play Time (Seconds):"
        '
        'txtPlayTimeInSeconds
        '
        Me.txtPlayTimeInSeconds.Location = New System.Drawing.Point(200, 10)
        Me.txtPlayTimeInSeconds.Name = "txtPlayTimeInSeconds"
        Me.txtPlayTimeInSeconds.ReadOnly = True
        Me.txtPlayTimeInSeconds.Size = New System.Drawing.Size(200, 20)
        Me.txtPlayTimeInSeconds.TabIndex = 1
        '
        'lblPotionsUsed
        '
        Me.lblPotionsUsed.AutoSize = True
        Me.lblPotionsUsed.Location = New System.Drawing.Point(10, 40)
        Me.lblPotionsUsed.Name = "lblPotionsUsed"
        Me.lblPotionsUsed.TabIndex = 2
        Me.lblPotionsUsed.Text = "Potions Used"
        Me.lblPotionsUsed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'lblDisplayHealthPotions
        '
        Me.lblDisplayHealthPotions.AutoSize = True
        Me.lblDisplayHealthPotions.Location = New System.Drawing.Point(10, 65)
        Me.lblDisplayHealthPotions.Name = "lblDisplayHealthPotions"
        Me.lblDisplayHealthPotions.TabIndex = 3
        Me.lblDisplayHealthPotions.Text = "Health Potions:"
        '
        'lblHealthPotions
        '
        Me.lblHealthPotions.Location = New System.Drawing.Point(200, 65)
        Me.lblHealthPotions.Name = "lblHealthPotions"
        Me.lblHealthPotions.Size = New System.Drawing.Size(150, 16)
        Me.lblHealthPotions.TabIndex = 4
        Me.lblHealthPotions.Text = "0"
        '
        'lblDisplayManaPotions
        '
        Me.lblDisplayManaPotions.AutoSize = True
        Me.lblDisplayManaPotions.Location = New System.Drawing.Point(10, 89)
        Me.lblDisplayManaPotions.Name = "lblDisplayManaPotions"
        Me.lblDisplayManaPotions.TabIndex = 5
        Me.lblDisplayManaPotions.Text = "Mana Potions:"
        '
        'lblManaPotions
        '
        Me.lblManaPotions.Location = New System.Drawing.Point(200, 89)
        Me.lblManaPotions.Name = "lblManaPotions"
        Me.lblManaPotions.Size = New System.Drawing.Size(150, 16)
        Me.lblManaPotions.TabIndex = 6
        Me.lblManaPotions.Text = "0"
        '
        'lblDisplayHeaderVersion
        '
        Me.lblDisplayHeaderVersion.AutoSize = True
        Me.lblDisplayHeaderVersion.Location = New System.Drawing.Point(10, 121)
        Me.lblDisplayHeaderVersion.Name = "lblDisplayHeaderVersion"
        Me.lblDisplayHeaderVersion.TabIndex = 7
        Me.lblDisplayHeaderVersion.Text = "Header Version:"
        '
        'lblHeaderVersion
        '
        Me.lblHeaderVersion.Location = New System.Drawing.Point(200, 121)
        Me.lblHeaderVersion.Name = "lblHeaderVersion"
        Me.lblHeaderVersion.Size = New System.Drawing.Size(150, 16)
        Me.lblHeaderVersion.TabIndex = 8
        Me.lblHeaderVersion.Text = "0"
        '
        'lblDisplayPlayerVersion
        '
        Me.lblDisplayPlayerVersion.AutoSize = True
        Me.lblDisplayPlayerVersion.Location = New System.Drawing.Point(10, 145)
        Me.lblDisplayPlayerVersion.Name = "lblDisplayPlayerVersion"
        Me.lblDisplayPlayerVersion.TabIndex = 9
        Me.lblDisplayPlayerVersion.Text = "Player Version:"
        '
        'lblPlayerVersion
        '
        Me.lblPlayerVersion.Location = New System.Drawing.Point(200, 145)
        Me.lblPlayerVersion.Name = "lblPlayerVersion"
        Me.lblPlayerVersion.Size = New System.Drawing.Size(150, 16)
        Me.lblPlayerVersion.TabIndex = 10
        Me.lblPlayerVersion.Text = "0"
        '
        'lblDisplayTeleportDataVersion
        '
        Me.lblDisplayTeleportDataVersion.AutoSize = True
        Me.lblDisplayTeleportDataVersion.Location = New System.Drawing.Point(10, 169)
        Me.lblDisplayTeleportDataVersion.Name = "lblDisplayTeleportDataVersion"
        Me.lblDisplayTeleportDataVersion.TabIndex = 11
        Me.lblDisplayTeleportDataVersion.Text = "Teleport Data Version:"
        '
        'lblTeleportDataVersion
        '
        Me.lblTeleportDataVersion.Location = New System.Drawing.Point(200, 169)
        Me.lblTeleportDataVersion.Name = "lblTeleportDataVersion"
        Me.lblTeleportDataVersion.Size = New System.Drawing.Size(150, 16)
        Me.lblTeleportDataVersion.TabIndex = 12
        Me.lblTeleportDataVersion.Text = "0"
        '
        'lblDisplayRespawnDataVersion
        '
        Me.lblDisplayRespawnDataVersion.AutoSize = True
        Me.lblDisplayRespawnDataVersion.Location = New System.Drawing.Point(10, 193)
        Me.lblDisplayRespawnDataVersion.Name = "lblDisplayRespawnDataVersion"
        Me.lblDisplayRespawnDataVersion.TabIndex = 13
        Me.lblDisplayRespawnDataVersion.Text = "Respawn Data Version:"
        '
        'lblRespawnDataVersion
        '
        Me.lblRespawnDataVersion.Location = New System.Drawing.Point(200, 193)
        Me.lblRespawnDataVersion.Name = "lblRespawnDataVersion"
        Me.lblRespawnDataVersion.Size = New System.Drawing.Size(150, 16)
        Me.lblRespawnDataVersion.TabIndex = 14
        Me.lblRespawnDataVersion.Text = "0"
        '
        'lblDisplayRebirthDataVersion
        '
        Me.lblDisplayRebirthDataVersion.AutoSize = True
        Me.lblDisplayRebirthDataVersion.Location = New System.Drawing.Point(10, 217)
        Me.lblDisplayRebirthDataVersion.Name = "lblDisplayRebirthDataVersion"
        Me.lblDisplayRebirthDataVersion.TabIndex = 15
        Me.lblDisplayRebirthDataVersion.Text = "Rebirth Data Version:"
        '
        'lblRebirthDataVersion
        '
        Me.lblRebirthDataVersion.Location = New System.Drawing.Point(200, 217)
        Me.lblRebirthDataVersion.Name = "lblRebirthDataVersion"
        Me.lblRebirthDataVersion.Size = New System.Drawing.Size(150, 16)
        Me.lblRebirthDataVersion.TabIndex = 16
        Me.lblRebirthDataVersion.Text = "0"
        '
        'lblDisplayDeathPenalty
        '
        Me.lblDisplayDeathPenalty.AutoSize = True
        Me.lblDisplayDeathPenalty.Location = New System.Drawing.Point(420, 10)
        Me.lblDisplayDeathPenalty.Name = "lblDisplayDeathPenalty"
        Me.lblDisplayDeathPenalty.TabIndex = 17
        Me.lblDisplayDeathPenalty.Text = "Death Penalty (Experience Lost):"
        '
        'lblDeathPenalty
        '
        Me.lblDeathPenalty.Location = New System.Drawing.Point(420, 30)
        Me.lblDeathPenalty.Name = "lblDeathPenalty"
        Me.lblDeathPenalty.Size = New System.Drawing.Size(190, 100)
        Me.lblDeathPenalty.TabIndex = 18
        Me.lblDeathPenalty.Text = ""
        '
        'picLogo
        '
        Me.picLogo.Location = New System.Drawing.Point(10, 10)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(100, 100)
        Me.picLogo.TabIndex = 0
        '
        'lblProgram
        '
        Me.lblProgram.Location = New System.Drawing.Point(120, 10)
        Me.lblProgram.Name = "lblProgram"
        Me.lblProgram.Size = New System.Drawing.Size(480, 20)
        Me.lblProgram.TabIndex = 1
        Me.lblProgram.Text = "BelsaRia's TQ Defiler.NET"
        Me.lblProgram.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(120, 34)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.TabIndex = 2
        Me.lblVersion.Text = "Release]"
        '
        'lblRevision
        '
        Me.lblRevision.AutoSize = True
        Me.lblRevision.Location = New System.Drawing.Point(120, 52)
        Me.lblRevision.Name = "lblRevision"
        Me.lblRevision.TabIndex = 3
        Me.lblRevision.Text = ""
        '
        'lblBETA
        '
        Me.lblBETA.AutoSize = True
        Me.lblBETA.Location = New System.Drawing.Point(120, 70)
        Me.lblBETA.Name = "lblBETA"
        Me.lblBETA.TabIndex = 4
        Me.lblBETA.Text = "BETA"
        Me.lblBETA.ForeColor = System.Drawing.Color.IndianRed
        '
        'lblDesc
        '
        Me.lblDesc.Location = New System.Drawing.Point(10, 120)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(600, 60)
        Me.lblDesc.TabIndex = 5
        Me.lblDesc.Text = "A character editor and mod manager for Titan Quest and Titan Quest: Immortal Throne: it edits player.chr saves, keeps their backups and patches the game files with the mods of the community."
        '
        'lblVersionUpload
        '
        Me.lblVersionUpload.Location = New System.Drawing.Point(10, 186)
        Me.lblVersionUpload.Name = "lblVersionUpload"
        Me.lblVersionUpload.Size = New System.Drawing.Size(600, 30)
        Me.lblVersionUpload.TabIndex = 6
        Me.lblVersionUpload.Text = "The Main page shows the latest version, its upload date and the news."
        '
        'lblMyWebsite
        '
        Me.lblMyWebsite.AutoSize = True
        Me.lblMyWebsite.Location = New System.Drawing.Point(10, 226)
        Me.lblMyWebsite.Name = "lblMyWebsite"
        Me.lblMyWebsite.TabIndex = 7
        Me.lblMyWebsite.Text = "My Website"
        '
        'lblMyForums
        '
        Me.lblMyForums.AutoSize = True
        Me.lblMyForums.Location = New System.Drawing.Point(110, 226)
        Me.lblMyForums.Name = "lblMyForums"
        Me.lblMyForums.TabIndex = 8
        Me.lblMyForums.Text = "My Forums"
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Location = New System.Drawing.Point(210, 226)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.TabIndex = 9
        Me.lblEmail.Text = "E-mail Me"
        '
        'picDonate
        '
        Me.picDonate.Location = New System.Drawing.Point(10, 252)
        Me.picDonate.Name = "picDonate"
        Me.picDonate.Size = New System.Drawing.Size(92, 26)
        Me.picDonate.TabIndex = 10
        Me.picDonate.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'picTwitter
        '
        Me.picTwitter.Location = New System.Drawing.Point(110, 252)
        Me.picTwitter.Name = "picTwitter"
        Me.picTwitter.Size = New System.Drawing.Size(26, 26)
        Me.picTwitter.TabIndex = 11
        Me.picTwitter.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'cmdMailerTool
        '
        Me.cmdMailerTool.Location = New System.Drawing.Point(10, 290)
        Me.cmdMailerTool.Name = "cmdMailerTool"
        Me.cmdMailerTool.Size = New System.Drawing.Size(120, 24)
        Me.cmdMailerTool.TabIndex = 12
        Me.cmdMailerTool.Text = "Mailer Tool..."
        Me.cmdMailerTool.UseVisualStyleBackColor = True
        '
        'cmdEncryptTest
        '
        Me.cmdEncryptTest.Location = New System.Drawing.Point(140, 290)
        Me.cmdEncryptTest.Name = "cmdEncryptTest"
        Me.cmdEncryptTest.Size = New System.Drawing.Size(56, 24)
        Me.cmdEncryptTest.TabIndex = 13
        Me.cmdEncryptTest.Text = "Button1"
        Me.cmdEncryptTest.UseVisualStyleBackColor = True
        Me.cmdEncryptTest.Visible = False
        '
        'cmdEncodingTest
        '
        Me.cmdEncodingTest.Location = New System.Drawing.Point(200, 290)
        Me.cmdEncodingTest.Name = "cmdEncodingTest"
        Me.cmdEncodingTest.Size = New System.Drawing.Size(56, 24)
        Me.cmdEncodingTest.TabIndex = 14
        Me.cmdEncodingTest.Text = "Button2"
        Me.cmdEncodingTest.UseVisualStyleBackColor = True
        Me.cmdEncodingTest.Visible = False
        '
        'cmdErrorTest
        '
        Me.cmdErrorTest.Location = New System.Drawing.Point(260, 290)
        Me.cmdErrorTest.Name = "cmdErrorTest"
        Me.cmdErrorTest.Size = New System.Drawing.Size(56, 24)
        Me.cmdErrorTest.TabIndex = 15
        Me.cmdErrorTest.Text = "Button3"
        Me.cmdErrorTest.UseVisualStyleBackColor = True
        Me.cmdErrorTest.Visible = False
        '
        'cmdHexTest
        '
        Me.cmdHexTest.Location = New System.Drawing.Point(320, 290)
        Me.cmdHexTest.Name = "cmdHexTest"
        Me.cmdHexTest.Size = New System.Drawing.Size(56, 24)
        Me.cmdHexTest.TabIndex = 16
        Me.cmdHexTest.Text = "Button4"
        Me.cmdHexTest.UseVisualStyleBackColor = True
        Me.cmdHexTest.Visible = False
        '
        'cmdRunAsTest
        '
        Me.cmdRunAsTest.Location = New System.Drawing.Point(380, 290)
        Me.cmdRunAsTest.Name = "cmdRunAsTest"
        Me.cmdRunAsTest.Size = New System.Drawing.Size(56, 24)
        Me.cmdRunAsTest.TabIndex = 17
        Me.cmdRunAsTest.Text = "Button5"
        Me.cmdRunAsTest.UseVisualStyleBackColor = True
        Me.cmdRunAsTest.Visible = False
        '
        'cmdByteTest
        '
        Me.cmdByteTest.Location = New System.Drawing.Point(440, 290)
        Me.cmdByteTest.Name = "cmdByteTest"
        Me.cmdByteTest.Size = New System.Drawing.Size(56, 24)
        Me.cmdByteTest.TabIndex = 18
        Me.cmdByteTest.Text = "Byte Test"
        Me.cmdByteTest.UseVisualStyleBackColor = True
        Me.cmdByteTest.Visible = False
        '
        'cmdCRCTest
        '
        Me.cmdCRCTest.Location = New System.Drawing.Point(500, 290)
        Me.cmdCRCTest.Name = "cmdCRCTest"
        Me.cmdCRCTest.Size = New System.Drawing.Size(56, 24)
        Me.cmdCRCTest.TabIndex = 19
        Me.cmdCRCTest.Text = "CRC Test"
        Me.cmdCRCTest.UseVisualStyleBackColor = True
        Me.cmdCRCTest.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.MenuStripMain)
        Me.ClientSize = New System.Drawing.Size(640, 460)
        Me.MenuStripMain.ResumeLayout(False)
        Me.MenuStripMain.PerformLayout()
        Me.mnuSysIcon.ResumeLayout(False)
        Me.mnuSysIcon.PerformLayout()
        Me.tabMain.ResumeLayout(False)
        Me.Main.ResumeLayout(False)
        Me.Main.PerformLayout()
        Me.Character.ResumeLayout(False)
        Me.Character.PerformLayout()
        Me.About.ResumeLayout(False)
        Me.About.PerformLayout()
        Me.tabStats.ResumeLayout(False)
        Me.Basic.ResumeLayout(False)
        Me.Basic.PerformLayout()
        Me.Stats.ResumeLayout(False)
        Me.Stats.PerformLayout()
        Me.Masteries.ResumeLayout(False)
        Me.Masteries.PerformLayout()
        Me.SkillsList.ResumeLayout(False)
        Me.SkillsList.PerformLayout()
        Me.Inventory.ResumeLayout(False)
        Me.Inventory.PerformLayout()
        Me.DiffWPs.ResumeLayout(False)
        Me.DiffWPs.PerformLayout()
        Me.Rebirth.ResumeLayout(False)
        Me.Rebirth.PerformLayout()
        Me.DeathsKills.ResumeLayout(False)
        Me.DeathsKills.PerformLayout()
        Me.Misc.ResumeLayout(False)
        Me.Misc.PerformLayout()
        Me.fraSkillPoints.ResumeLayout(False)
        Me.fraSkillPoints.PerformLayout()
        Me.fraMasteries.ResumeLayout(False)
        Me.fraMasteries.PerformLayout()
        Me.tabInventory.ResumeLayout(False)
        Me.pagInventory.ResumeLayout(False)
        Me.pagInventory.PerformLayout()
        Me.pagBag1.ResumeLayout(False)
        Me.pagBag1.PerformLayout()
        Me.pagBag2.ResumeLayout(False)
        Me.pagBag2.PerformLayout()
        Me.pagBag3.ResumeLayout(False)
        Me.pagBag3.PerformLayout()
        Me.pagEquipped.ResumeLayout(False)
        Me.pagEquipped.PerformLayout()
        Me.fraSelectDifficulty.ResumeLayout(False)
        Me.fraSelectDifficulty.PerformLayout()
        Me.fraRebirths.ResumeLayout(False)
        Me.fraRebirths.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents mnuDownloadRavensTQMercury As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDownloadDeighvydsITCameraMod As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDownloadDeighvydsTQCameraMod As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDownloadMaxMcGuiresTextureViewer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDownloadBenjaminHaischArcExplorer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDownloadPreedsGetItAllModule As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDownloadItemusModule As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents lblCharacterName As System.Windows.Forms.Label
    Friend WithEvents tmrFixMe As System.Windows.Forms.Timer
    Friend WithEvents mnuIGNWebsite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sysIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents mnuSysIcon As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuSysIconQuit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rtfLatestNews As System.Windows.Forms.RichTextBox
    Friend WithEvents lstCharFiles As System.Windows.Forms.ListBox
    Friend WithEvents lblFixAllInformation As System.Windows.Forms.Label
    Friend WithEvents lblPatchGameInformation As System.Windows.Forms.Label
    Friend WithEvents cmdFixCaravanFiles As System.Windows.Forms.Button
    Friend WithEvents cmdPatchGame As System.Windows.Forms.Button
    Friend WithEvents picDefilerLogo As System.Windows.Forms.PictureBox
    Friend WithEvents cmdGetNews As System.Windows.Forms.Button
    Friend WithEvents lblLatestNews As System.Windows.Forms.Label
    Friend WithEvents lblCharTotal As System.Windows.Forms.Label
    Friend WithEvents lstCharList As System.Windows.Forms.ListBox
    Friend WithEvents lblCharacters As System.Windows.Forms.Label
    Friend WithEvents tabStats As System.Windows.Forms.TabControl
    Friend WithEvents Basic As System.Windows.Forms.TabPage
    Friend WithEvents cboTunicColor As System.Windows.Forms.ComboBox
    Friend WithEvents lblTunicColor As System.Windows.Forms.Label
    Friend WithEvents optMale As System.Windows.Forms.RadioButton
    Friend WithEvents optFemale As System.Windows.Forms.RadioButton
    Friend WithEvents lblGender As System.Windows.Forms.Label
    Friend WithEvents lblDisplayGold As System.Windows.Forms.Label
    Friend WithEvents lblDisplayExperience As System.Windows.Forms.Label
    Friend WithEvents lblLevel As System.Windows.Forms.Label
    Friend WithEvents lblDisplayLevel As System.Windows.Forms.Label
    Friend WithEvents lblDisplayName As System.Windows.Forms.Label
    Friend WithEvents Stats As System.Windows.Forms.TabPage
    Friend WithEvents lblStatPoints As System.Windows.Forms.Label
    Friend WithEvents lblDisplayStatPoints As System.Windows.Forms.Label
    Friend WithEvents lblDexterity As System.Windows.Forms.Label
    Friend WithEvents lblIntelligence As System.Windows.Forms.Label
    Friend WithEvents lblStrength As System.Windows.Forms.Label
    Friend WithEvents lblEnergy As System.Windows.Forms.Label
    Friend WithEvents lblHealth As System.Windows.Forms.Label
    Friend WithEvents lblBaseNote As System.Windows.Forms.Label
    Friend WithEvents lblDisplayDexterity As System.Windows.Forms.Label
    Friend WithEvents lblDisplayIntelligence As System.Windows.Forms.Label
    Friend WithEvents lblDisplayStrength As System.Windows.Forms.Label
    Friend WithEvents lblDisplayEnergy As System.Windows.Forms.Label
    Friend WithEvents lblDisplayHealth As System.Windows.Forms.Label
    Friend WithEvents lblCurrentStats As System.Windows.Forms.Label
    Friend WithEvents Masteries As System.Windows.Forms.TabPage
    Friend WithEvents fraSkillPoints As System.Windows.Forms.GroupBox
    Friend WithEvents lblReclamationNote As System.Windows.Forms.Label
    Friend WithEvents lblReclamationPoints As System.Windows.Forms.Label
    Friend WithEvents lblDisplayReclamationPoints As System.Windows.Forms.Label
    Friend WithEvents lblSkillPoints As System.Windows.Forms.Label
    Friend WithEvents lblDisplaySkillPoints As System.Windows.Forms.Label
End Class
