Partial Class frmMods
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Friend WithEvents chkITRavenStatsPerLevel As System.Windows.Forms.CheckBox
	Friend WithEvents lblITRavenExperienceMultiplier As System.Windows.Forms.Label
	Friend WithEvents chkITRavenExperienceMultiplier As System.Windows.Forms.CheckBox
	Friend WithEvents lblITRavenChanceMultiplier As System.Windows.Forms.Label
	Friend WithEvents fraTeamAGRU As System.Windows.Forms.GroupBox
	Friend WithEvents lblNoGoldDrops As System.Windows.Forms.Label
	Friend WithEvents chkNoGoldDrops As System.Windows.Forms.CheckBox
	Friend WithEvents fraMaxSound As System.Windows.Forms.GroupBox
	Friend WithEvents lblMaxSoundFreezeTime As System.Windows.Forms.Label
	Friend WithEvents chkMaxSoundFreezeTime As System.Windows.Forms.CheckBox
	Friend WithEvents fraRaven As System.Windows.Forms.GroupBox
	Friend WithEvents lblRavenChestItems As System.Windows.Forms.Label
	Friend WithEvents chkRavenChestItems As System.Windows.Forms.CheckBox
	Friend WithEvents lblRavenChanceMultiplier As System.Windows.Forms.Label
	Friend WithEvents chkRavenChanceMultiplier As System.Windows.Forms.CheckBox
	Friend WithEvents lblRavenSkillsPerLevel As System.Windows.Forms.Label
	Friend WithEvents chkRavenSkillsPerLevel As System.Windows.Forms.CheckBox
	Friend WithEvents lblRavenStatsPerLevel As System.Windows.Forms.Label
	Friend WithEvents chkRavenStatsPerLevel As System.Windows.Forms.CheckBox
	Friend WithEvents lblRavenExperienceMultiplier As System.Windows.Forms.Label
	Friend WithEvents chkRavenExperienceMultiplier As System.Windows.Forms.CheckBox
	Friend WithEvents fraBman As System.Windows.Forms.GroupBox
	Friend WithEvents lblBmanRemoveBrokenItems As System.Windows.Forms.Label
	Friend WithEvents lblBmanRockinCriticals As System.Windows.Forms.Label
	Friend WithEvents chkBmanRockinCriticals As System.Windows.Forms.CheckBox
	Friend WithEvents lblBmanShowPetDamage As System.Windows.Forms.Label
	Friend WithEvents chkBmanShowPetDamage As System.Windows.Forms.CheckBox
	Friend WithEvents chkBmanRemoveBrokenItems As System.Windows.Forms.CheckBox
	Friend WithEvents lblBmanRelicsInAll As System.Windows.Forms.Label
	Friend WithEvents chkBmanRelicsInAll As System.Windows.Forms.CheckBox
	Friend WithEvents lblBmanRelicsAreRelative As System.Windows.Forms.Label
	Friend WithEvents chkBmanRelicsAreRelative As System.Windows.Forms.CheckBox
	Friend WithEvents lblBmanFlyingBodies As System.Windows.Forms.Label
	Friend WithEvents chkBmanFlyingBodies As System.Windows.Forms.CheckBox
	Friend WithEvents lblBmanShowDamage As System.Windows.Forms.Label
	Friend WithEvents chkBmanShowDamage As System.Windows.Forms.CheckBox
	Friend WithEvents lblBmanPotionStacking As System.Windows.Forms.Label
	Friend WithEvents chkBmanPotionStacking As System.Windows.Forms.CheckBox
	Friend WithEvents lblBmanRelicsInUniques As System.Windows.Forms.Label
	Friend WithEvents chkBmanRelicsInUniques As System.Windows.Forms.CheckBox
#End Region
End Class
