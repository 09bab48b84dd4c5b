' Declares a Windows Forms user control built around a grid whose columns hold four sets of
' retiree flag, coverage code, month and year values, followed by audit ID, date and time. Hosts
' learn of progress, status messages, button states, search availability and retiree master
' requests through the public events it declares. Its state is a pair of DMasterPERS arrays, the
' current employee and a saved flag.
Imports TELTANORSupportDll.ConversionFunctions
Imports TELTANORSystem.GUI
Imports TELTANORSupportDll.StringFunctions

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucRCA002
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each retiree has four columns in the same order: flag, coverage code, MM and YY, repeated
    ''' for retirees 1 to 4.
    ''' </summary>
    Friend WithEvents colRetiree1Flag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree1CoverageCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree1MM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree1YY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree2Flag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree2CoverageCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree2MM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree2YY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree3Flag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree3CoverageCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree3MM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree3YY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree4Flag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree4CoverageCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree4MM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetiree4YY As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditTime As System.Windows.Forms.DataGridViewTextBoxColumn

#Region " ***  Events  *** "
    ''' <summary>
    ''' Raising any of these events with no host subscribed does nothing, so each one only matters
    ''' once the host attaches a handler.
    ''' </summary>
    Public Event StartProgression As StartProgressionEventHandler
    Public Event CloseProgression As CloseProgressionEventHandler
    Public Event DisplayStatusMsg As DisplayStatusMsgEventHandler
    Public Event DisplayUsersecMsg As DisplayUsersecMsgEventHandler
    Public Event EnableAddRowButton As EnableAddRowButtonEventHandler
    Public Event EnableEditRowButton As EnableEditRowButtonEventHandler
    Public Event EnableUpdateRowButton As EnableUpdateRowButtonEventHandler
    Public Event EnableDeleteRowButton As EnableDeleteRowButtonEventHandler
    Public Event EnableSaveButton As EnableSaveButtonEventHandler
    Public Event SearchEnabled As SearchEnabledEventHandler
    Public Event GetRetMasters As GetRetMastersEventHandler
#End Region

#Region " ***  Member Declarations  *** "
    Private Const UNSAVED As String = "Changes have not been saved"
    ''' <summary>
    ''' Declared without bounds, so the array stays Nothing until assigned, and any reader must
    ''' allow for that.
    ''' </summary>
    Private _OriginalDetails() As GlobalServerCalls.DMasterPERS
    Private _Details() As GlobalServerCalls.DMasterPERS
    Private _CurrentEmployee As Employee.EMP_DATA
    ''' <summary>
    ''' Starts as False, so the control counts as unsaved until something sets it to True.
    ''' </summary>
    Private _Saved As Boolean
#End Region

    ''' <summary>
    ''' InitializeComponent must run first because it creates the grid columns and other controls;
    ''' touching them before this call would fail.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block lets the base class dispose even if disposing the components throws.
        Try
            ' When disposing is False the managed components are left alone, and components can be
            ' Nothing if none were ever added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
