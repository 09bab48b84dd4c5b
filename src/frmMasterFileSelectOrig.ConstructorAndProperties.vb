Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Partial Public Class frmMasterFileSelectOrig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' VB array bounds are upper limits, so each array holds 21 slots, indexes 0 through 20, kept
    ''' side by side.
    ''' </summary>
    Private arrayEntryFound(20) As Boolean
    Private arrayEntryValue(20) As String


#Disable Warning BC42303 ' Only one XML comment block is allowed per language element
    ''' <summary>
    ''' Constructor method for frmMasterFileSelectOrig.
    ''' </summary>
    ''' <param name="CallingForm"></param>
    ''' <param name="MFType"></param>
    ''' <param name="UseOnlyExistingCodes"></param>
    ''' <remarks></remarks>
#Enable Warning BC42303 ' Only one XML comment block is allowed per language element
    ''' <summary>
    ''' UseOnlyExistingCodes defaults to True when the caller omits it.
    ''' </summary>
    Public Sub New(ByVal CallingForm As String, ByVal MFType As String, Optional ByVal UseOnlyExistingCodes As Boolean = True)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    booUseOnlyExistingCodes = UseOnlyExistingCodes
    ' Add any initialization after the InitializeComponent() call.
        strCallingForm = LCase(CallingForm)
        strMFType = LCase(MFType)

    End Sub
#Disable Warning BC42303 ' Only one XML comment block is allowed per language element
    ''' <summary>
    ''' The _XDSCB (MyXDSCallBack object)
    ''' </summary>
    ''' <remarks></remarks>
#Enable Warning BC42303 ' Only one XML comment block is allowed per language element
    Private WithEvents _XDSCB As New MyXDSCallBack

#Disable Warning BC42303 ' Only one XML comment block is allowed per language element
    ''' <summary>
    ''' Code sorting options.
    ''' </summary>
    ''' <remarks></remarks>
#Enable Warning BC42303 ' Only one XML comment block is allowed per language element
    ''' <summary>
    ''' With both flags False, neither code nor description sorting is selected until one is set.
    ''' </summary>
    Dim booSortByCode As Boolean = False
    Dim booSortByDesc As Boolean = False

#Region "Properties"
    Public Property RetSysCodes() As String
        Get
            ' The getter passes the stored value through a length-10, space-filled formatter, so
            ' what is read back can differ from what was set.
            RetSysCodes = CoreRoutines.GetFixedLengthString(_RetSysCodes, 10, " "c, True)

        End Get
        Set(ByVal Value As String)
            _RetSysCodes = Value
        End Set
    End Property

#End Region
End Class
