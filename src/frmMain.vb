Imports Microsoft.Win32
Imports System.IO
Imports System.Media
Imports System.Threading
Imports System.ComponentModel
Imports System.Net.Mail

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Typed as the IContainer interface, so any container implementation can be stored here. It
	''' stays Nothing until the form's initialization code assigns it.
	''' </summary>
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' Every control below is declared Friend WithEvents, so code anywhere in this assembly can
	''' reach it. Any method in this class with a Handles clause naming the field is attached to
	''' whatever object the field holds. Assigning a new control to the field detaches those
	''' handlers from the old one and attaches them to the new one. Setting the field to Nothing
	''' leaves them attached to no control. Declaration order here has no effect on layout or tab
	''' order.
	''' </summary>
	Friend WithEvents tabMain As System.Windows.Forms.TabControl
	Friend WithEvents Main As System.Windows.Forms.TabPage
	Friend WithEvents Character As System.Windows.Forms.TabPage
	Friend WithEvents About As System.Windows.Forms.TabPage
	Friend WithEvents MenuStripMain As System.Windows.Forms.MenuStrip
	Friend WithEvents mnuMain As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuMainRunTQ As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuMainRunTQPVP As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuMainRunIT As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuMainGameOptions As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' Typed as ToolStripSeparator despite its name, so it has no Click behavior of a menu item.
	''' The same holds for every other ToolStripMenuItem-numbered field declared as a separator.
	''' </summary>
	Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuMainSettings As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuMainExit As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuCharacter As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuModsBy As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuLinks As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuDownload As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuMainDisableTQIntroVideos As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuMainDisableITIntroVideo As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuMainChangeTQCDKey As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuMainChangeITCDKey As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuCharacterExpandCaravan As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuCharacterExpandSS As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuCharacterViewSummary As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuCharacterCopyToMainQuest As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuCharacterMakeACopy As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuCharacterRestoreORIG As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuCharacterResetUniqueID As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuCharacterDeleteCharacter As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuCharacterDeleteORIGBackup As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuLinksMyTQWebsite As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuLinksMyWebsiteForums As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuLinksWordsFromTheSoul As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuLinksTitanQuestNet As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuLinksTQITWiki As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuLinksRavensModsDownloads As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuDownloadLite As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuDownloadFull As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuDownloadOriginalGameFiles As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnuDownloadTQLoot As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuDownloadITLoot As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents txtExperienceFromKills As System.Windows.Forms.TextBox
	Friend WithEvents txtXPToLevelRatio As System.Windows.Forms.TextBox
	Friend WithEvents txtName As System.Windows.Forms.TextBox
	Friend WithEvents txtExperience As System.Windows.Forms.TextBox
	Friend WithEvents txtGold As System.Windows.Forms.TextBox
	Friend WithEvents Inventory As System.Windows.Forms.TabPage
	Friend WithEvents lblTestNote As System.Windows.Forms.Label
	Friend WithEvents lblNumberOfBags As System.Windows.Forms.Label
	Friend WithEvents lblSelectedBag As System.Windows.Forms.Label
	''' <summary>
	''' The item lists sit on separate TabPages of one TabControl. A list on a page that has not
	''' been shown is still a live control and can be filled before the user selects its tab.
	''' </summary>
	Friend WithEvents tabInventory As System.Windows.Forms.TabControl
	Friend WithEvents pagInventory As System.Windows.Forms.TabPage
	Friend WithEvents lstInventory As System.Windows.Forms.ListBox
	Friend WithEvents pagBag1 As System.Windows.Forms.TabPage
	Friend WithEvents lstBag1 As System.Windows.Forms.ListBox
	Friend WithEvents pagBag2 As System.Windows.Forms.TabPage
	Friend WithEvents lstBag2 As System.Windows.Forms.ListBox
	Friend WithEvents pagBag3 As System.Windows.Forms.TabPage
	Friend WithEvents lstBag3 As System.Windows.Forms.ListBox
	Friend WithEvents pagEquipped As System.Windows.Forms.TabPage
	Friend WithEvents lstEquipped As System.Windows.Forms.ListBox
	Friend WithEvents lblBasicItemInfo As System.Windows.Forms.Label
	Friend WithEvents mnuCharacterTitanCalcLink As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' Hidden test buttons; their captions (Button1 to Button5) are generic, and what each does is
	''' set only by the Handles clause that references it.
	''' </summary>
	Friend WithEvents cmdErrorTest As System.Windows.Forms.Button
	Friend WithEvents cmdEncryptTest As System.Windows.Forms.Button
	Friend WithEvents mnuMailerTool As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents cmdEncodingTest As System.Windows.Forms.Button
	Friend WithEvents cmdMailerTool As System.Windows.Forms.Button
	Friend WithEvents lblRevision As System.Windows.Forms.Label
	Friend WithEvents cmdHexTest As System.Windows.Forms.Button
	Friend WithEvents cmdRunAsTest As System.Windows.Forms.Button
	Friend WithEvents mnuLinksUpdatedCommunityPatch As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents btnResetDeaths As System.Windows.Forms.Button

	''' <summary>
	''' Public, so any code holding this form can read or replace the character object. It is
	''' created with the form, so it exists before any form loads.
	''' </summary>
	Public TQChar         As New clsCharacter
	''' <summary>
	''' Collection here is the Visual Basic Collection type, whose positional indexes start at 1,
	''' unlike the zero-based chkCity0 to chkCity29. It is Nothing until a New Collection is
	''' assigned.
	''' </summary>
	Public colCity        As Collection
	''' <summary>
	''' All String fields in this group start as Nothing, not as a string value. Calling a String
	''' method such as Length or Trim on one before it is assigned throws NullReferenceException.
	''' </summary>
	Public strSettingsDir As String
	'Directories
	Public strGameDir     As String
	''' <summary>
	''' Public like the other path fields, so code outside this form can change them. Code in this
	''' class cannot assume a value it set earlier is still current.
	''' </summary>
	Public strITGameDir   As String
	Public strTQVaultDir  As String
	'File Names
	Public strTQExe       As String
	''' <summary>
	''' Declared separately from strTQExe, so the two names are independent values. Changing one
	''' never updates the other.
	''' </summary>
	Public strTQExeSD     As String
	Public strTQCL        As String
	Public strITExe       As String
	''' <summary>
	''' Independent of strITExe in the same way. Each must be assigned on its own before use.
	''' </summary>
	Public strITExeSD     As String
	Public strITCL        As String
	Public strAllSkins    As String
	'Game file Tags
	Public strMainTag     As String
	''' <summary>
	''' Tag fields follow the same Nothing-until-assigned rule as the paths above.
	''' </summary>
	Public strMainITTag   As String
	Public strCustomTag   As String
	Public strCustomITTag As String
	''' <summary>
	''' A Boolean field starts as False, so whatever it controls is in its False state until
	''' something sets it.
	''' </summary>
	Public blnHideRefreshMSG As Boolean
	''' <summary>
	''' Private, so only code inside frmMain, across all of its partial files, can read or change
	''' it. It starts at 0.
	''' </summary>
	Private intTime    As Integer

End Class
