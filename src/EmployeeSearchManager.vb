''' <summary>
''' The fields an employee search shows beyond name and ID: the permanent ones of every search row
''' (EMP_DATA) and the additional fields a district may configure, which the server appends to each
''' row. No additional fields are configured here, so searches return plain EMP_DATA rows.
''' </summary>
Public Module EmployeeSearchManager

#Region "Enums"
    Public Enum FieldDataType
        Alphanumeric = 0
        Numeric = 1
    End Enum
#End Region

#Region "Properties"
    ''' <summary>
    ''' True when any additional field is enabled; callers then read the employees again with them.
    ''' </summary>
    Public ReadOnly Property IsAdditionalFieldsConfigurationEnabled As Boolean
        Get
            Return EmployeeSearchFieldsInfo.GlobalEmployeeSearchFieldsInfo.EnabledAdditionalFieldDefs.Length > 0
        End Get
    End Property
#End Region

#Region "Field Definitions"
    ''' <summary>
    ''' A field of a search row: its ID and data type.
    ''' </summary>
    Public Class FieldInfo
        Public FieldID As String
        Public FieldType As FieldDataType
    End Class

    ''' <summary>
    ''' A search field as a grid column; sorts by DisplayOrder.
    ''' </summary>
    Public Class EmployeeSearchFieldDef
        Inherits FieldInfo
        Implements IComparable

        Public IsAdditionalField As Boolean
        Public CustomColumnHeader As String
        Public IsDisplayed As Boolean = True
        Public DisplayOrder As Integer

        Public Sub New(ByVal id As String, ByVal header As String, ByVal order As Integer)
            FieldID = id
            CustomColumnHeader = header
            DisplayOrder = order
        End Sub

        Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
            Return DisplayOrder.CompareTo(CType(obj, EmployeeSearchFieldDef).DisplayOrder)
        End Function
    End Class

    Public Class EmployeeSearchFieldsInfo
        Public Shared ReadOnly GlobalEmployeeSearchFieldsInfo As New EmployeeSearchFieldsInfo

        ''' <summary>
        ''' The columns after the SSN column of a search grid (grid columns 6 to 13), in order.
        ''' </summary>
        Public ReadOnly PermanentFieldDefs() As EmployeeSearchFieldDef = {
            New EmployeeSearchFieldDef("GENDER", "G", 0),
            New EmployeeSearchFieldDef("EMPTYPE", "Ty", 1),
            New EmployeeSearchFieldDef("WORKLOC", "Site", 2),
            New EmployeeSearchFieldDef("BU", "BU", 3),
            New EmployeeSearchFieldDef("RC", "RC", 4),
            New EmployeeSearchFieldDef("LG", "LG", 5),
            New EmployeeSearchFieldDef("TERMDATE", "Terminated", 6),
            New EmployeeSearchFieldDef("WORKPHONE", "Work Phone", 7)}

        Public EnabledAdditionalFieldDefs() As EmployeeSearchFieldDef = {}
        Public UnusedAdditionalFieldDefs() As EmployeeSearchFieldDef = {}

        Public ReadOnly Property EnabledFieldDefs() As EmployeeSearchFieldDef()
            Get
                Return PermanentFieldDefs.Concat(EnabledAdditionalFieldDefs).ToArray
            End Get
        End Property

        Public ReadOnly Property EnabledAdditionalFieldIDs() As String()
            Get
                Return EnabledAdditionalFieldDefs.Select(Function(d) d.FieldID).ToArray
            End Get
        End Property
    End Class
#End Region

End Module
