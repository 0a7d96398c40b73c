<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMods
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declares every control of the mods window as a field of frmMods: a two-page tab control,
    ''' group boxes that each hold a column of checkbox-and-label pairs, a menu strip for profiles,
    ''' restores and backups, a close button and two timers. Each control is Friend WithEvents, so
    ''' any method of the class with a Handles clause on one of them is wired up as soon as the
    ''' field is assigned, and other code in the assembly can read or set a checkbox directly. The
    ''' two tab pages carry parallel but unequal sets of tweaks, and the second set's names carry an
    ''' IT prefix. The form-level profile name array and the public clearing flag are declared
    ''' beside these fields and are shared by every handler in the class.
    ''' </summary>
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents TQ As System.Windows.Forms.TabPage
    Friend WithEvents IT As System.Windows.Forms.TabPage
    ''' <summary>
    ''' cmdClose and mnuMainClose at the menu are two separate controls, so any closing logic has to
    ''' be reachable from both handlers.
    ''' </summary>
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread through the message loop, so its handler
    ''' can touch controls without Invoke. A slow Tick handler freezes the window, and nothing fires
    ''' until Enabled is set or Start is called.
    ''' </summary>
    Friend WithEvents tmrRefresh As System.Windows.Forms.Timer
    ''' <summary>
    ''' Disabling or hiding a GroupBox disables or hides every control inside it, so a whole column
    ''' of tweaks can be switched off with one property.
    ''' </summary>
    Friend WithEvents fraITBelsaRia As System.Windows.Forms.GroupBox
    Friend WithEvents chkITSSUndoMasteryAnytime As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The labels whose names begin with lblD2D have no checkbox of the same stem; they stand
    ''' alone, as do the other lblD2D labels.
    ''' </summary>
    Friend WithEvents lblD2DSSITUndoMasteryAnytime As System.Windows.Forms.Label
    ''' <summary>
    ''' Each tweak is a separate Label and CheckBox. In Windows Forms, clicking a Label never
    ''' changes a CheckBox, so the label toggles the box only if a handler does that work.
    ''' </summary>
    Friend WithEvents lblITSSUnlimitedEnergyPlayerMonsters As System.Windows.Forms.Label
    Friend WithEvents chkITSSUnlimitedEnergyPlayerMonsters As System.Windows.Forms.CheckBox
    Friend WithEvents lblITSSUnlimitedHealthPlayerMonsters As System.Windows.Forms.Label
    Friend WithEvents chkITSSUnlimitedHealthPlayerMonsters As System.Windows.Forms.CheckBox
    Friend WithEvents lblITSSMoneyNeverGoesDown As System.Windows.Forms.Label
    Friend WithEvents chkITSSMoneyNeverGoesDown As System.Windows.Forms.CheckBox
    Friend WithEvents lblITSSDisableZeusSpeech As System.Windows.Forms.Label
    Friend WithEvents chkITSSDisableZeusSpeech As System.Windows.Forms.CheckBox
    Friend WithEvents lblITSSUndoMasteryAnytime As System.Windows.Forms.Label
    Friend WithEvents lblITSSRemoveSkillCooldown As System.Windows.Forms.Label
    Friend WithEvents chkITSSRemoveSkillCooldown As System.Windows.Forms.CheckBox
    Friend WithEvents lblITSSRemoveDeathPenalty As System.Windows.Forms.Label
    Friend WithEvents chkITSSRemoveDeathPenalty As System.Windows.Forms.CheckBox
    Friend WithEvents lblITSSRemoveGoldCost As System.Windows.Forms.Label
    Friend WithEvents chkITSSRemoveGoldCost As System.Windows.Forms.CheckBox
    Friend WithEvents lblITSSNoArtifactIngredients As System.Windows.Forms.Label
    Friend WithEvents chkITSSNoArtifactIngredients As System.Windows.Forms.CheckBox
    Friend WithEvents lblITSSIgnoreItemRequirements As System.Windows.Forms.Label
    Friend WithEvents chkITSSIgnoreItemRequirements As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The IT Dortador group holds fifteen pairs, against nine in the group without the prefix
    ''' further down.
    ''' </summary>
    Friend WithEvents fraITDortador As System.Windows.Forms.GroupBox
    Friend WithEvents lblITDortadorShowItemsToggle As System.Windows.Forms.Label
    Friend WithEvents chkITDortadorShowItemsToggle As System.Windows.Forms.CheckBox
    Friend WithEvents lblITDortadorUniqueChanceMultiplier As System.Windows.Forms.Label
    Friend WithEvents chkITDortadorUniqueChanceMultiplier As System.Windows.Forms.CheckBox
    Friend WithEvents lblITDortadorRemoveUncommonItems As System.Windows.Forms.Label
    Friend WithEvents chkITDortadorRemoveUncommonItems As System.Windows.Forms.CheckBox
    Friend WithEvents lblITDortadorRemoveCommonItems As System.Windows.Forms.Label
    Friend WithEvents chkITDortadorRemoveCommonItems As System.Windows.Forms.CheckBox
    Friend WithEvents lblITDortadorRemoveBrokenItems As System.Windows.Forms.Label
    Friend WithEvents chkITDortadorRemoveBrokenItems As System.Windows.Forms.CheckBox
    Friend WithEvents lblITDortadorRelicsInAll As System.Windows.Forms.Label
    Friend WithEvents chkITDortadorRelicsInAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblITDortadorRelicsAreRelative As System.Windows.Forms.Label
    Friend WithEvents chkITDortadorRelicsAreRelative As System.Windows.Forms.CheckBox
    Friend WithEvents lblITDortadorFlyingBodies As System.Windows.Forms.Label
    Friend WithEvents chkITDortadorFlyingBodies As System.Windows.Forms.CheckBox
    Friend WithEvents lblITDortadorShowDamage As System.Windows.Forms.Label
    Friend WithEvents chkITDortadorShowDamage As System.Windows.Forms.CheckBox
    Friend WithEvents lblITDortadorRelicsInUniques As System.Windows.Forms.Label
    Friend WithEvents chkITDortadorRelicsInUniques As System.Windows.Forms.CheckBox
    Friend WithEvents lblITDortadorPotionStacking As System.Windows.Forms.Label
    Friend WithEvents chkITDortadorPotionStacking As System.Windows.Forms.CheckBox
    Friend WithEvents lblITDortadorShowPetDamage As System.Windows.Forms.Label
    Friend WithEvents chkITDortadorShowPetDamage As System.Windows.Forms.CheckBox
    Friend WithEvents lblITDortadorNoArtifactIngredients As System.Windows.Forms.Label
    Friend WithEvents chkITDortadorNoArtifactIngredients As System.Windows.Forms.CheckBox
    Friend WithEvents lblITDortadorRockinCriticals As System.Windows.Forms.Label
    Friend WithEvents chkITDortadorRockinCriticals As System.Windows.Forms.CheckBox
    Friend WithEvents lblD2DITDortadorShowItemsToggle As System.Windows.Forms.Label
    ''' <summary>
    ''' The IT groups SeldeVik, PelvaZo, Raven, Dortador and BelsaRia each have an unprefixed twin
    ''' further down, but EJFudd, Rick and LoS appear only with the IT prefix.
    ''' </summary>
    Friend WithEvents fraITSeldeVik As System.Windows.Forms.GroupBox
    Friend WithEvents fraITPelvaZo As System.Windows.Forms.GroupBox
    Friend WithEvents lblITPelvaZoFreezeTime As System.Windows.Forms.Label
    Friend WithEvents chkITPelvaZoFreezeTime As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The unprefixed groups start here. The Raven, PelvaZo and SeldeVik entries match their IT
    ''' twins one for one, so a change to one of these tweaks usually has a counterpart on the other
    ''' page.
    ''' </summary>
    Friend WithEvents fraSeldeVik As System.Windows.Forms.GroupBox
    Friend WithEvents fraPelvaZo As System.Windows.Forms.GroupBox
    Friend WithEvents lblPelvaZoFreezeTime As System.Windows.Forms.Label
    Friend WithEvents chkPelvaZoFreezeTime As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This set lacks the IT page's ShowItemsToggle, UniqueChanceMultiplier, RemoveUncommonItems,
    ''' RemoveCommonItems, NoArtifactIngredients and ShowHidden, so code that walks both pages by
    ''' name cannot assume every IT stem has a twin.
    ''' </summary>
    Friend WithEvents fraDortador As System.Windows.Forms.GroupBox
    Friend WithEvents lblDortadorRemoveBrokenItems As System.Windows.Forms.Label
    Friend WithEvents lblDortadorRockinCriticals As System.Windows.Forms.Label
    Friend WithEvents chkDortadorRockinCriticals As System.Windows.Forms.CheckBox
    Friend WithEvents lblDortadorShowPetDamage As System.Windows.Forms.Label
    Friend WithEvents chkDortadorShowPetDamage As System.Windows.Forms.CheckBox
    Friend WithEvents chkDortadorRemoveBrokenItems As System.Windows.Forms.CheckBox
    Friend WithEvents lblDortadorRelicsInAll As System.Windows.Forms.Label
    Friend WithEvents chkDortadorRelicsInAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblDortadorRelicsAreRelative As System.Windows.Forms.Label
    Friend WithEvents chkDortadorRelicsAreRelative As System.Windows.Forms.CheckBox
    Friend WithEvents lblDortadorFlyingBodies As System.Windows.Forms.Label
    Friend WithEvents chkDortadorFlyingBodies As System.Windows.Forms.CheckBox
    Friend WithEvents lblDortadorShowDamage As System.Windows.Forms.Label
    Friend WithEvents chkDortadorShowDamage As System.Windows.Forms.CheckBox
    Friend WithEvents mnuMainProfilesImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMainProfilesExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSelectProfile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMainProfilesAddBoth As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' There is one clear item per page, TQ and IT, mirroring the split of the checkbox sets.
    ''' </summary>
    Friend WithEvents mnuMainClearTQMods As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMainClearITMods As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblD2DITSSNoArtifactIngredients As System.Windows.Forms.Label
    Friend WithEvents lblITDortadorShowHidden As System.Windows.Forms.Label
    Friend WithEvents chkITDortadorShowHidden As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' DisplayAnger, LesserFlyingBodies, AllBags and RemoveReclaimCost exist only in the IT
    ''' SS set.
    ''' </summary>
    Friend WithEvents chkITSSDisplayAnger As System.Windows.Forms.CheckBox
    Friend WithEvents lblITSSDisplayAnger As System.Windows.Forms.Label
    Friend WithEvents chkITSSLesserFlyingBodies As System.Windows.Forms.CheckBox
    Friend WithEvents lblITSSLesserFlyingBodies As System.Windows.Forms.Label
    Friend WithEvents chkITSSAllBags As System.Windows.Forms.CheckBox
    Friend WithEvents lblITSSAllBags As System.Windows.Forms.Label
    ''' <summary>
    ''' lblAllBagsDirections, lblPathInfo, lblRNGFixNote and lblSlowCastNote are
    ''' informational labels with no checkbox beside them.
    ''' </summary>
    Friend WithEvents lblAllBagsDirections As System.Windows.Forms.Label
    Friend WithEvents lblPathInfo As System.Windows.Forms.Label
    ''' <summary>
    ''' EJFudd, Rick and LoS are single-tweak groups, each holding one label and one checkbox.
    ''' </summary>
    Friend WithEvents fraITEJFudd As System.Windows.Forms.GroupBox
    Friend WithEvents lblITEJFuddRNGFix As System.Windows.Forms.Label
    Friend WithEvents chkITEJFuddRNGFix As System.Windows.Forms.CheckBox
    Friend WithEvents fraITRick As System.Windows.Forms.GroupBox
    Friend WithEvents lblITRickSocketFix As System.Windows.Forms.Label
    Friend WithEvents chkITRickSocketFix As System.Windows.Forms.CheckBox
    Friend WithEvents lblRNGFixNote As System.Windows.Forms.Label
    Friend WithEvents chkITSSRemoveReclaimCost As System.Windows.Forms.CheckBox
    Friend WithEvents lblITSSRemoveReclaimCost As System.Windows.Forms.Label
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    ''' <summary>
    ''' This is a second Windows Forms Timer with the same UI-thread Tick behaviour as tmrRefresh.
    ''' It is separate, so starting or stopping one does not affect the other.
    ''' </summary>
    Friend WithEvents tmrWarning As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMainCreateBackups As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents fraITLoS As System.Windows.Forms.GroupBox
    Friend WithEvents lblSlowCastNote As System.Windows.Forms.Label
    Friend WithEvents lblITLoSSlowCastFix As System.Windows.Forms.Label
    ''' <summary>
    ''' This is the last control field; the profile array and clearing flag follow it as plain
    ''' fields with no events.
    ''' </summary>
    Friend WithEvents chkITLoSSlowCastFix As System.Windows.Forms.CheckBox

    '
    ' Form level variable definitions
    '
    Dim strModProfiles(0) As String
    '
    ' Global variable definitions
    '
    Public blnClearing As Boolean

End Class
