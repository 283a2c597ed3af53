' Declares one part of a Windows form class: the controls it holds, from serial port settings and
' IR and serial command lists to driver info buttons, a timer and a progress bar, plus a few
' private flags and buffers shared by its handlers. The constructor has InitializeComponent create
' the controls, so they exist before any handler runs. Dispose releases the designer's component
' container before the base form cleans up its own resources.
Imports System
Imports System.Threading
Imports System.Environment
Imports System.IO.Ports
Imports Microsoft.VisualBasic
Imports System.Drawing.Color

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ManageDriversDlg
	Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' WithEvents lets handlers declared with Handles clauses bind to these controls, and assigning
	''' a new control to a field moves those handlers onto it.
	''' </summary>
	Friend WithEvents cmbSerialDataBits As System.Windows.Forms.ComboBox
	Friend WithEvents cmbSerialParity As System.Windows.Forms.ComboBox
	Friend WithEvents cmbSerialStopBits As System.Windows.Forms.ComboBox
	Friend WithEvents grpIRCommands As System.Windows.Forms.GroupBox
	Friend WithEvents lstIRCommands As System.Windows.Forms.ListBox
	Friend WithEvents grpSerialCommands As System.Windows.Forms.GroupBox
	Friend WithEvents btnDeleteSerialCommand As System.Windows.Forms.Button
	Friend WithEvents btnNewSerialCommand As System.Windows.Forms.Button
	Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
	Friend WithEvents grpCommand As System.Windows.Forms.GroupBox
	Friend WithEvents lblRevisionName As System.Windows.Forms.Label
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents Label24 As System.Windows.Forms.Label
	Friend WithEvents btnRenameSerialCommand As System.Windows.Forms.Button
	Friend WithEvents btnRenameIRCommand As System.Windows.Forms.Button
	Friend WithEvents btnDeleteIRCommand As System.Windows.Forms.Button
	Friend WithEvents btnNewIRCommand As System.Windows.Forms.Button
	Friend WithEvents btnChangeRevision As System.Windows.Forms.Button
	Friend WithEvents btnChangeDevice As System.Windows.Forms.Button
	Friend WithEvents btnChangeDeviceType As System.Windows.Forms.Button
	Friend WithEvents grpDriverInfo As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
	Friend WithEvents pnlDeviceIRButtons As System.Windows.Forms.Panel
	Friend WithEvents pnlIRCommand As System.Windows.Forms.Panel
	Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents lblCommandTypeLabel As System.Windows.Forms.Label
	Friend WithEvents lblCommandBytesCountLabel As System.Windows.Forms.Label
	Friend WithEvents lblCommandBytesCount As System.Windows.Forms.Label
	Friend WithEvents lblCommandType As System.Windows.Forms.Label
	Friend WithEvents pnlSerialCommand As System.Windows.Forms.Panel
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents lblSerialUnsupported As System.Windows.Forms.Label
	Friend WithEvents chkReadIRFromDevice As System.Windows.Forms.CheckBox
	Friend WithEvents tmrBlinkingButtons As System.Windows.Forms.Timer
	Friend WithEvents pbReadIr As System.Windows.Forms.ProgressBar
	Friend WithEvents cmbTestSerialCommandPort As System.Windows.Forms.ComboBox
	Friend WithEvents btnTestSerialCommand As System.Windows.Forms.Button
	Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox

	Private Const MAX_VENDOR_NAME_LENGTH As Integer = 25
	Private Const MAX_DEVICE_NAME_LENGTH As Integer = 25
	Private Const MAX_REVISION_NAME_LENGTH As Integer = 15
	Private Const MAX_COMMAND_NAME_LENGTH As Integer = 40


	''' <summary>
	''' Both flags start True, so control changes count as user actions until code sets them False.
	''' </summary>
	Private isUserInput As Boolean = True		' used in cbo leave function
	Private isUserSelection As Boolean = True	' used in combobox box selection index change
	Private isCommandDataDirty As Boolean = False
	Private doSaveOnClose As Boolean = False

	Private backupCommandData As String = ""

	''' <summary>
	''' Created by its field initializer, which runs before the constructor body, so the list is
	''' never Nothing when InitializeComponent or any handler runs.
	''' </summary>
	Private _deviceIRCommands As New List(Of IRCommandFromDevice)

	''' <summary>
	''' Holds 0 until code assigns it.
	''' </summary>
	Private _deviceBankIndex As Integer

	''' <summary>
	''' Until InitializeComponent runs, every WithEvents control field is Nothing, so it must come
	''' first.
	''' </summary>
	Public Sub New()
		InitializeComponent()
	End Sub

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		' The disposing check limits disposal to explicit Dispose calls, and components can be
		' Nothing if the designer never created the container.
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		' Always runs, so the base form releases its handle and child controls even when there is
		' no container.
		MyBase.Dispose(disposing)
	End Sub

End Class
