Option Strict Off
Option Explicit On

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Partial Public Class Employee
    Inherits Person

    'continuation of Employee.vb: the employee's data, the EMP_DATA conversions and the employee
    'list requests (HRE.HRELSX 03.04 / 03.05 / 03.06, beside 03.07 in dlgEmployeeListEditor)

#Region "Member Variables"
    ''' <summary>
    ''' The search row this employee was made from; ToStructure starts from it so the fields that
    ''' Employee does not carry (history names, work location, leave group, term flag) survive.
    ''' </summary>
    Private _EmpData As EMP_DATA
    Private _EmerData As M_EMP_EMER_DATA

    ''' <summary>
    ''' Records of the last HRELSX list request, and the record size its reply gave.
    ''' </summary>
    Private Shared _ListRecords As String()
    Private Shared _ListRecordSize As Integer
#End Region

#Region "Constructors"
    Public Sub New(ByVal dist As String, ByVal ssn As String)
        Me.District = dist
        Me.SSN = ssn
    End Sub
#End Region

#Region "Properties"
    Public Property District As String
    Public Property ExternalRefNumber As String
    Public Property Title As String
    Public Property LastName As String
    Public Property FirstName As String
    Public Property MiddleName As String
    Public Property MiddleInitial As String
    Public Property PreferredName As String

    Public Property MailAddress As CONTACTINFO
    Public Property ResidentialAddress As CONTACTINFO
    Public Property RestrictAddress As Boolean
    Public Property HomePhone As PHONEINFO
    Public Property WorkPhone As PHONEINFO
    Public Property OtherPhone As PHONEINFO
    Public Property RestrictPhone As Boolean
    Public Property StateMail As String
    Public Property StateResi As String

    Public Property HireDate As Date
    Public Property RehireDate As Date
    Public Property OrigDate As Date
    Public Property DOB As Date
    Public Property LongBaseDate As Date
    Public Property AnnBaseDate As Date
    Public Property TerminationReason As String
    Public Property TerminationDate As Date
    Public Property TBExDate As Date
    Public Property EVDueDate As Date
    Public Property FingerPrintDate As Date
    Public Property FingerPrintFlag As String
    Public Property SeniorityDate As Date
    Public Property PSeniorityDate As Date
    Public Property MiscDate As Date

    Public Property SEID As String
    Public Property SEIDFlag As String
    Public Property OKtoPay As String
    Public Property ElligibleForRehire As String

    Public Property EmployeeType As String
    Public Property Group As String
    Public Property Gender As GENDERINFO
    Public Property I9_1 As String
    Public Property I9_2 As String
    Public Property BargainingUnit As String
    Public Property Ethnicity As String
    Public Property RaceEthnic As String
    Public Property Race As String
    Public Property ReportCode As String
    Public Property Lang_1 As String
    Public Property Lang_2 As String
    Public Property Lang_3 As String
    Public Property Citizenship As String

    Public Property HispanicLatino As Boolean
    Public Property Disabled As Boolean
    Public Property Fringe As Boolean
    Public Property Veteran As Boolean
    Public Property NoOfDependants As Integer
    Public Property Loyalty As Boolean
    Public Property HasNameHistory As Boolean

    Public Property PPPerpayData As PER_PAY
    Public Property PPEXData As M_EMP_PP_EX

    ''' <summary>
    ''' Written out: an auto-property would declare _PEmerData, which Employee.2 already uses.
    ''' </summary>
    Public Property PEmerData As M_EMP_EMER_DATA
        Get
            Return _EmerData
        End Get
        Set(ByVal value As M_EMP_EMER_DATA)
            _EmerData = value
        End Set
    End Property

    ''' <summary>
    ''' Shows the progress window while GetEmployee and GetEmpDemographic run unless set.
    ''' </summary>
    Protected Friend Shared Property SuppressProgressForEmpData As Boolean

    ''' <summary>
    ''' District (2, zero-filled), "0", SSN: the same 12-character key as EMP_DATA.DI0SSNKey.
    ''' </summary>
    Public ReadOnly Property DI0SSNKey As String
        Get
            Return GetFixedLengthString(District, 2, "0"c, False) & "0" & SSN
        End Get
    End Property
#End Region

#Region "EMP_DATA Conversions"
    Public Shared Function FromStructure(ByVal ed As EMP_DATA) As Employee
        Dim emp As New Employee(ed.District, ed.SSN)
        With emp
            ._EmpData = ed
            .ExternalRefNumber = ed.ExtRef
            .Title = ed.Title
            .LastName = ed.LName
            .FirstName = ed.FName
            .MiddleName = ed.MName
            .MiddleInitial = Left(Trim(ed.MName), 1)
            .PreferredName = ed.PName
            .EmployeeType = ed.EmpType
            .TerminationDate = ed.TermDate
            .TerminationReason = ed.TermReason
            .Gender = ed.Gender
            .WorkPhone = ed.WorkPhone
            .BargainingUnit = ed.BargainingUnit
            .ReportCode = ed.ReportCode
            .SEIDFlag = ed.SEIDFlag
            .SEID = ed.SEID
            .ElligibleForRehire = ed.OKToRehireFlag
            .OKtoPay = ed.OKToPayFlag
        End With
        Return emp
    End Function

    Public Shared Function ToStructure(ByVal emp As Employee) As EMP_DATA
        If emp Is Nothing Then Return New EMP_DATA
        Dim ed As EMP_DATA = emp._EmpData
        With ed
            .District = emp.District
            .SSN = emp.SSN
            .ExtRef = emp.ExternalRefNumber
            .Title = emp.Title
            .LName = emp.LastName
            .FName = emp.FirstName
            .MName = emp.MiddleName
            .PName = emp.PreferredName
            .EmpType = emp.EmployeeType
            .TermDate = emp.TerminationDate
            .TermReason = emp.TerminationReason
            .Gender = emp.Gender
            .WorkPhone = emp.WorkPhone
            .BargainingUnit = emp.BargainingUnit
            .ReportCode = emp.ReportCode
            .SEIDFlag = emp.SEIDFlag
            .SEID = emp.SEID
            .OKToRehireFlag = emp.ElligibleForRehire
            .OKToPayFlag = emp.OKtoPay
        End With
        Return ed
    End Function

    ''' <summary>
    ''' "Last, First M", the same name EMP_DATA sorts by.
    ''' </summary>
    Public Shared Function getDisplayedName(ByVal ed As EMP_DATA) As String
        Dim sName As String = Trim(ed.LName) & ", " & Trim(ed.FName)
        If Not String.IsNullOrEmpty(Trim(ed.MName)) Then sName &= Space(1) & Trim(ed.MName.Substring(0, 1))
        Return sName
    End Function
#End Region

#Region "Employee Lists"
    ''' <summary>
    ''' The user's employee lists (HRELSX 03.05; message d3 + user10; reply 80-character
    ''' EMPLOYEE_LIST headers). Nothing when the user has none.
    ''' </summary>
    Public Shared Function GetEmployeeList(ByRef SearchSocket As TELTANORSocketProxy, ByVal dist As String, ByVal user As String) As EMPLOYEE_LIST()
        Dim recs As String() = GetListRecords(SearchSocket, "05", GetFixedLengthString(dist, 3, "0"c, False) & GetFixedLengthString(user, 10, " "c, True), EMPLOYEE_LIST.BUFFERSIZE)
        If recs Is Nothing Then Return Nothing
        Return recs.Select(Function(r) EMPLOYEE_LIST.FromString(r)).ToArray
    End Function

    ''' <summary>
    ''' The employees of one list (HRELSX 03.06; message d3 + list file name8; reply EMP_DATA rows).
    ''' </summary>
    Public Shared Function GetEmployeesInList(ByRef SearchSocket As TELTANORSocketProxy, ByVal dist As String, ByVal listFile As String) As EMP_DATA()
        Return ToEmpData(GetListRecords(SearchSocket, "06", GetFixedLengthString(dist, 3, "0"c, False) & GetFixedLengthString(listFile, 8, " "c, True), EMP_BUFFER_LENGTH))
    End Function

    ''' <summary>
    ''' The employees of the given DI0SSN keys for a fiscal year (HRELSX 03.04; message yyyy4 +
    ''' requestType2 + count4 + field count2 + field IDs (6 each) + keys (12 each); reply EMP_DATA
    ''' rows, each followed by the requested additional fields).
    ''' </summary>
    Public Shared Function getEmployeeArrayEx(ByRef SearchSocket As TELTANORSocketProxy, ByVal fiscalYear As String, ByVal empKeys As String(), ByVal addlFieldIDs As String(), ByVal requestType As String, ByVal showProgress As Boolean) As EMP_DATA()
        If empKeys Is Nothing OrElse empKeys.Length = 0 Then Return Nothing
        If addlFieldIDs Is Nothing Then addlFieldIDs = New String() {}

        Dim sb As New System.Text.StringBuilder
        With sb
            .Append(GetFixedLengthString(fiscalYear, 4, " "c, True))
            .Append(GetFixedLengthString(requestType, 2, " "c, True))
            .Append(Format(empKeys.Length, "0000"))
            .Append(Format(addlFieldIDs.Length, "00"))
            For Each fieldID As String In addlFieldIDs
                .Append(GetFixedLengthString(fieldID, 6, " "c, True))
            Next
            For Each key As String In empKeys
                .Append(GetFixedLengthString(key, 12, " "c, True))
            Next
        End With

        If showProgress Then TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Retrieving employee(s)..", 50, True, False, 0)
        Return ToEmpData(GetListRecords(SearchSocket, "04", sb.ToString, EMP_BUFFER_LENGTH))
    End Function

    ''' <summary>
    ''' getEmployeeArrayEx for keys of district + "0" + SSN or external reference; invalidIDs gets
    ''' the keys no employee answered (Nothing when all did).
    ''' </summary>
    Public Shared Function getEmployeeArrayNew(ByRef SearchSocket As TELTANORSocketProxy, ByVal fiscalYear As String, ByVal empKeys As String(), ByVal addlFieldIDs As String(), ByRef invalidIDs As String(), ByVal requestType As String, ByVal showProgress As Boolean) As EMP_DATA()
        Dim found As EMP_DATA() = getEmployeeArrayEx(SearchSocket, fiscalYear, empKeys, addlFieldIDs, requestType, showProgress)
        Dim answered As String() = If(found, New EMP_DATA() {}).SelectMany(Function(ed) {ed.DI0SSNKey, Left(ed.DI0SSNKey, 3) & Trim(ed.ExtRef)}).ToArray
        invalidIDs = If(empKeys, New String() {}).Where(Function(k) Not answered.Contains(Trim(k))).ToArray
        If invalidIDs.Length = 0 Then invalidIDs = Nothing
        Return found
    End Function

    ''' <summary>
    ''' Reads the employees again with the enabled additional search fields.
    ''' </summary>
    Public Shared Function UpdateAdditionalPropertiesOfEmployeeArray(ByVal emps As EMP_DATA()) As EMP_DATA()
        If emps Is Nothing OrElse emps.Length = 0 Then Return emps
        Dim keys As String() = emps.Select(Function(ed) ed.DI0SSNKey).ToArray
        Dim updated As EMP_DATA() = getEmployeeArrayEx(_MySocketProxy, getFullYear(TELTANORClass.UserYear), keys, EmployeeSearchManager.EmployeeSearchFieldsInfo.GlobalEmployeeSearchFieldsInfo.EnabledAdditionalFieldIDs, "1 ", False)
        Return If(updated, emps)
    End Function

    ''' <summary>
    ''' Asks for employee SSNs or external reference numbers and finds each in the user's district
    ''' with the employee search (HRELSX 02.04).
    ''' </summary>
    Public Shared Function GetEmployeesByID(ByVal owner As Form, ByVal e As EventArgs) As Employee()
        Dim sIDs As String = InputBox("Enter the SSN or external reference number of each employee, separated by commas or spaces.", TELTANORGlobal.ApplicationFriendlyName)
        If String.IsNullOrEmpty(Trim(sIDs)) Then Return Nothing

        Dim found As New List(Of Employee)
        For Each sID As String In sIDs.Split(New Char() {","c, " "c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
            Dim spec As New EMPLOYEE_SEARCH_SPEC_EX
            With spec
                .SearchType = EMP_SEARCH_TYPE.Simple
                .District = GetFixedLengthString(TELTANORClass.UserDiNo, 2, "0"c, False)
                .SearchCategory = If(sID.Length = 9 AndAlso IsNumeric(sID), EMP_SEARCH_CATEGORY.SearchBySSN, EMP_SEARCH_CATEGORY.SearchByExternalReference)
                .Value = sID
                .TermFlag = EMP_TERM_FLAG.Both
                .SearchCoverage = EMP_SEARCH_COVERAGE.Employees
                .FiscalYear = Right(TELTANORClass.UserYear, 2)
            End With
            Dim results As EMP_DATA() = Search(_MySocketProxy, spec)
            If results IsNot Nothing Then found.AddRange(results.Select(Function(ed) FromStructure(ed)))
        Next
        Return found.ToArray
    End Function
#End Region

#Region "Utility Procedures and Functions"
    ''' <summary>
    ''' Sends one HRE.HRELSX 03.xx request and waits for its records, split by the reply's record
    ''' size (or defaultSize). Nothing when the server has none.
    ''' </summary>
    Private Shared Function GetListRecords(ByRef SearchSocket As TELTANORSocketProxy, ByVal cmdOption As String, ByVal message As String, ByVal defaultSize As Integer) As String()
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = _SuppressProgressForEmpSearch
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessListRecords
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _ListRecords = Nothing
        _ListRecordSize = 0
        _IsSearching = True
        SearchSocket.TaskInfo = New ServerTaskInfo("HRE", "HRELSX", "GENERAL")
        SearchSocket.SendCommand(New ServerCommandInfo(SearchSocket.TaskInfo, "03", cmdOption, "00", "N", message))
        While _IsSearching
            Application.DoEvents()
        End While
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        TELTANORGlobal.CloseProgress()

        If _ListRecords Is Nothing OrElse _ListRecords(0) Is Nothing Then Return Nothing
        Return SplitRecords(_ListRecords, If(_ListRecordSize > 0, _ListRecordSize, defaultSize))
    End Function

    Private Shared Sub ProcessListRecords(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessListRecords
        If MH.strStatus = "03" Then
            _ListRecords = _SCB.Records
            Integer.TryParse(MH.strRec_Size, _ListRecordSize)
        Else
            _mainForm.DisplayStatus(Trim(strInfo))
        End If
        _IsSearching = False
    End Sub

    ''' <summary>
    ''' EMP_DATA of each record's first EMP_BUFFER_LENGTH characters; additional fields are dropped.
    ''' </summary>
    Private Shared Function ToEmpData(ByVal recs As String()) As EMP_DATA()
        If recs Is Nothing Then Return Nothing
        Return recs.Select(Function(r) EMP_DATA.FromString(Mid(r, 1, EMP_BUFFER_LENGTH))).ToArray
    End Function

    ''' <summary>
    ''' The server did not answer: drops every reply handler and releases every wait loop.
    ''' </summary>
    Private Shared Sub HandleTimeout(ByVal sender As Object)
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessEmployeeSearchEx
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetEmployee
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetEmpDemographic
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessListRecords

        _IsSearching = False
        _IsProcessing = False
        _WaitingForPerPay = False
        _WaitingForPPEX = False
        _WaitingForPEmerData = False
        _WaitingForHasNameHistory = False

        _mainForm.DisplayStatus("The server did not respond")
        TELTANORGlobal.CloseProgress()
    End Sub
#End Region

End Class
