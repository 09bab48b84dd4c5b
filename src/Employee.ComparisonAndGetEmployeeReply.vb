' Builds the record data for an employee by chaining server requests, and defines how employees
' are compared, cloned and laid out as fixed-width duplicate-check text. ProcessGetEmployee is a
' reply handler and runs once per server reply. Each reply it recognises is parsed into shared
' fields, and the handler then sends the next request: the base pay record, then PPEX data, then
' emergency data, then a name-history count. After the count reply, it copies everything into
' _GetEmployeeResult. Equality, the = operator and Compare all look only at SSN, while
' EmployeeSorterByName orders EMP_DATA records by their displayed name instead.
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
Imports TELTANORSystem.Messages
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class Employee
    Inherits Person
    Implements IComparer(Of Person)
    Implements ICloneable

#Region "Constants"
    ''' <summary>
    ''' Lays out one employee as a single fixed-width line of text for duplicate checking. The
    ''' columns are 12 for the SSN field, 20 for the last name, 12 for the first name, 2 for the
    ''' middle initial, then the birth date, then 50 filler columns.
    ''' </summary>
    Protected Friend Structure EMPLOYEE_DUPLICATE_CHECK_BUFFER
        ''' <summary>
        ''' The width sum 12+20+12+2+50 is 96, so BUFFERSIZE matches the built line only when the
        ''' date text is eight characters long; it is also just the StringBuilder's starting
        ''' capacity, not a hard limit.
        ''' </summary>
        Public Shared ReadOnly BUFFERSIZE As Integer = 104
        Public DI0SSN As String
        Public LastName As String
        Public FirstName As String
        Public MiddleInitial As String
        Public DOB As Date
        Private RFU As String    'not used

        ''' <summary>
        ''' Each text field is handled the same way: Nothing becomes blanks of the field width, and
        ''' longer text is cut to the width before padding. The cut is assigned back to the field
        ''' itself, so calling ToString on a structure variable shortens the stored values as well.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb = New StringBuilder(BUFFERSIZE)
            With sb
                If DI0SSN Is Nothing Then
                    .Append(Space(12))
                Else
                    If DI0SSN.Length > 12 Then DI0SSN = DI0SSN.Substring(0, 12)
                    .Append(GetFixedLengthString(DI0SSN, 12, CType(Space(1), Char), True))
                End If
                If LastName Is Nothing Then
                    .Append(Space(20))
                Else
                    If LastName.Length > 20 Then LastName = LastName.Substring(0, 20)
                    .Append(GetFixedLengthString(LastName, 20, CType(Space(1), Char), True))
                End If
                If FirstName Is Nothing Then
                    .Append(Space(12))
                Else
                    If FirstName.Length > 12 Then FirstName = FirstName.Substring(0, 12)
                    .Append(GetFixedLengthString(FirstName, 12, CType(Space(1), Char), True))
                End If
                If MiddleInitial Is Nothing Then
                    .Append(Space(2))
                Else
                    If MiddleInitial.Length > 2 Then MiddleInitial = MiddleInitial.Substring(0, 2)
                    .Append(GetFixedLengthString(MiddleInitial, 2, CType(Space(1), Char), True))
                End If
                ' The date always starts at column 47, after the 46 fixed columns of the four text
                ' fields.
                .Append(getCCYYMMDDStringFromDate(DOB))
                ' RFU fills the last 50 columns of the line.
                .Append(GetFixedLengthString(RFU, 50, CType(Space(1), Char), True))
            End With
            Return sb.ToString
        End Function
    End Structure
#End Region

#Region " IComparer Interface "

    ''' <summary>
    ''' Two objects are equal only when obj is an Employee with the same SSN. Any other type gives
    ''' False, including a plain Person with a matching SSN, and so does Nothing.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Dim other As Employee = TryCast(obj, Employee)
        If other Is Nothing Then Return False
        Return other.SSN = SSN
    End Function

    ''' <summary>
    ''' Orders any two Person objects by SSN alone and returns -1, 0 or 1, whatever data this
    ''' instance holds. Both arguments must be non-Nothing, because SSN is read from each without a
    ''' check.
    ''' </summary>
    Public Function Compare(x As Person, y As Person) As Integer Implements IComparer(Of Person).Compare
        Dim iResult As Integer

        If x.SSN < y.SSN Then
            iResult = -1
        ElseIf x.SSN = y.SSN Then
            iResult = 0
        Else
            iResult = 1
        End If

        Return iResult

    End Function

#End Region

#Region " ICloneable Interface "
    ''' <summary>
    ''' MemberwiseClone makes a shallow copy, so reference-type fields are shared between the
    ''' original and the clone.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Return MemberwiseClone()
    End Function
#End Region

#Region " Operators "
    ''' <summary>
    ''' Is Nothing is used rather than =, since = here would call this operator again. If either
    ''' side is Nothing the result is False, even when both are Nothing; otherwise only SSN decides.
    ''' </summary>
    Public Shared Operator =(ByVal emp1 As Employee, ByVal emp2 As Employee) As Boolean
        Dim bResult As Boolean

        If emp1 Is Nothing Then
            bResult = False
        ElseIf emp2 Is Nothing Then
            bResult = False
        Else
            bResult = (emp1.SSN = emp2.SSN)
        End If

        Return bResult
    End Operator

    ''' <summary>
    ''' Because = gives False for two Nothing values, &lt;&gt; gives True for them.
    ''' </summary>
    Public Shared Operator <>(ByVal emp1 As Employee, ByVal emp2 As Employee) As Boolean
        Return Not (emp1 = emp2)
    End Operator
#End Region

#Region "Shared Methods"
    ''' <summary>
    ''' Holds one name-history entry per record of the latest name-history reply. It is shared
    ''' across every call and every Employee.
    ''' </summary>
    Private Shared _DEmpNameHist() As D_EMP_NAME_HIST

    Private Shared _WaitingForNameHist As Boolean
    ''' <summary>
    ''' Set by the name-history-count reply; the result-building block at the end of
    ''' ProcessGetEmployee runs only while this is True.
    ''' </summary>
    Private Shared _AllDataReceived As Boolean

    ''' <summary>
    ''' The most recent PPEX and emergency records, kept between separate replies until the final
    ''' block copies them into the result.
    ''' </summary>
    Private Shared _PPEX As M_EMP_PP_EX
    Private Shared _PEmerData As M_EMP_EMER_DATA

    ''' <summary>
    ''' Driven by MH.strCmd, MH.strOption and MH.strStatus. Status "03" means records arrived in
    ''' _SCB.Records, and "04" means none were found. Any other status, or option "30", changes
    ''' nothing and just reaches the final _AllDataReceived check.
    ''' </summary>
    Private Shared Sub ProcessGetEmployee(ByVal sender As Object,
                                          ByRef MH As MessageHeaderNET,
                                          ByVal strInfo As String,
                                          ByVal ServerReqStatus As ServerRequestStatus)

        Dim msgs() As String = Nothing
        Dim bHasNameHistory As Boolean = False

        Select Case MH.strCmd
            Case "04"
                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            Case "03"
                                msgs = _SCB.Records
                                ' An empty reply shows up as a Nothing first element, not as a
                                ' zero-length array, so that element is tested before any parsing.
                                If msgs(LBound(msgs)) Is Nothing Then
                                    _mainForm.DisplayStatus("No perpay records found")
                                    If Not SuppressProgressForEmpData Then
                                    End If
                                    ' A blank record is stored so that the final block still has a
                                    ' PerPay record to read fields from.
                                    _PerPay = New PER_PAY(Nothing)
                                    _WaitingForPPEX = True
                                    _WaitingForPerPay = False
                                    ' Asks for PPEX data next, command "04" option "03". Exit Sub
                                    ' then keeps the final block from running on this reply.
                                    _SearchSocket.SendCommand(New ServerCommandInfo(_SearchSocket.TaskInfo, "04", "03", "00", "N", _SearchSocket.CommandInfo.Message))
                                    Exit Sub
                                Else
                                    _mainForm.DisplayStatus("Perpay records received")
                                    If Not SuppressProgressForEmpData Then
                                    End If
                                    ' Only the first record is parsed; any further records in the
                                    ' reply are ignored.
                                    _PerPay = _PerPay.FromString(msgs(0), _MySocketProxy.ServerDataType)
                                    _WaitingForPPEX = True
                                    _WaitingForPerPay = False
                                    _SearchSocket.SendCommand(New ServerCommandInfo(_SearchSocket.TaskInfo, "04", "03", "00", "N", _SearchSocket.CommandInfo.Message))
                                    Exit Sub
                                End If

                            Case "04"
                                _mainForm.DisplayStatus("No perpay records found")
                                If Not SuppressProgressForEmpData Then
                                End If
                                _PerPay = New PER_PAY(Nothing)
                                _WaitingForPPEX = True
                                _WaitingForPerPay = False
                                _SearchSocket.SendCommand(New ServerCommandInfo(_SearchSocket.TaskInfo, "04", "03", "00", "N", _SearchSocket.CommandInfo.Message))
                                Exit Sub
                            Case Else
                        End Select

                    Case "30"

                    ' The name-history reply leads to the same PPEX request as the pay-record
                    ' reply.
                    Case "51"
                        Select Case MH.strStatus
                            Case "03"
                                msgs = _SCB.Records
                                If msgs(LBound(msgs)) Is Nothing Then
                                    _mainForm.DisplayStatus("No Emp History records found")
                                    If Not SuppressProgressForEmpData Then
                                    End If
                                    ReDim _DEmpNameHist(0)
                                    _WaitingForPPEX = True
                                    _WaitingForNameHist = False
                                    _SearchSocket.SendCommand(New ServerCommandInfo(_SearchSocket.TaskInfo, "04", "03", "00", "N", _SearchSocket.CommandInfo.Message))
                                    Exit Sub
                                Else
                                    _mainForm.DisplayStatus("Emp History records received")
                                    If Not SuppressProgressForEmpData Then
                                    End If
                                    'Used a foreach statement to get around a ReDim issue
                                    Dim idx As Integer = 0
                                    ' The array gets UBound(msgs)+1 elements, one per record; for
                                    ' example, 3 records give UBound 2 and indexes 0 to 2.
                                    ReDim _DEmpNameHist((UBound(msgs))) 'Change redim behavior in VB.NET!!!!
                                    For Each TempItem In msgs
                                        ' The element has to be created first, because FromString
                                        ' is called on the element itself and its result is stored
                                        ' back in the same slot.
                                        _DEmpNameHist(idx) = New D_EMP_NAME_HIST(Nothing) 'Redimmed array elements take a default value of nothing....
                                        _DEmpNameHist(idx) = _DEmpNameHist(idx).FromString(msgs(idx), _MySocketProxy.ServerDataType)
                                        idx += 1
                                    Next
                                    _WaitingForPPEX = True
                                    _WaitingForNameHist = False
                                    _SearchSocket.SendCommand(New ServerCommandInfo(_SearchSocket.TaskInfo, "04", "03", "00", "N", _SearchSocket.CommandInfo.Message))
                                    Exit Sub
                                End If

                            Case "04"
                                _mainForm.DisplayStatus("No Emp History records found")
                                If Not SuppressProgressForEmpData Then
                                End If
                                ' ReDim(0) leaves a one-element array holding a default entry, not
                                ' an empty array.
                                ReDim _DEmpNameHist(0)
                                _WaitingForPPEX = True
                                _WaitingForNameHist = False
                                _SearchSocket.SendCommand(New ServerCommandInfo(_SearchSocket.TaskInfo, "04", "03", "00", "N", _SearchSocket.CommandInfo.Message))
                                Exit Sub
                            Case Else
                        End Select

                    ' PPEX reply; the next request is emergency data, command "04" option "04".
                    Case "03"
                        Select Case MH.strStatus
                            Case "03"
                                msgs = _SCB.Records
                                If msgs(LBound(msgs)) Is Nothing Then
                                    _mainForm.DisplayStatus("No PPEx records found")
                                    If Not SuppressProgressForEmpData Then
                                    End If
                                    _WaitingForPEmerData = True
                                    _WaitingForPPEX = False
                                    ' Both records are blanked, so data from an earlier employee
                                    ' cannot reach the result if the next reply also has no
                                    ' records.
                                    _PEmerData = New M_EMP_EMER_DATA(Nothing)
                                    _PPEX = New M_EMP_PP_EX(Nothing)
                                    _SearchSocket.SendCommand(New ServerCommandInfo(_SearchSocket.TaskInfo, "04", "04", "00", "N", _SearchSocket.CommandInfo.Message))
                                    Exit Sub
                                Else
                                    _mainForm.DisplayStatus("PPEx records received")
                                    If Not SuppressProgressForEmpData Then
                                    End If
                                    _PPEX = _PPEX.FromString(msgs(0), _MySocketProxy.ServerDataType)
                                    _WaitingForPEmerData = True
                                    _WaitingForPPEX = False
                                    ' The emergency record is reset before it is requested, so it
                                    ' stays blank if that reply carries no data.
                                    _PEmerData = New M_EMP_EMER_DATA(Nothing)
                                    _SearchSocket.SendCommand(New ServerCommandInfo(_SearchSocket.TaskInfo, "04", "04", "00", "N", _SearchSocket.CommandInfo.Message))
                                    Exit Sub
                                End If

                            Case "04"
                                _mainForm.DisplayStatus("No PPEx records found")
                                If Not SuppressProgressForEmpData Then
                                End If
                                _WaitingForPEmerData = True
                                _WaitingForPPEX = False
                                _PEmerData = New M_EMP_EMER_DATA(Nothing)
                                _PPEX = New M_EMP_PP_EX(Nothing)
                                _SearchSocket.SendCommand(New ServerCommandInfo(_SearchSocket.TaskInfo, "04", "04", "00", "N", _SearchSocket.CommandInfo.Message))
                                Exit Sub
                            Case Else
                        End Select

                    Case "04"
                        Select Case MH.strStatus
                            Case "03"
                                msgs = _SCB.Records
                                If msgs(LBound(msgs)) Is Nothing Then
                                    _mainForm.DisplayStatus("No Emerdata records found")
                                    If Not SuppressProgressForEmpData Then
                                    End If
                                    _WaitingForHasNameHistory = True
                                    _WaitingForPEmerData = False
                                    _PEmerData = New M_EMP_EMER_DATA(Nothing)
                                    ' After emergency data, command "12" option "01" asks for the
                                    ' name-history count, and the flag _WaitingForHasNameHistory
                                    ' is set.
                                    _SearchSocket.SendCommand(New ServerCommandInfo(_SearchSocket.TaskInfo, "12", "01", "00", "N", _SearchSocket.CommandInfo.Message))
                                    Exit Sub
                                Else
                                    _mainForm.DisplayStatus("Emerdata records received")
                                    If Not SuppressProgressForEmpData Then
                                    End If
                                    _PEmerData = _PEmerData.FromString(msgs(0), _MySocketProxy.ServerDataType)
                                    _WaitingForHasNameHistory = True
                                    _WaitingForPEmerData = False
                                    _SearchSocket.SendCommand(New ServerCommandInfo(_SearchSocket.TaskInfo, "12", "01", "00", "N", _SearchSocket.CommandInfo.Message))
                                    Exit Sub
                                End If

                            Case "04"
                                _mainForm.DisplayStatus("No Emerdata records found")
                                If Not SuppressProgressForEmpData Then
                                End If
                                _WaitingForHasNameHistory = True
                                _WaitingForPEmerData = False
                                _PEmerData = New M_EMP_EMER_DATA(Nothing)
                                _SearchSocket.SendCommand(New ServerCommandInfo(_SearchSocket.TaskInfo, "12", "01", "00", "N", _SearchSocket.CommandInfo.Message))
                                Exit Sub
                            Case Else
                        End Select

                    Case Else
                End Select
            ' Command "12" is the last step. Any answer with status "03" or "04" sets
            ' _AllDataReceived, which lets the result-building block run in this same call.
            Case "12"
                Dim iNew As Integer = 0
                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            'Received Data
                            Case "03"
                                msgs = _SCB.Records
                                If msgs(LBound(msgs)) Is Nothing Then
                                    bHasNameHistory = False
                                Else
                                    Try
                                        ' The first four characters are read as a count. The
                                        ' TryParse result assigned here is replaced two lines
                                        ' below, so only iNew decides the outcome.
                                        bHasNameHistory = Integer.TryParse(msgs(0).Substring(0, 4), iNew)
                                    Catch ex As Exception
                                        ' A record shorter than four characters makes Substring
                                        ' throw an exception; this is caught and the count is
                                        ' treated as zero.
                                        iNew = 0
                                    End Try
                                    ' For example, "0003" gives iNew 3 and True, while "0000",
                                    ' text that is not a number, or a short record gives False.
                                    bHasNameHistory = iNew > 0
                                End If
                                _WaitingForHasNameHistory = False
                                _AllDataReceived = True
                            Case "04"
                                bHasNameHistory = False
                                _WaitingForHasNameHistory = False
                                _AllDataReceived = True
                        End Select
                End Select
        End Select


        If _AllDataReceived Then
            Try
                ' Errors are ignored here, so a handler that was never attached does not stop
                ' result building.
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Catch ex As Exception
            End Try

            _AllDataReceived = True
            ' Lets the window process pending messages before the status text below is shown.
            Application.DoEvents()
            _mainForm.DisplayStatus("Records received. Starting processing..")
            If Not SuppressProgressForEmpData Then
            End If
            With _GetEmployeeResult
                .District = _PerPay.DiSsn
                .ExternalRefNumber = _PerPay.EmpNo
                ' The numeric SSN is turned into text of exactly nine characters with '0' as the
                ' fill character.
                .SSN = GetFixedLengthString(_PerPay.Ssn.ToString, 9, "0", False)
                .Title = _PerPay.Appel
                .LastName = _PerPay.LastName
                .FirstName = _PerPay.FirstName
                .MiddleName = _PerPay.MidInit
                .MiddleInitial = _PerPay.MidInit
                .PreferredName = _PerPay.PrefName
                Dim UDIHome As CONTACTINFO
                UDIHome = New CONTACTINFO
                ' The mailing address comes from the pay record, while the residential address
                ' further down comes from the PPEX record.
                UDIHome.ADDRESS = New ADDRESSINFO() With {.Line1 = _PerPay.Street, .City = _PerPay.City, .ZIP = _PerPay.ZipCode}
                .MailAddress = UDIHome
                ' True only for "Y" in either letter case; any other value, including blank, gives
                ' False.
                .RestrictAddress = CBool(IIf(UCase(_PerPay.RestrictAddr) = "Y", True, False))

                UDIHome = New CONTACTINFO
                ' Both email addresses are taken from the pay record but stored on the residential
                ' contact, not on MailAddress.
                UDIHome.ADDRESS = New ADDRESSINFO() With {.Line1 = _PPEX.Street, .City = _PPEX.City, .ZIP = _PPEX.ZipCode}

                UDIHome.HomeEmail = _PerPay.InetEmailHome
                UDIHome.WorkEmail = _PerPay.InetEmailWork
                .ResidentialAddress = UDIHome

                Dim UDWPhone As PHONEINFO
                ' A zero area code or number becomes an empty string. Other values are formatted
                ' to 3 and 7 characters with '0' as the fill, so area code 12 becomes three
                ' characters.
                UDWPhone = New PHONEINFO With
                {
                    .Number = New PHONENUMBER With
                        {
                            .AreaCode = IIf(_PerPay.AreaCode = 0, "", GetFixedLengthString(_PerPay.AreaCode, 3, "0", True)),
                            .Number = IIf(_PerPay.PhoneNo = 0, "", GetFixedLengthString(_PerPay.PhoneNo, 7, "0", True))
                        }
                }
                ' A phone type that is blank or only spaces is stored as Nothing instead of as
                ' spaces.
                If String.IsNullOrEmpty(Trim(_PerPay.PhoneType)) Then
                    UDWPhone.PhoneType = Nothing
                Else
                    UDWPhone.PhoneType = _PerPay.PhoneType
                End If
                .HomePhone = UDWPhone
                .RestrictPhone = CBool(IIf(UCase(_PerPay.RestrictPhone) = "Y", True, False))

                ' Unlike the home phone, the work phone has an extension, and its type is copied
                ' as it is, without the blank check.
                UDWPhone = New PHONEINFO With
                {
                    .Number = New PHONENUMBER With
                        {
                            .AreaCode =
                                IIf(_PerPay.WorkAreaCode = 0,
                                    "", GetFixedLengthString(_PerPay.WorkAreaCode, 3, "0", True)),
                            .Number =
                                IIf(_PerPay.WorkPhoneNo = 0,
                                    "", GetFixedLengthString(_PerPay.WorkPhoneNo, 7, "0", True)),
                            .Extension = _PerPay.WorkPhoneExt
                        },
                    .PhoneType = _PerPay.WorkPhoneType
                }
                .WorkPhone = UDWPhone

                ' The additional phone comes from the PPEX record, and its type comes from the
                ' Rffu field.
                UDWPhone = New PHONEINFO With
                {
                    .Number = New PHONENUMBER With
                        {
                            .AreaCode =
                                IIf(_PPEX.AddtlAreaCode = 0,
                                    "", GetFixedLengthString(_PPEX.AddtlAreaCode, 3, "0", True)),
                            .Number =
                                IIf(_PPEX.AddtlPhoneNo = 0,
                                    "", GetFixedLengthString(_PPEX.AddtlPhoneNo, 7, "0", True))
                        },
                    .PhoneType = _PPEX.Rffu
                }
                .OtherPhone = UDWPhone
                ' Same split as the addresses: the mailing state comes from the pay record and the
                ' residential state from PPEX.
                .StateMail = _PerPay.State
                .StateResi = _PPEX.State
                .HireDate = _PerPay.HireDate
                .RehireDate = _PerPay.RehireDate
                .OrigDate = _PerPay.OrigHireDate
                .DOB = _PerPay.BirthDate
                .LongBaseDate = _PerPay.LongBaseDate
                .AnnBaseDate = _PerPay.AnnBaseDate
                ' -1 means no TB immunization code was found by the loop below.
                Dim idx As Integer = -1
                ' This finds the first immunization code containing "TB" in any letter case, and
                ' its date becomes TBExDate. If no code matches, TBExDate is left at its default.
                For q As Integer = LBound(_PEmerData.ImmunizeCodes) To UBound(_PEmerData.ImmunizeCodes)
                    If _PEmerData.ImmunizeCodes(q) Is Nothing Then Continue For
                    If UCase(_PEmerData.ImmunizeCodes(q)).Contains("TB") Then
                        idx = q
                        Exit For
                    End If
                Next

                .TerminationReason = _PerPay.TrNo
                .TerminationDate = _PerPay.TermDate
                .OKtoPay = _PerPay.OkToPay
                .ElligibleForRehire = _PerPay.EligibleForRehire
                .SEIDFlag = _PerPay.SeidFlag
                .SEID = _PerPay.Seid
                ' ImmuDates is read at the same index as the matching entry in ImmunizeCodes, so
                ' the two arrays must run in parallel.
                .TBExDate = If(idx < 0, Nothing, _PEmerData.ImmuDates(idx))
                .EVDueDate = _PerPay.EvalDueDate
                .FingerPrintDate = _PerPay.FingerprintDate
                .FingerPrintFlag = _PerPay.FingerprintFlag
                .SeniorityDate = _PerPay.SenDate
                .PSeniorityDate = _PerPay.PrevSenDate
                .MiscDate = _PerPay.MiscDate
                .EmployeeType = _PerPay.EmpType
                .Group = _PerPay.Group
                .Gender = HPSexToGenderInfo(_PerPay.Sex)
                .I9_1 = _PerPay.I9BStat
                .I9_2 = _PerPay.I9CStat

                .BargainingUnit = _PerPay.BuNo
                .Ethnicity = _PerPay.Ethnic
                .RaceEthnic = _PerPay.RaceEthnic
                .Race = _PerPay.Race
                .HispanicLatino = HPYesNoToBoolean(_PerPay.HispanicLatino)

                .ReportCode = _PerPay.RcNo

                ' Fixed indexes 0 to 2, so LcLangCode must hold at least three entries or this
                ' line throws an exception.
                .Lang_1 = _PPEX.LcLangCode(0)
                .Lang_2 = _PPEX.LcLangCode(1)
                .Lang_3 = _PPEX.LcLangCode(2)
                .Citizenship = _PPEX.CitCountry
                .Disabled = HPYesNoToBoolean(_PerPay.Handicapped)
                .Fringe = HPYesNoToBoolean(_PerPay.Fringe)
                .Veteran = HPYesNoToBoolean(_PerPay.Veteran)
                .NoOfDependants = SafeString2Integer(_PerPay.NoDependents)
                .Loyalty = HPYesNoToBoolean(_PerPay.LoyaltyOath)

                ' bHasNameHistory is a local variable; it reaches the result only because this
                ' block runs in the same call as the "12" reply that set it.
                .HasNameHistory = bHasNameHistory

                ' The parsed records are attached in full, so callers can read fields that are not
                ' copied above.
                .PPPerpayData = _PerPay
                .PPEXData = _PPEX
                .PEmerData = _PEmerData

            End With
            _mainForm.DisplayStatus("Completed processing. Returning to caller")
            If Not SuppressProgressForEmpData Then
            End If
            ' In this handler, _IsProcessing is cleared only at this point, after every result
            ' field has been set.
            _IsProcessing = False
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Orders EMP_DATA records by the text getDisplayedName returns for each one, not by SSN.
    ''' </summary>
    Friend Class EmployeeSorterByName
        Implements IComparer(Of EMP_DATA)

        Public Function Compare(x As EMP_DATA, y As EMP_DATA) As Integer Implements IComparer(Of EMP_DATA).Compare
            Dim s1 As String = Employee.getDisplayedName(x)
            Dim s2 As String = Employee.getDisplayedName(y)

            ' String.Compare is culture-aware and case-sensitive, and a Nothing name sorts before
            ' any other string.
            Return String.Compare(s1, s2)
        End Function
    End Class
End Class
