' Declares the fields of a Windows form that shows records in a grid. It holds toolbar and
' context-menu controls, a gender combo box, thirty-eight grid column fields and one integer
' constant for each column's position. The remaining fields keep per-instance state: the form
' mode, the employee being viewed, lookup tables and sorted dictionaries, and Boolean flags for
' loading, editing, searching and saving. The constants let the form's code reach grid cells by
' index rather than by column name.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.GlobalServerCalls
Imports TELTANORSystem.TELTANORNetBase.TELTANORDateTimeFuncs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmCARTCTL
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these controls are declared WithEvents, the form's methods can attach to their
    ''' events through Handles clauses instead of AddHandler calls.
    ''' </summary>
    Friend WithEvents tsbNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip_MessagePanel As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsMessagePanel_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsMessagePanel_Clear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents qcboGender As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' The columns are declared in the same order as the index constants below, running from
    ''' colPseudo at 0 to RealAuditTime at 37. Changed and RealAuditTime keep their names without
    ''' the col prefix.
    ''' </summary>
    Friend WithEvents colPseudo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatDed1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatDed2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatDed3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatDed4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colRetBase As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEarnings As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colUserNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSeqNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colListType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayType1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayType2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayType3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayType4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayType5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayType6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayType7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayType8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayType9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayType10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayType11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayType12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayType13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayType14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayType15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayType16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayType17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayType18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayType19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPayType20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Changed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RealAuditTime As System.Windows.Forms.DataGridViewTextBoxColumn


    ''' <summary>
    ''' Each constant is a column's zero-based position, and the values run without gaps from 0 to
    ''' 37. Inserting, removing or reordering a grid column means shifting every later constant, or
    ''' index-based cell reads will land on the wrong column.
    ''' </summary>
    Private Const _C_COLPSEUDOINDEX As Int32 = 0
    Private Const _C_COLACINDEX As Int32 = 1
    Private Const _C_COLPCINDEX As Int32 = 2
    Private Const _C_COLCCINDEX As Int32 = 3
    ''' <summary>
    ''' The four StatDed columns sit at consecutive positions, so StatDedN is at N plus 3. For
    ''' example, StatDed3 is at 6.
    ''' </summary>
    Private Const _C_COLSTATDED1INDEX As Int32 = 4
    Private Const _C_COLSTATDED2INDEX As Int32 = 5
    Private Const _C_COLSTATDED3INDEX As Int32 = 6
    Private Const _C_COLSTATDED4INDEX As Int32 = 7
    Private Const _C_COLRETBASEINDEX As Int32 = 8
    Private Const _C_COLEARNINGSINDEX As Int32 = 9
    Private Const _C_COLUSERNOTEINDEX As Int32 = 10
    Private Const _C_COLSEQNOINDEX As Int32 = 11
    Private Const _C_COLLISTTYPEINDEX As Int32 = 12
    ''' <summary>
    ''' The twenty pay-type columns follow the list type column, so PayTypeN is at N plus 12.
    ''' PayType1 is 13, PayType5 is 17 and PayType20 is 32.
    ''' </summary>
    Private Const _C_COLPAYTYPE1INDEX As Int32 = 13
    Private Const _C_COLPAYTYPE2INDEX As Int32 = 14
    Private Const _C_COLPAYTYPE3INDEX As Int32 = 15
    Private Const _C_COLPAYTYPE4INDEX As Int32 = 16
    Private Const _C_COLPAYTYPE5INDEX As Int32 = 17
    Private Const _C_COLPAYTYPE6INDEX As Int32 = 18
    Private Const _C_COLPAYTYPE7INDEX As Int32 = 19
    Private Const _C_COLPAYTYPE8INDEX As Int32 = 20
    Private Const _C_COLPAYTYPE9INDEX As Int32 = 21
    Private Const _C_COLPAYTYPE10INDEX As Int32 = 22
    Private Const _C_COLPAYTYPE11INDEX As Int32 = 23
    Private Const _C_COLPAYTYPE12INDEX As Int32 = 24
    Private Const _C_COLPAYTYPE13INDEX As Int32 = 25
    Private Const _C_COLPAYTYPE14INDEX As Int32 = 26
    Private Const _C_COLPAYTYPE15INDEX As Int32 = 27
    Private Const _C_COLPAYTYPE16INDEX As Int32 = 28
    Private Const _C_COLPAYTYPE17INDEX As Int32 = 29
    Private Const _C_COLPAYTYPE18INDEX As Int32 = 30
    Private Const _C_COLPAYTYPE19INDEX As Int32 = 31
    Private Const _C_COLPAYTYPE20INDEX As Int32 = 32
    ''' <summary>
    ''' The audit group starts right after PayType20, and Changed at 36 and RealAuditTime at 37
    ''' close the range, for 38 columns in all.
    ''' </summary>
    Private Const _C_COLAUDITIDINDEX As Int32 = 33
    Private Const _C_COLAUDITDATEINDEX As Int32 = 34
    Private Const _C_COLAUDITTIMEINDEX As Int32 = 35
    Private Const _C_COLCHANGEDINDEX As Int32 = 36
    Private Const _C_COLREALAUDITTIMEINDEX As Int32 = 37



    ''' <summary>
    ''' Because this field is declared WithEvents, events raised by the assigned frmCARTCTLEdit can
    ''' be handled in this class. Assigning a new instance unhooks those handlers from the old one
    ''' and hooks them to the new one.
    ''' </summary>
    Private WithEvents _EditForm As frmCARTCTLEdit


    ''' <summary>
    ''' A class-level Dim declares a Private field, so these are visible only inside frmCARTCTL.
    ''' Boolean fields start as False and reference fields start as Nothing until they are assigned.
    ''' </summary>
    Dim _SSNClass As SSNClass
    Dim _MyMode As TELTANOREnumerations.DATA_FORM_MODE
    Dim _MyID As String
    Dim _Header As String
    Dim _IsDirty As Boolean

    Private m_Middle As Single
    Private m_Delta As Single
    Private _HatchColor As Color

    Dim _CurrentEmployee As Employee.EMP_DATA
    Dim _CurrentEmployeePERPAY As Employee
    Dim _CloseCaller As Object
    Dim _CloseCancelled As Boolean
    Dim _IsSaved As Boolean
    Dim _SaveClose As Boolean
    Dim _SSManager As TELTANORStatusStripManager

    ''' <summary>
    ''' This progress bar is not declared WithEvents, so Handles clauses in this class cannot bind
    ''' to its events.
    ''' </summary>
    Dim tspProgress As ToolStripProgressBar
    Dim _CurrentRS As String

    ''' <summary>
    ''' Unlike the other state fields, _IsLoaded is Public, so code outside the form can read or
    ''' change it.
    ''' </summary>
    Public _IsLoaded As Boolean


    Private _ControlRec As RCAControl
    Dim _dtMemberCodes As DataTable
    Dim _dtMemberCodesSortedByName As DataTable

    ''' <summary>
    ''' A SortedDictionary keyed by String enumerates its entries in the default string comparer's
    ''' order. Calling Add with a key that is already present throws an ArgumentException rather
    ''' than replacing the entry.
    ''' </summary>
    Dim _MemberCodesSortedByDescDic As SortedDictionary(Of String, IMasterfileRetriever)
    Dim _sdps() As StatDedProfile


    Dim _dtStatDedsSortedByName As DataTable
    Dim _StatDeds() As StatDedProfile
    ''' <summary>
    ''' This dictionary follows the same ordering and duplicate-key rules as the member-code
    ''' dictionary above, with StatDedProfile values.
    ''' </summary>
    Dim _StatDedDic As SortedDictionary(Of String, StatDedProfile)
    Dim _dtStatDeds As DataTable
    Dim _CanChange As Boolean
    Dim _ItemDirty As Boolean
    Dim _Dirty As Boolean
    Dim _AddingRow As Boolean
    Dim _ChangingRow As Boolean
    Dim _DisplayingData As Boolean
    Dim _GettingRecords As Boolean

    Dim _CurSeqNo As Int32
    Dim _MyLinkNode As LinkNode

    ''' <summary>
    ''' Because this field is Shared, every open frmCARTCTL instance sees one value, and setting it
    ''' from any form changes it for all of them.
    ''' </summary>
    Private Shared _PinkON As Boolean

    Dim _DEFAULTDESC As String

    ''' <summary>
    ''' The field initializer creates a new RetMaster each time a frmCARTCTL is constructed.
    ''' WithEvents lets this class handle the events that object raises.
    ''' </summary>
    Dim WithEvents _RetMaster As New RetMaster
    Dim _RetMasters() As D_RET_MASTER
    ''' <summary>
    ''' This is a Visual Basic Collection, so its positional indexes start at 1 rather than 0,
    ''' unlike the column constants above.
    ''' </summary>
    Dim _RetMasterRecs As Collection

    Dim _IsSearching As Boolean
    Dim _IsProcessing As Boolean


End Class
