Partial Class frmMods
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblDortadorRelicsInUniques As System.Windows.Forms.Label
    Friend WithEvents chkDortadorRelicsInUniques As System.Windows.Forms.CheckBox
    Friend WithEvents lblDortadorPotionStacking As System.Windows.Forms.Label
    Friend WithEvents chkDortadorPotionStacking As System.Windows.Forms.CheckBox
    Friend WithEvents fraBelsaRia As System.Windows.Forms.GroupBox
    Friend WithEvents lblSSAllowDecreaseMastery As System.Windows.Forms.Label
    Friend WithEvents chkSSAllowDecreaseMastery As System.Windows.Forms.CheckBox
    Friend WithEvents lblSSIgnoreItemRequirements As System.Windows.Forms.Label
    Friend WithEvents chkSSIgnoreItemRequirements As System.Windows.Forms.CheckBox
    Friend WithEvents lblSSRemoveDeathPenalty As System.Windows.Forms.Label
    Friend WithEvents chkSSRemoveDeathPenalty As System.Windows.Forms.CheckBox
    Friend WithEvents lblSSRemoveSkillCooldown As System.Windows.Forms.Label
    Friend WithEvents chkSSRemoveSkillCooldown As System.Windows.Forms.CheckBox
    Friend WithEvents lblSSUnlimitedEnergyPlayerMonsters As System.Windows.Forms.Label
    Friend WithEvents chkSSUnlimitedEnergyPlayerMonsters As System.Windows.Forms.CheckBox
    Friend WithEvents lblSSUnlimitedHealthPlayerMonsters As System.Windows.Forms.Label
    Friend WithEvents chkSSUnlimitedHealthPlayerMonsters As System.Windows.Forms.CheckBox
    Friend WithEvents lblSSMoneyNeverGoesDown As System.Windows.Forms.Label
    Friend WithEvents chkSSMoneyNeverGoesDown As System.Windows.Forms.CheckBox
    Friend WithEvents lblSSDisableZeusSpeech As System.Windows.Forms.Label
    Friend WithEvents chkSSDisableZeusSpeech As System.Windows.Forms.CheckBox
    Friend WithEvents lblSSUndoMasteryAnytime As System.Windows.Forms.Label
    Friend WithEvents chkSSUndoMasteryAnytime As System.Windows.Forms.CheckBox
    Friend WithEvents lblSSPermanentPatchGame As System.Windows.Forms.Label
    Friend WithEvents chkSSPermanentPatchGame As System.Windows.Forms.CheckBox

    Friend WithEvents MenuStripMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuProfile As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lblD2DCompatible As System.Windows.Forms.Label
    Friend WithEvents mnuMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMainRestoreFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMainRestoreAdvanced As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMainProfiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMainClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMainProfilesAdd As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuMainProfilesRemove As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
End Class
