' Holds the designer-side half of a Windows form: a Dispose override that releases the designer's
' component container, the WithEvents controls that handlers elsewhere attach to, and private
' state for the form's other partial code. That state covers the form mode and record identity,
' dirty tracking, row-editing and loading flags, socket and link references, and arrays of
' retirement records with their running totals. Disposal is the only logic that runs here.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase
Imports Microsoft.VisualBasic.Constants
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Tools

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmCARTACC
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs and releases the window even if
        ' disposing the components throws.
        Try
            ' Components are released only on the Dispose path, where disposing is True, and not
            ' during finalization. The Nothing check covers forms where the designer created no
            ' container.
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
    ''' WithEvents lets Handles clauses bind to these controls. Assigning a new instance to one of
    ''' these fields moves its handlers to that instance.
    ''' </summary>
    Friend WithEvents btnSelect As Button
    Friend WithEvents lblHeader As Label
    Friend WithEvents mnuAddRow As ToolStripMenuItem
    Friend WithEvents mnuDeleteRow As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents tsGrid As ToolStrip
    Friend WithEvents tsbAddRow As ToolStripButton
    Friend WithEvents tsbDeleteRow As ToolStripButton
    Friend WithEvents _AccumBindingSource As BindingSource
    Friend WithEvents txtDistTotal As TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl
    Friend WithEvents TeltanorLabel6 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtAllTotal As TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl
    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents txtLimit As TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents lblOtherDist As Label

    Private _MyMode As DATA_FORM_MODE
    Private _MyID As String
    Private _Header As String

    Const CLineNum As Integer = 0
    Const CADate As Integer = 1
    Const CUnits As Integer = 2

    Private _HatchColor As System.Drawing.Color

    Private _CurrentEmployee As Employee.EMP_DATA
    Private _CurrentEmployeePERPAY As Employee


    Private _CloseCaller As Object
    Private _CloseCancelled As Boolean
    Private _IsSaved As Boolean
    Private _SaveClose As Boolean

    Private _SSManager As TELTANORStatusStripManager
    Private tspProgress As ToolStripProgressBar

    Private _CurrentRS As String                'NA ,RS1 ,RS2

    ''' <summary>
    ''' Public, unlike the other state fields, so code outside the form can read or set whether
    ''' loading has finished.
    ''' </summary>
    Public _IsLoaded As Boolean
    Private _CanChange As Boolean            ' can change field to dirty
    Private _ItemDirty As Boolean            'set by event proc when anything changes
    Private _Dirty As Boolean                'finally dirty
    Private _AddingRow As Boolean
    Private _ChangingRow As Boolean
    Private _DisplayingData As Boolean
    Private _GettingRecords As Boolean
    ' ReSharper disable once NotAccessedField.Local
    Private _CurSeqNo As Integer

    Private _MyLinkNode As LinkNode

    Private _MySocket As TELTANORSocketProxy

    Private _MRCALimitRec As RETSYS.M_RCA_LIMIT
    Private _RCAAccumRecs() As RETSYS.D_RCA_ACCUM

    Private _OtherAccDist() As String
    Private _TotalThisDist As Decimal
    Private _TotalAllDist As Decimal

    ''' <summary>
    ''' Shared, so a single value is seen by every open instance of this form, not kept per window.
    ''' </summary>
    Private Shared _PinkON As Boolean

    Private LongestItem As Integer


    'Records for Retirement Calculation

    Private _RetMasters() As RETSYS.D_RET_MASTER
    Private _RetMasterRecs As Collection

    Private _IsSearching As Boolean
    Private _IsProcessing As Boolean
End Class
