Imports System.Threading
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.Employee
Imports TELTANORSystem.FuturesClient
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.FormEvents
Imports TELTANORSystem.GUI.ExtensionMethods

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmPERSData
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer added no components, so the check guards
        ' against a null call. Managed components are released only when disposing is True, never
        ' on the finalizer path.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path so the form's window handle and child controls are
        ' always released, even when there is no component list.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents colServEndDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPuContAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMiscFlags As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A DataGridView combo column raises DataError when a cell value is not among its items. Any
    ''' loaded value must therefore be in the list before the row is shown.
    ''' </summary>
    Friend WithEvents colScType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents colScCat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colapptid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWrNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWrNo2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOrgSCType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMiscFlags2 As System.Windows.Forms.DataGridViewTextBoxColumn

#Region " FIELDS"

    Private _MyLinkNode As LinkNode

    ' The Primary Keys - HOW CAN I GENERALIZE THIS!!!!!

    ' Form navigation Fields
    Private _MyMode As DATA_FORM_MODE

    ' Holds My_ID of current record
    Private _MyID As String

    ' My Custom Form Header
    Private _Header As String

    ' Flags if data has been modified - needs to be saved
    Private _IsDirty As Boolean

    Public _IsLoaded As Boolean ' lets me know if I can allow graphical updates

    ' Swimlane Title Colors and Boundaries
    Private _HatchColor As Color

    ' Holds current employee object
    Private _CurrentEmployee As EMP_DATA

    ' Becomes True if form is linked
    Private _IsLinked As Boolean

    ' Contains object which requested form to close.
    Private _CloseCaller As Object

    ' To allow for suspending close when loading 
    Private _CloseCancelled As Boolean

    ' Flags if form was closed by Speed Link Tray
    Private _ClosedBySpeedLinkTray As Boolean

    ' Holds My_ID(s) of Calling Forms
    Private _CallingNode As LinkNode


    Private _IsSaved As Boolean 'added for the message save confirm
    ''' <summary>
    ''' Both arrays are Nothing until they are assigned. UBound or For Each on them throws until
    ''' then, so check for Nothing before reading them.
    ''' </summary>
    Private _PERSTransData() As RETSYS.D_PERS_TRANS
    Private _tempPERSTransData() As RETSYS.D_PERS_TRANS
    ''' <summary>
    ''' A Visual Basic Collection is indexed from 1, unlike the zero-based arrays next to it.
    ''' Item(0) throws.
    ''' </summary>
    Private _RetMasterRecs As Collection 'of D_RET_MASTER
    Private _RetMasters() As RETSYS.D_RET_MASTER
    Private _MTransCtlRec As RETSYS.M_TRANS_CTL


    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    ''' <summary>
    ''' This field is not WithEvents, so no Handles clause can target it. Any handler must be
    ''' attached with AddHandler.
    ''' </summary>
    Private tspProgress As ToolStripProgressBar
    Private _IsSearching As Boolean     'ADD FOR SEARCHING
    Private _IsProcessing As Boolean    'TRUE WILL DISABLE CASES WHERE THE USER CAN CHANGE CONTROLS, DELETE ROWS, ETC.
    Private _ShowInactive As Boolean
    Private _AddingRows As Boolean
    'to hold loaded current participant appointment data
    Private _CurrentPAs() As GlobalServerCalls.DPERSAPPT

    ''' <summary>
    ''' A Dictionary(Of String, ...) created without a comparer matches keys by ordinal,
    ''' case-sensitive comparison. Add throws ArgumentException on a key already present, while
    ''' assigning through the indexer replaces the existing entry.
    ''' </summary>
    Private _OriginalDic As Dictionary(Of String, RETSYS.M_TRANS_CTL)

    Private _StopSearching_Clicked As Boolean

    ''' <summary>
    ''' Being Shared, this one counter is common to every open copy of this form. The initializer
    ''' runs once for the type, not once per form.
    ''' </summary>
    Private Shared _InstanceCount As Integer = 0
#End Region

End Class
