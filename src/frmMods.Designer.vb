Partial Class frmMods
    Inherits System.Windows.Forms.Form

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
