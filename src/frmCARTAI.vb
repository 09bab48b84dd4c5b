' Declares the designer-side half of a form: the grid columns, tool strip and context menu items
' and labels it exposes, plus the private state fields that its other partial code reads and
' writes. Dispose releases the designer's component container first and then hands off to the base
' form, so that both are freed in that order.
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Utilitys

Imports GlobalServerCalls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCARTAI
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally guarantees the base Form is disposed even if disposing the component
        ' container throws.
        Try
            ' The container is touched only on an explicit Dispose call, not during finalization
            ' when disposing is False, and is skipped when no component was ever created in it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Fields declared WithEvents let event handlers attach to these controls through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents colInactive As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEffPeriod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEffDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLastDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colApptID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCovCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRateType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbEditRow As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsmEditRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tscmEditRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscmDeleteRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscmDeleteAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents tscmAddRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscmUpdateRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents qlUncommittedEntry As TELTANORSystem.GUI.Controls.TELTANORLabel

#Region "  Local variable Declarations "

#Region "  Standard Form and Linking Variables "


    Private _SSManager As TELTANORStatusStripManager
    Friend errorMsg As String

    Private tspProgress As ToolStripProgressBar

#End Region

    Private _CurrentEmployee As Employee.EMP_DATA
    ''' <summary>
    ''' An array field declared without a size starts as Nothing, so code must check it before
    ''' reading its Length or indexing it.
    ''' </summary>
    Private _CurrentPAs() As DPERSAPPT
    Private _MyID As String
    ''' <summary>
    ''' Shared, so a single count is kept across every instance of this form rather than one per
    ''' window.
    ''' </summary>
    Private Shared _InstanceCount As Integer

    Private _MyMode As TELTANOREnumerations.DATA_FORM_MODE
    Private _IsSaved As Boolean
    Private _IsDirty As Boolean

    Private _IsEntryUncommitted As Boolean
    Private _DonotClearStatusDuringValidation As Boolean

    'from AclRes of calling process 

    'Stored Data
    ''' <summary>
    ''' The same rule as the appointment array applies here: this is Nothing until assigned.
    ''' </summary>
    Private _RetMasters() As RETSYS.D_RET_MASTER
    ''' <summary>
    ''' D_RET_MASTER.dFromTime.ticks
    ''' </summary>
    ''' <remarks></remarks>
    Private _RetMasterRecs As Collection
    Private _IsSearching As Boolean
    Private _IsProcessing As Boolean

    ''' <summary>
    ''' Const, so the text is fixed at compile time and is the same for every instance of the form.
    ''' </summary>
    Private Const _DEFAULTDESC As String = "Appointment ID (my|CalPERS) (CARTAI)"

#End Region

End Class
