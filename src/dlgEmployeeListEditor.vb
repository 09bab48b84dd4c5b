Imports QSSNETControls
Imports QSSNETControls.TELTANORCustomSearchCriteria
Imports TELTANORSystem.TELTANORDataAccess.DatabaseAndTableDefinitions
Imports TELTANORSystem.TELTANORDataAccess.DB_ColumnDefinitions
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase.Interfaces
Imports TELTANORSystem.TELTANORNetBase.SystemExtensions
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORDataAccess
Imports SolteZa.TELTANOREmployeeResults
Imports SolteZa.TELTANORMultiEmployeeListSelectorNET


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class dlgEmployeeListEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base Form dispose even if disposing the component container
        ' throws; without it the window handle and base resources would leak.
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects may already be finalized, so the component container is released only on an
            ' explicit Dispose.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs last and always, so the container is released before the base form tears
            ' down its handle.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents colExtRef As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' unassigned- all employees not currently existing in a preset list will be placed in Unassigned= static = 0; sort by Employee_LName, Employee_FName
    ''' </summary>
    Public Const ROOTNODE_ID As String = "0"
    ''' <summary>
    ''' This is the display name of the node whose key is ROOTNODE_ID. The ID is the String "0", not
    ''' an Integer, so a key matches only with an exact string comparison. A node key of "00" or a
    ''' numeric 0 would not be taken for the Unassigned node.
    ''' </summary>
    Public Const ROOTNODE_NAME As String = "Unassigned"
    Public Const DEFAULT_COLLECTION_NAME As String = "New Collection"
    Public Const DEFAULT_LIST_NAME As String = "New List"
    ''' <summary>Column indexes of grdResults (ShowSearchResults fills them by index).</summary>
    Private Enum GRDCOL
        grdcolFullName = 2
    End Enum

    ''' <summary>
    ''' Shared, so one value serves every instance of this dialog for the life of the process.
    ''' Creating a new dialog does not reset it; only an explicit assignment does.
    ''' </summary>
    Public Shared WasEditorLoaded As Boolean = False
#Region "Field Declarations"
    ''' <summary>
    ''' Shared, unlike the other flags here. Two open editor dialogs see and overwrite the same
    ''' processing state, so one dialog setting it True affects the other until it is cleared.
    ''' </summary>
    Private Shared _IsProcessing As Boolean
    ''' <summary>
    ''' Instance fields start False in VB, so change tracking is off until code sets this flag.
    ''' </summary>
    Private _listenForChanges As Boolean
    ''' <summary>
    ''' Starts False, so a freshly created dialog reports no unsaved changes until something sets
    ''' it.
    ''' </summary>
    Private _isDirty As Boolean
    Private _mode As TELTANOREnumerations.DATA_FORM_MODE
    'info for this form: since every employee belongs to only one employeelist, keep a DS of employeelist tbl (grouped by collections) + the employee_listC tbl= to place/remove 'checked' employees into the Unassigned list
    ''' <summary>
    ''' Arrays declared this way are Nothing until assigned, not empty. Check for Nothing before
    ''' reading Length or looping.
    ''' </summary>
    Private _currAvailableEmployeeLists() As Employee.EMPLOYEE_LIST   'list of retrieved lists with at least 1 employee per list
    ''' <summary>
    ''' Also Nothing until the first assignment. An empty selection and "never loaded" differ only
    ''' by Nothing versus a zero-length array.
    ''' </summary>
    Private _currEmployeeSet() As Employee.EMP_DATA 'list of checked employees for selected lists (1 or more lists)
    Private _treeEditMode As Boolean
    Private _gridEditMode As Boolean
    ''' <summary>
    ''' Nothing until a list node is made active. Any code reading it before that must allow for
    ''' Nothing.
    ''' </summary>
    Private _currActiveEmployeeListNode As TreeNode
    ''' <summary>
    ''' Nothing until edit-mode selection fills it, as with the other arrays here.
    ''' </summary>
    Private _currSelectedNodesEditMode() As TreeNode
#End Region

    ''' <summary>
    ''' Shared, so all instances of the dialog write to the same result. The value read is whatever
    ''' the most recent update from any instance stored.
    ''' </summary>
    Private Shared _empListUpdateResult As EmployeeListUpdateResult
End Class
