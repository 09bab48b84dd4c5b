' Holds the fixed-width record layouts and search option enums nested in Employee.
' EMP_DATA.FromString cuts a positional employee record into fields, converting the termination
' date, gender and work phone through shared helper routines. EMP_DATA values sort by a "Last,
' First M" display name. EMPLOYEE_NAME_HISTORY values sort by LastUsed, newest first.
' EMPLOYEE_LIST.FromString parses an 80-character list header. Both parsers swallow exceptions, so
' a caller gets a partly filled value rather than an error.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines

Partial Public Class Employee
    Inherits Person
    Implements IComparer(Of Person)
    Implements ICloneable

    Public Structure EMP_DATA
        Implements IComparable(Of EMP_DATA)

        ''' <summary>
        ''' Field order here differs from the record layout; FromString reads last name before first
        ''' name, so go by the positions there, not by this declaration order.
        ''' </summary>
        Public District As String
        Public Filler As Char
        Public SSN As String
        Public ExtRef As String
        Public Title As String
        Public FName As String
        Public MName As String
        Public LName As String
        Public PName As String
        Public HFName As String
        Public HMName As String
        Public HLName As String
        Public EmpType As String
        Public TermFlag As String
        Public TermDate As Date
        Public TermReason As String
        Public Gender As GENDERINFO
        Public WorkLocation As String
        Public WorkPhone As PHONEINFO
        ''' <summary>
        ''' Title, byte261_1 and RFU are not read by FromString, so a parsed record leaves them
        ''' Nothing.
        ''' </summary>
        Public byte261_1 As String
        Public BargainingUnit As String
        Public ReportCode As String
        Public LeaveGroup As String
        Public SEIDFlag As String
        Public SEID As String
        Public OKToRehireFlag As String
        Public OKToPayFlag As String
        Public RFU As String

        ''' <summary>
        ''' Positions are 1-based, as Mid uses them: District 1–2, Filler 3, SSN 4–12, ExtRef 13–18,
        ''' then seven 30-character name fields from 19 through 228. The layout ends with
        ''' OKToPayFlag at 285.
        ''' </summary>
        Public Shared Function FromString(ByVal stringData As String) As EMP_DATA
            Dim rslt = New EMP_DATA

            ' If any step throws, fields already assigned keep their values, later ones stay at
            ' their defaults, and the partial record is still returned.
            Try
                rslt.District = Mid(stringData, 1, 2)
                rslt.Filler = CChar(Mid(stringData, 3, 1))
                rslt.SSN = Mid(stringData, 4, 9)
                rslt.ExtRef = Mid(stringData, 13, 6)
                rslt.LName = Mid(stringData, 19, 30)
                rslt.FName = Mid(stringData, 49, 30)
                rslt.MName = Mid(stringData, 79, 30)
                rslt.PName = Mid(stringData, 109, 30)
                rslt.HLName = Mid(stringData, 139, 30)
                rslt.HFName = Mid(stringData, 169, 30)
                rslt.HMName = Mid(stringData, 199, 30)
                rslt.EmpType = Mid(stringData, 229, 2)
                rslt.TermFlag = Mid(stringData, 231, 1)
                rslt.TermDate = DateFromYrMoDyStr(Mid(stringData, 232, 8))
                rslt.TermReason = Mid(stringData, 240, 2)
                rslt.Gender = StringToGenderInfo(Mid(stringData, 242, 1))
                rslt.WorkLocation = Mid(stringData, 243, 4)
                ' The phone is built from three adjacent slices: 3 characters at 247, 7 at 250 and
                ' 10 at 257.
                rslt.WorkPhone = StringToPhoneInfo(Mid(stringData, 247, 3), Mid(stringData, 250, 7), Mid(stringData, 257, 10))
                rslt.BargainingUnit = Mid(stringData, 267, 2)
                rslt.ReportCode = Mid(stringData, 269, 2)
                rslt.LeaveGroup = Mid(stringData, 271, 2)
                rslt.SEIDFlag = Mid(stringData, 273, 1)
                rslt.SEID = Mid(stringData, 274, 10)
                rslt.OKToRehireFlag = Mid(stringData, 284, 1)
                rslt.OKToPayFlag = Mid(stringData, 285, 1)
            Catch ex As Exception

            End Try

            Return rslt
        End Function

        ''' <summary>
        ''' contains the business logic for comparing two employees by name
        ''' </summary>
        ''' <remarks>the substituion of middle with the first initial is arbitrary, but follows our practice</remarks>
        Public Function CompareTo(other As EMP_DATA) As Integer Implements IComparable(Of EMP_DATA).CompareTo
            ' String.Compare here is culture-sensitive and case-sensitive, and works on the built
            ' name, so two records with the same last, first and middle initial compare as equal.
            Return String.Compare(getDisplayedName, other.getDisplayedName)
        End Function

        ''' <summary>
        ''' Builds a name from trimmed fields, so padding is dropped. For example, LName "SMITH   ",
        ''' FName "JOHN" and MName "QUINCY" give "SMITH, JOHN Q". A blank MName adds nothing after
        ''' the first name.
        ''' </summary>
        Private Function getDisplayedName() As String
            With New System.Text.StringBuilder

                .Append(Trim(Me.LName))
                .Append(",")
                .Append(Space(1))
                .Append(Trim(Me.FName))
                ' Trim turns Nothing into an empty string, so this test keeps Substring(0, 1) from
                ' running on a missing or blank middle name.
                If Not String.IsNullOrEmpty(Trim(Me.MName)) Then
                    .Append(Space(1))
                    .Append(Trim(Me.MName.Substring(0, 1)))
                End If

                Return .ToString
            End With

        End Function

        Public ReadOnly Property IsValidEmployee As Boolean
            Get
                ' A record counts as an employee only when its SSN holds something other than
                ' spaces.
                Return Not String.IsNullOrEmpty(Trim(Me.SSN))
            End Get
        End Property

        Public ReadOnly Property DI0SSNKey As String
            Get
                Try
                    ' The key is the district passed through GetFixedLengthString with length 2
                    ' and fill '0'c, then a literal "0", then the SSN as parsed. Any exception
                    ' yields vbNullString, which is Nothing.
                    Return GetFixedLengthString(Me.District, 2, "0"c, False) + "0" + Me.SSN
                Catch ex As Exception
                    Return vbNullString
                End Try
            End Get
        End Property
    End Structure

    ''' <summary>
    ''' contains a change history of employees' names
    ''' </summary>
    <Serializable>
    Public Structure EMPLOYEE_NAME_HISTORY
        Implements IComparable(Of EMPLOYEE_NAME_HISTORY)

        Public LastName As String
        Public FirstName As String
        Public MidInit As String
        Public Type As String
        Public LastUsed As Date
        Public Comment As String
        Public Source As String
        Public AuditID As String
        Public AuditDate As Date
        Public AuditTime As Integer
        Public RecordNumber As String
        Public RFU As String

        ''' <summary>
        ''' compares two employee name history records, by date of last use of name
        ''' </summary>
        ''' <returns>
        ''' -1 when employee name history record is later than other<br />
        ''' 0 when they are equal<br />
        ''' +1 when employee name history record is earlier than other
        ''' </returns>
        Public Function CompareTo(other As EMPLOYEE_NAME_HISTORY) As Integer Implements IComparable(Of EMPLOYEE_NAME_HISTORY).CompareTo
            ' rslt starts at 0, so the three branches only need to set the non-equal cases.
            Dim rslt As Integer
            If (Date.Compare(Me.LastUsed, other.LastUsed) = 0) Then
                rslt = 0
            ElseIf (Date.Compare(Me.LastUsed, other.LastUsed) < 0) Then
                ' The signs are reversed from Date.Compare, so sorting a list of these puts the
                ' most recently used name first.
                rslt = +1
            ElseIf (Date.Compare(Me.LastUsed, other.LastUsed) > 0) Then
                rslt = -1
            End If
            Return rslt
        End Function
    End Structure

    Public Structure EMPLOYEE_LIST

        ''' <summary>
        ''' 80 is the sum of the field widths below: 8+8+30+2+8+8+9+7.
        ''' </summary>
        Public Shared ReadOnly BUFFERSIZE As Integer = 80

        ''' <summary>
        ''' Only Description is set. FromString uses the parameterless default instead, so its
        ''' results do not come from this constructor.
        ''' </summary>
        Public Sub New(desc As String)
            Me.Description = desc
        End Sub

        Public ListFileName As String
        Public ListDefinitionFileName As String
        Public Description As String
        Public ListType As String
        Public DateListCreated As String
        Public TimeListCreated As String
        Public TotalNoOfRecords As String
        Public RFU As String


        Public Shared Function FromString(theString As String) As EMPLOYEE_LIST
            Dim instance = New EMPLOYEE_LIST()
            ' Empty or short input returns an instance whose fields are all Nothing. Callers
            ' cannot tell that from a header with blank fields.
            If String.IsNullOrEmpty(theString) Then Return instance
            If theString.Length < BUFFERSIZE Then Return instance

            Try
                ' Offsets are 0-based here, unlike EMP_DATA's Mid positions. Each field starts
                ' where the previous one ends, and RFU covers the last 7 characters, 73 through
                ' 79.
                instance.ListFileName = theString.Substring(0, 8)
                instance.ListDefinitionFileName = theString.Substring(8, 8)
                instance.Description = theString.Substring(16, 30)
                instance.ListType = theString.Substring(46, 2)
                instance.DateListCreated = theString.Substring(48, 8)
                instance.TimeListCreated = theString.Substring(56, 8)
                instance.TotalNoOfRecords = theString.Substring(64, 9)
                instance.RFU = theString.Substring(73, 7)
            Catch ex As Exception

            End Try

            Return instance
        End Function
    End Structure

    ''' <summary>
    ''' These are filter choices for a search. ActiveOnly and TerminatedOnly restrict by termination
    ''' status, and Both covers either.
    ''' </summary>
    Protected Friend Enum EMP_TERM_FLAG
        ActiveOnly = 0
        TerminatedOnly = 1
        Both = 2
        Unspecified = 3
    End Enum

    ''' <summary>
    ''' Selects the population a search covers; Both = 2 matches the value of Both in EMP_TERM_FLAG.
    ''' </summary>
    Protected Friend Enum EMP_SEARCH_COVERAGE
        Applicants = 0
        Employees = 1
        Both = 2
    End Enum

    ''' <summary>
    ''' The search categories line up with EMP_DATA fields: ExtRef, SSN, LName and FName.
    ''' </summary>
    Protected Friend Enum EMP_SEARCH_CATEGORY
        SearchByExternalReference = 0
        SearchBySSN = 1
        SearchByLastName = 2
        SearchByFirstName = 3
        SearchByAlternateID = 4
    End Enum

    Protected Friend Enum EMP_SEARCH_TYPE
        Simple = 0
        Advanced = 1
        SEARCH_BY_EMPLOYEEID = 2
    End Enum

End Class
