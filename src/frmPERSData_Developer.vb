' Declares the designer half of a Windows form class: its Dispose override, the grid text-box
' columns, and private fields for the form's mode, identity, dirty and save flags, current
' employee, search state and PERS transaction and retirement-master buffers. The fields are only
' declared here; none is read or set in this part of the class.
#Region "Namespace Imports"

Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases.RETSYS

Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Windows.Forms

Imports TELTANORSystem.GUI.Controls

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetShared
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmPERSData_Developer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit dispose (disposing True), not from
        ' finalization, and the null check covers a form with no designer components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are released even without
        ' a component container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these columns through Handles clauses.
    ''' </summary>
    Friend WithEvents colBoContAmt As DataGridViewTextBoxColumn
    Friend WithEvents colWorkSched As DataGridViewTextBoxColumn
    Friend WithEvents colServYear As DataGridViewTextBoxColumn
    Friend WithEvents colServMonth As DataGridViewTextBoxColumn
    Friend WithEvents colWrNo As DataGridViewTextBoxColumn
    Friend WithEvents colWrNo2 As DataGridViewTextBoxColumn
    Friend WithEvents colAuditID As DataGridViewTextBoxColumn
    Friend WithEvents colAuditDate As DataGridViewTextBoxColumn
    Friend WithEvents colAuditTime As DataGridViewTextBoxColumn
    Friend WithEvents colSort As DataGridViewTextBoxColumn

#Region "Instance / Module Variables"

#Region "Instance Counters"
    ''' <summary>
    ''' Shared, so one count spans every instance of this form rather than each form, starting at
    ''' zero.
    ''' </summary>
    Private Shared _InstanceCount As Integer = 0
#End Region

#Region "Class-Level Declares..."
#End Region

#Region "Forms Variables"

    Private _MyMode As TELTANOREnumerations.DATA_FORM_MODE
    Private _MyID As String
    Private _Header As String

    Private _IsDirty As Boolean
    Private _HatchColor As Color

    Private _CurrentEmployee As Employee.EMP_DATA
    ''' <summary>
    ''' One line declares two separate String fields.
    ''' </summary>
    Private _LastSearchMonth As String, _LastSearchYear As String
    Private _IsLinked As Boolean
    Private _CloseCaller As Object
    Private _CloseCancelled As Boolean

    Private _ClosedBySpeedLinkTray As Boolean

    Private _IsSaved As Boolean

#End Region

#Region "MagicEngine Variables"
    ''' <summary>
    ''' Declared without bounds, so both arrays are Nothing until assigned.
    ''' </summary>
    Private _PERSTransData() As D_PERS_TRANS
    Private _tempPERSTransData() As D_PERS_TRANS
    Private _RetMasterRecs As Collection
    Private _RetMasters() As D_RET_MASTER
    Private _MTransCtlRec As M_TRANS_CTL

    Private _SSManager As TELTANORStatusStripManager
    ''' <summary>
    ''' Declared without WithEvents, so Handles clauses cannot bind to this progress bar.
    ''' </summary>
    Private tspProgress As System.Windows.Forms.ToolStripProgressBar

    Private _IsSearching As Boolean
    Private _IsProcessing As Boolean
    Private _IsRegressing As Boolean
    Private _ShowInactive As Boolean
    Private _AddingRows As Boolean
    Private _qcboMonth_KeyIsDown As Boolean
    Private _ForceMTRANSCtlSearch As Boolean

    Private _StopSearching_Clicked As Boolean
#End Region

#End Region

End Class
