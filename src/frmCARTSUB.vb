' Holds the state of the frmCARTSUB form: its edit mode and identifier, dirty and save flags, the
' selected employee in two representations, two RetirementSubstitues values, master record
' storage, and flags for loading, searching and processing.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Forms
Imports TELTANORSystem.Functions
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Classes
Imports RestClient

Partial Friend Class frmCARTSUB
    Private _MyMode As DATA_FORM_MODE
    Private _MyID As String
    Private _Header As String
    Private _IsDirty As Boolean
    Private _HatchColor As System.Drawing.Color


    ''' <summary>
    ''' The Current Selected Employee
    ''' </summary>
    ''' <remarks></remarks>
    Private _CurrentEmployee As Employee.EMP_DATA
    ''' <summary>
    ''' Held alongside _CurrentEmployee, whose type is the nested EMP_DATA of this Employee type.
    ''' </summary>
    Private _CurrentEmployeePERPAY As Employee

    Private _CloseCaller As Object
    Private _CloseCancelled As Boolean
    Private _IsSaved As Boolean
    Private _SaveClose As Boolean
    Private _SSManager As TELTANORStatusStripManager
    Private tspProgress As ToolStripProgressBar


    Private _CurrentRS As String
    ''' <summary>
    ''' Unlike the other fields, this one is public, so code outside the form can read and set it.
    ''' </summary>
    Public _IsLoaded As Boolean


    Private _RetirementSubstitues As GlobalServerCalls.RetirementSubstitues
    Private _RetirementSubstituesTEMP As GlobalServerCalls.RetirementSubstitues


    Private _CanChange As Boolean
    Private _ItemDirty As Boolean
    ''' <summary>
    ''' Shadows hides any inherited member named _Dirty, so references inside this class reach this
    ''' field.
    ''' </summary>
    Private Shadows _Dirty As Boolean
    Private _AddingRow As Boolean
    Private _ChangingRow As Boolean
    Private _DisplayingData As Boolean
    Private _GettingRecords As Boolean
    Private _CurSeqNo As Integer
    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' Shared means all open instances of this form use one value.
    ''' </summary>
    Private Shared _PinkON As Boolean
    Private LongestItem As Integer
    Private _SetRSColumnWidth As Boolean

    Private _RetMasters As D_RET_MASTER()
    Private _RetMasterRecs As Collection
    Private _IsSearching As Boolean
    Private _IsProcessing As Boolean

End Class
