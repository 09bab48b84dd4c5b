' Windows Forms designer half of an employee information form: it releases designer components on
' disposal and declares the toolbar, navigation and label controls together with the form's state.
' That state covers the current employee record, retirement master and appointment records, and
' the grid column objects. The fields are only declared here. Every Boolean flag starts False, and
' every array, collection and unassigned object reference starts as Nothing until other code sets
' it.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase
Imports System.Data
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Shared.Utilities

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPERSEmpInfo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base form's Dispose run even if disposing the component
        ' container throws.
        Try
            ' Components are released only on an explicit dispose (disposing True) and only when
            ' the designer created a container; a finalizer-driven call skips them.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tmrStatus As System.Windows.Forms.Timer
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSaveClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbPrintForm As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSSN As System.Windows.Forms.Button
    Friend WithEvents lblSSNCaption As System.Windows.Forms.Label
    Friend WithEvents Label6 As Label
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator

#Region "FORM LEVEL CONTROLS AND VARIABLES "

    ''' <summary>
    ''' A new SSNClass instance is created along with each form instance, so every open form holds
    ''' its own copy.
    ''' </summary>
    Dim _SSNClass As New SSNClass
    ''' <summary>
    ''' Until assigned, this holds the enumeration member whose value is zero.
    ''' </summary>
    Dim _MyMode As TELTANOREnumerations.DATA_FORM_MODE
    Dim _MyID As String
    Dim _Header As String

#Region " Used to draw hatch marks on the TOp of Form "
    Private m_Middle As Single
    Private m_Delta As Single
    Private _HatchColor As Color

#End Region

#Region "Control Binding"

    Dim _CurrentEmployee As Employee.EMP_DATA
    Dim _CloseCaller As Object
    Dim _IsSaved As Boolean
    Dim _SaveClose As Boolean
    Dim _SSManager As TELTANORStatusStripManager
    Dim tspProgress As ToolStripProgressBar
    Dim _InitialLoad As Boolean
    Dim _IsSearching As Boolean
    Dim _IsProcessing As Boolean
    Dim _RetMasters() As RETSYS.D_RET_MASTER
    Dim _XferRecord As RETSYS.D_RET_MASTER
    Dim _RetMasterRecs As Collection
    Dim _MyLinkNode As LinkNode
    ''' <summary>
    ''' Because this field is Shared, every instance of frmPERSEmpInfo reads and writes the same
    ''' value, unlike the per-form fields around it.
    ''' </summary>
    Private Shared _PinkON As Boolean
    Dim _OriginalRecords As OriginalRecs
    Dim _Details() As GlobalServerCalls.DMasterPERS

    Dim _RetMasterDataTable As DataTable
    Dim _RetMasterBindingSource As BindingSource

    Dim _CurrentPXRF As GlobalServerCalls.DPERSIDXREF
    Dim _CurrentPAs() As GlobalServerCalls.DPERSAPPT
#End Region
#Region "Grid Level Variables"

    ''' <summary>
    ''' These column objects are created with the form. They are reused whenever the grid is built,
    ''' so their settings persist across reloads of the same form.
    ''' </summary>
    Dim _EFFMMCol As New TELTANORTextBoxColumn
    Dim _EFFYYCol As New TELTANORTextBoxColumn
    Dim _LastNameCol As New TELTANORTextBoxColumn
    Dim _FirstNameCol As New TELTANORTextBoxColumn
    Dim _MiddleNameCol As New TELTANORTextBoxColumn

    ''' <summary>
    ''' The constants give consecutive column positions 0 through 7. For example, CLastName = 2
    ''' means the third grid column. Inserting or reordering columns means shifting every later
    ''' index so the lookups keep pointing at the intended cells.
    ''' </summary>
    Const CEFFMM As Integer = 0
    Const CEFFYY As Integer = 1
    Const CLastName As Integer = 2
    Const CFirstName As Integer = 3
    Const CMiddleName As Integer = 4
    Const CAuditID As Integer = 5
    Const CAuditDate As Integer = 6
    Const CAuditTime As Integer = 7

    Private _DEFAULTDESC As String
    Private _RetMasterDirty As Boolean

#End Region
#Region "Retirement Master Grid"
    ''' <summary>
    ''' The retirement master grid uses a mix of column types: a check box, a masked text box, plain
    ''' text boxes, a money text box, and a combo box.
    ''' </summary>
    Private _InactiveCol As New DataGridViewCheckBoxColumn
    Private _EffPeriodCol As New TELTANORMaskedTextBoxColumn
    Private _EffDateCol As New TELTANORTextBoxColumn
    Private _LastDateCol As New TELTANORTextBoxColumn
    Private _ApptIDCol As New TELTANORTextBoxColumn
    Private _CovCodeCol As New TELTANORTextBoxColumn

    Private _RateCol As New TELTANORMoneyTextBoxColumn2
    Private _RateTypeCol As New DataGridViewComboBoxColumn

    Private _CurrentAppIDDist As String

    ''' <summary>
    ''' This table and binding source are declared as a pair, the same way as _RetMasterDataTable
    ''' and _RetMasterBindingSource.
    ''' </summary>
    Private _AppIDDataTable As DataTable
    Private _AppIDBindingSource As BindingSource
    Private _AppIDDirty As Boolean

#End Region
#End Region
End Class
