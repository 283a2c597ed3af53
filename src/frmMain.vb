' Declares the main window's controls as WithEvents fields, along with its constants and shared
' state: the response-querying texts, the device properties list, slots for a copied button, macro
' and command, the command being edited and the current device detail. Because the fields are
' WithEvents, any method of this partial class can attach to their events with a Handles clause,
' and assigning a new control to a field moves those handlers to it. Option Strict On rejects
' implicit narrowing conversions and late binding in the whole file, so a value such as a
' NumericUpDown's Decimal Value needs an explicit conversion.
Option Explicit On
Option Strict On

Imports System.IO
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' The control fields below are Friend, so other code in the same assembly can reach them
    ''' directly. They are WithEvents, so a field that is still Nothing raises no events, and
    ''' handlers follow whichever instance the field currently holds.
    ''' </summary>
    Friend WithEvents SetWorkingDirectoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportForeignDriversToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' SelectedIndex reads -1 while no item is chosen, so any code that indexes by it meets that
    ''' case before the user picks a mode.
    ''' </summary>
    Friend WithEvents cmbxButtonMode As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblDimensions As System.Windows.Forms.Label
    ''' <summary>
    ''' A ContextMenuStrip opens on right-click for every control whose ContextMenuStrip property
    ''' points at it, so one menu can serve several controls.
    ''' </summary>
    Friend WithEvents ContextMenuCommands As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CommandsCompareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommandsFindIdenticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents ContextMenuClear As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdvancedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' One ToolTip component holds text for any number of controls through SetToolTip. The text is
    ''' kept per control, so setting it again for the same control replaces the earlier text.
    ''' </summary>
    Friend WithEvents ToolTipContextDeviceButton As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Despite its name, this is a ToolStripTextBox, so it carries typed text rather than a Checked
    ''' state or a submenu.
    ''' </summary>
    Friend WithEvents DisplayResponseAsToolStripMenuItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents FormatConverterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeviceTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SwapButtonMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SwapLabelMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestWindow2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' RadioButtons that share a parent and have AutoCheck on clear each other, so when these two
    ''' sit in the same container at most one of them is checked.
    ''' </summary>
    Friend WithEvents rbnDelayMilliseconds As System.Windows.Forms.RadioButton
    Friend WithEvents rbnDelaySeconds As System.Windows.Forms.RadioButton
    Friend WithEvents DriversTreeViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTipRCCommand As System.Windows.Forms.ToolTip
    Friend WithEvents pnlScrollDevice As System.Windows.Forms.Panel
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDeviceType As System.Windows.Forms.Label
    Friend WithEvents btnChangeDeviceType As System.Windows.Forms.Button
    Friend WithEvents txtButtonLabel As System.Windows.Forms.TextBox
    Friend WithEvents ConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PortMappingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SiteManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' User scrolling tops out at Maximum minus LargeChange plus one. For example, with Minimum 0,
    ''' Maximum 100 and LargeChange 10 the thumb reaches 91, while code can still set Value up to
    ''' 100.
    ''' </summary>
    Friend WithEvents hsbDevice As System.Windows.Forms.HScrollBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlButtonLighting As System.Windows.Forms.Panel
    Friend WithEvents tblAdvancedControls As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents grpButtonLighting As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblButtonLightingON As System.Windows.Forms.Label
    Friend WithEvents lblButtonLightingNoChange As System.Windows.Forms.Label
    Friend WithEvents lblButtonLightingOFF As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowDelayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowButtonLightingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowResponseQueryingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnResetButtonLighting As System.Windows.Forms.Button
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The order of these field declarations has no effect on tab order or layout, which come from
    ''' each control's TabIndex, its parent and the order it is added to that parent's Controls.
    ''' </summary>
    Friend WithEvents rbnToggle4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbnToggle2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbnToggle3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbnToggle1 As System.Windows.Forms.RadioButton
    Friend WithEvents tblToggleButtons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblToggleStates As System.Windows.Forms.Label
    ''' <summary>
    ''' Value is a Decimal. User entry stays within Minimum and Maximum, but code that assigns an
    ''' out-of-range Value gets an ArgumentOutOfRangeException. Under Option Strict, using it as an
    ''' Integer count needs an explicit conversion such as CInt.
    ''' </summary>
    Friend WithEvents nudToggleStates As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbDigitalInEvent As System.Windows.Forms.ComboBox
    Friend WithEvents nudInactivityTimeoutSeconds As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Only the selected TabPage's controls are visible, and controls on the hidden page keep their
    ''' values while another tab is shown.
    ''' </summary>
    Friend WithEvents tabsDevice As System.Windows.Forms.TabControl
    Friend WithEvents tabDeviceFrontPanel As System.Windows.Forms.TabPage
    Friend WithEvents tabDeviceSpecialMacros As System.Windows.Forms.TabPage
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents tblSpecialMacrosParameters As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtCustomMacroDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblSpecialMacroDescription As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedNode is Nothing while no node is selected, so any reader of it meets that case until
    ''' the user clicks a node.
    ''' </summary>
    Friend WithEvents treeSpecialMacros As System.Windows.Forms.TreeView
    Friend WithEvents DebugToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReadFromButtonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents nudDigitalInMinTimeout As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FactorySettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AssignConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReadConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents pnlButtonProps As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents pnlInactivityTimeout As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnlDigitalIn As System.Windows.Forms.Panel
    Friend WithEvents pnlCustomMacro As System.Windows.Forms.Panel
    Friend WithEvents btnApplyConfiguration As System.Windows.Forms.Button
    Friend WithEvents btnReadConfiguration As System.Windows.Forms.Button
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nudInactivityTimeoutHours As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudInactivityTimeoutMinutes As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TestWindow4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpgradeAppletToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Assigning SelectedIndex from code raises SelectedIndexChanged just as a user choice does, so
    ''' any handler on this combo box also runs during programmatic updates.
    ''' </summary>
    Friend WithEvents cmbxSelectToggleIndex As System.Windows.Forms.ComboBox
    Friend WithEvents cmbxSelectToggleButton As System.Windows.Forms.ComboBox
    Friend WithEvents lblSelectToggleIndex As System.Windows.Forms.Label
    Friend WithEvents lblSelectToggleButton As System.Windows.Forms.Label
    ''' <summary>
    ''' CheckedChanged fires on every change of Checked, whether it comes from a click or from code
    ''' setting the property.
    ''' </summary>
    Friend WithEvents chkAutoToggle As System.Windows.Forms.CheckBox
    Friend WithEvents lblPortDefaultDriver As System.Windows.Forms.Label
    Friend WithEvents btnUpdatePortDefaultDriver As System.Windows.Forms.Button
    Friend WithEvents lblPortDefaultDriverLabel As System.Windows.Forms.Label


#Region " Declarations "

    'IS IT BETA?
    Private Const IS_BETA As Boolean = False


    ''' <summary>
    ''' These three texts describe the response-querying choices in rising strictness: no query,
    ''' failing on no response, and failing on no response or a mismatch. As Const values they are
    ''' substituted at each use when compiled.
    ''' </summary>
    Private Const ResponseQueryNoResponseText As String = "No response querying"
    Private Const ResponseQueryResponseText As String = "If there is no response -- flash led and exit macro"
    Private Const ResponseQuerySpecificResponseText As String = "If there is no response or response doesn't match -- flash led and exit macro"

    'Security Permissions

    'Current Config

    'Settings file and Drivers File


    'Device Structure
    Public devicePropertiesList As List(Of Globals.DeviceProperties)

    'Copy and paste buttons and commands
    Dim copiedButton As RCButton
    ''' <summary>
    ''' Holds a whole macro as a list of commands. Like every reference field, it is Nothing until
    ''' something is copied, so reading it before a copy yields Nothing.
    ''' </summary>
    Dim copiedMacro As List(Of Command)
    ''' <summary>
    ''' A single copied command, kept apart from copiedMacro so that copying one does not overwrite
    ''' the other. It also stays Nothing until a command is copied.
    ''' </summary>
    Dim copiedCommand As Command

    'used when modifying a command
    Dim editCommand As Command

    'Used for automatic filling in of command details

    'Current Device
    Dim currentDeviceDetail As Globals.DeviceDetail

    'used to prevent the macro index auto apply twice when the cmbx.indexchanged property is called

#End Region

End Class
