Imports System.IO
Imports Microsoft.Win32
Imports MeldaVia.Globals

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Global Variables "

    'Global Constants---------------------------------------------------------------------------------------------

    Public permissions As New System.Security.Permissions.FileIOPermission(Security.Permissions.PermissionState.Unrestricted)

    '-------------------------------------------------------------------------------------------------------------

    'Global Variables---------------------------------------------------------------------------------------------

    Public currentConfig As New Configuration

#End Region

#Region " Directory Variables "
    Public mainDirectory As String = ""
    Public defaultSettingsFileName As String = ""
    Public defaultDriversFileName As String = ""
    Public defaultConfigFileName As String = ""

    'these file names can be changed from default for special driver development (now v2 only)
    Public defaultSettingsFile As String = "Settings2.xml"
    Public defaultDriversFile As String = "Drivers2.xml"
    Public defaultConfigFile As String = "_Default2.cfg"

    Public defaultLoadSettingsFileName As String = ""
    Public defaultLoadDriversFileName As String = ""
    Public defaultLoadConfigFileName As String = ""

    Public defaultSettingsFileNameOld As String = ""
    Public defaultDriversFileNameOld As String = ""
    Public defaultConfigFileNameOld As String = ""

    'these file names can be changed from default for special driver development (v1 only)
    Public defaultSettingsFileOld As String = "Settings.xml"
    Public defaultDriversFileOld As String = "Drivers.xml"
    Public defaultConfigFileOld As String = "_Default.cfg"

#End Region

#Region " Collection Variables "

    Public deviceEthernetPorts As New List(Of EthernetPort)
    ''' <summary>
    ''' This is a VB Collection, not a List, so its items are indexed from 1 rather than 0.
    ''' </summary>
    Private deviceButtons As New Collection
    Private deviceCheckRadioButtons As New Collection
    Private deviceLabels As New Collection

#End Region

#Region " Other Variables "

    Private bIsLastPortRelay As Boolean = False
    Private displayResponseAs As Integer = 2

    Private autoCommandFieldsValidation As Boolean = True

    Private doApplyButtonMacroIndex As Boolean = True

#End Region

    ''' <summary>
    ''' Field initializers run before this body, so every default above is already set when
    ''' InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    ''' <remarks></remarks>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer added no components. When disposing is false
        ' (the finalizer path), managed objects are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always called, even when nothing was disposed here, so the base form still releases its
        ' own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
