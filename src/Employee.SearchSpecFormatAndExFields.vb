' Turns an employee search request into one fixed-width text string, and declares a wider search
' request class. EMPLOYEE_SEARCH_SPEC.ToString first writes a header: search type, district,
' category, a 40-wide value, term flag, coverage and fiscal year. For every search type except
' search by employee ID, it then adds a long tail of padded criteria in a fixed order. Each tail
' criterion goes through GetFixedLengthString with its own width and a space fill, so a field's
' position depends on the lengths of everything written before it. EMPLOYEE_SEARCH_SPEC_EX holds
' the same single-value dates, address and tax fields as public members, but swaps most single
' codes for an operator plus an array of codes.
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Partial Public Class Employee
    Inherits Person
    Implements IComparer(Of Person)
    Implements System.ICloneable

    'continuation of Employee.vb, but divided to make it easier and faster to edit

    'Public Structures for EEFile
    Partial Protected Friend Structure EMPLOYEE_SEARCH_SPEC
        'SearchType 1 and 2 use these fields

        Public Overloads Function ToString(ByVal forServerCall As Boolean) As String
            ' One StringBuilder is filled by consecutive Append calls, so the order of those calls
            ' is the record layout. Moving, adding or resizing any Append shifts every later
            ' field, and whatever parses this string must change to match. Enum fields go through
            ' their ...ToString helpers and text fields go through GetFixedLengthString with a
            ' space pad character.
            With New System.Text.StringBuilder
                .Append(SearchTypeToString(SearchType))
                ' District is copied into a local so the substitution below doesn't alter the
                ' structure's own field.
                Dim s As String = District
                ' Only for a server call, and only when the value equals " a", is it sent as " A".
                ' Any other district, such as " b", and every district when forServerCall is
                ' False, passes through unchanged.
                If forServerCall AndAlso (s = " a") Then s = " A"
                ' District is appended without padding, so its own length decides where every
                ' later field starts.
                .Append(s)
                .Append(SearchCategoryToString(SearchCategory))
                'the ` used to build data is an invalid character 
                .Append(GetFixedLengthString(Value, 40, CType(Space(1), Char), True))
                ' The flag is converted to text first so it can be swapped: for a server call a
                ' "-" goes out as a single space, while the non-server form keeps the "-".
                Dim t As String = TermFlagToString(TermFlag)
                If forServerCall AndAlso (t = "-") Then t = Space(1)
                .Append(t)
                .Append(SearchCoverageToString(SearchCoverage))
                ' FiscalYear, like District, is appended as-is with no width enforced here.
                .Append(FiscalYear)
                ' Search by employee ID stops after the fiscal year, so none of the tail criteria
                ' are written and changing them has no effect for that search type.
                If SearchType = EMP_SEARCH_TYPE.SEARCH_BY_EMPLOYEEID Then
                    ' The string returned here holds only the header.
                    Return .ToString 'just the part above is used for this search type
                End If
                'gender
                .Append(GetFixedLengthString(GenderInfoToString(Gender), 1, CType(Space(1), Char), True))
                ' From here to the end every field has an explicit width. The widths add up to 497
                ' characters: 7 for gender, employee type and work location, 250 for the date
                ' ranges, 26 for the codes, and so on.
                .Append(GetFixedLengthString(EmpType, 2, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(WorkLocation, 4, CType(Space(1), Char), True))
                ' Each date range is a Start/End pair appended back to back. Full dates get 10
                ' characters each, so a range takes 20.
                .Append(GetFixedLengthString(HireDateStart, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(HireDateEnd, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(RehireDateStart, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(RehireDateEnd, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(OrigDateStart, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(OrigDateEnd, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(BirthDateStart, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(BirthDateEnd, 10, CType(Space(1), Char), True))
                ' The month-day (MD) pairs get 5 characters each, 10 per range. There are three
                ' such ranges, for birth, long base and anniversary, giving 30, against 220 for
                ' the eleven full-date ranges.
                .Append(GetFixedLengthString(BirthDateMDStart, 5, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(BirthDateMDEnd, 5, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(LongBaseDateStart, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(LongBaseDateEnd, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(LongBaseDateMDStart, 5, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(LongBaseDateMDEnd, 5, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(AnniversaryBaseDateStart, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(AnniversaryBaseDateEnd, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(AnniversaryBaseDateMDStart, 5, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(AnniversaryBaseDateMDEnd, 5, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(TBExpirationDateStart, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(TBExpirationDateEnd, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(EvalDueDateStart, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(EvalDueDateEnd, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(SeniorityDateStart, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(SeniorityDateEnd, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(PSenirotyDateStart, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(PSeniorityDateEnd, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(MiscDateStart, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(MiscDateEnd, 10, CType(Space(1), Char), True))
                ' Single code fields take 26 characters together: job code 6, job category 4, pay
                ' location 4, retirement system 2, pay code 2, control group 4, report code 2,
                ' bargaining unit 2.
                .Append(GetFixedLengthString(JobCode, 6, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(JobCategory, 4, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(PayLocation, 4, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(RetirementSystem, 2, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(PayCode, 2, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(ControlGroup, 4, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(ReportCode, 2, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(BargainingUnit, 2, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(FingerPrintDateStart, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(FingerPrintDateEnd, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(EthnicCode, 2, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(BankTRType, 2, CType(Space(1), Char), True))
                ' Address block: street 30, city 18, state 2, zip 10, which is 60 characters. The
                ' phone parts that follow add 30 more: home area code 3, phone 7, work area code
                ' 3, work phone 7, extension 10.
                .Append(GetFixedLengthString(EmplStreetAddress, 30, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(EmplCity, 18, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(EmplState, 2, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(EmplZip, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(EmplHomeAreaCode, 3, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(EmplPhoneNumber, 7, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(EmplWorkAreaCode, 3, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(EmplWorkPhoneNumber, 7, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(EmplWorkExtension, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(LastCheckDateStart, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(LastCheckDateEnd, 10, CType(Space(1), Char), True))
                ' Five tax authority groups follow in order 1 to 5. Each is written as status 1,
                ' exemption start 2, exemption end 2, exempt code 1, so every group takes 6
                ' characters and the whole block 30.
                .Append(GetFixedLengthString(TaxAuthorityStatusCode_1, 1, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(TaxAuthorityExemptionStartCode_1, 2, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(TaxAuthorityExemptionEndCode_1, 2, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(taxAuthorityExemptionExempCode_1, 1, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(TaxAuthorityStatusCode_2, 1, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(TaxAuthorityExemptionStartCode_2, 2, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(TaxAuthorityExemptionEndCode_2, 2, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(taxAuthorityExemptionExempCode_2, 1, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(TaxAuthorityStatusCode_3, 1, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(TaxAuthorityExemptionStartCode_3, 2, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(TaxAuthorityExemptionEndCode_3, 2, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(taxAuthorityExemptionExempCode_3, 1, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(TaxAuthorityStatusCode_4, 1, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(TaxAuthorityExemptionStartCode_4, 2, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(TaxAuthorityExemptionEndCode_4, 2, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(taxAuthorityExemptionExempCode_4, 1, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(TaxAuthorityStatusCode_5, 1, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(TaxAuthorityExemptionStartCode_5, 2, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(TaxAuthorityExemptionEndCode_5, 2, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(taxAuthorityExemptionExempCode_5, 1, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(LeaveGroup, 2, CType(Space(1), Char), True))
                ' DistrictFilter is a separate one-character field near the end, apart from the
                ' unpadded District in the header.
                .Append(GetFixedLengthString(DistrictFilter, 1, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(TerminationDateStart, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(TerminationDateEnd, 10, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(TerminationReasonCode, 2, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(BankABANumber, 10, CType(Space(1), Char), True))
                ' EmpID is written in the tail with width 4, followed by RFU at 11, which closes
                ' the layout.
                .Append(GetFixedLengthString(EmpID, 4, CType(Space(1), Char), True))
                .Append(GetFixedLengthString(RFU, 11, CType(Space(1), Char), True))
                Return .ToString
            End With
        End Function

    End Structure

    Partial Protected Friend Class EMPLOYEE_SEARCH_SPEC_EX
        Implements System.ICloneable
        ''' <summary>
        ''' Shared and ReadOnly, so the value 1201 is the same for every instance and can't be
        ''' reassigned after type initialization.
        ''' </summary>
        Public Shared ReadOnly BUFFERSIZE As Integer = 1201
        ''' <summary>
        ''' These header fields have the same names and types as the values
        ''' EMPLOYEE_SEARCH_SPEC.ToString writes before its early return.
        ''' </summary>
        Public SearchType As EMP_SEARCH_TYPE
        Public District As String
        Public SearchCategory As EMP_SEARCH_CATEGORY
        Public Value As String
        Public TermFlag As EMP_TERM_FLAG
        Public SearchCoverage As EMP_SEARCH_COVERAGE
        Public FiscalYear As String
        'SearchType 1 and 2 use these fields
        Public Gender As GENDERINFO
        ''' <summary>
        ''' Where the plain structure sends one EmpType code, this class holds a SearchOperator plus
        ''' an array of employee types. The same operator-and-array pairing recurs below for work
        ''' locations, job codes and categories, pay locations, retirement systems, pay codes,
        ''' control groups, report codes, bargaining units and more.
        ''' </summary>
        Public EmpTypeOperator As SearchOperator
        Public EmpTypes() As String
        Public WorkLocOperator As SearchOperator
        Public WorkLocations() As String
        ''' <summary>
        ''' Date criteria stay as paired Start/End strings, matching the range fields of the plain
        ''' structure.
        ''' </summary>
        Public HireDateStart As String
        Public HireDateEnd As String
        Public RehireDateStart As String
        Public RehireDateEnd As String
        Public OrigDateStart As String
        Public OrigDateEnd As String
        Public BirthDateStart As String
        Public BirthDateEnd As String
        ''' <summary>
        ''' The MD pairs are kept apart from the full-date pairs, as they are in the plain
        ''' structure, where they use a 5-character width instead of 10.
        ''' </summary>
        Public BirthDateMDStart As String
        Public BirthDateMDEnd As String
        Public LongBaseDateStart As String
        Public LongBaseDateEnd As String
        Public LongBaseDateMDStart As String
        Public LongBaseDateMDEnd As String
        Public AnniversaryBaseDateStart As String
        Public AnniversaryBaseDateEnd As String
        Public AnniversaryBaseDateMDStart As String
        Public AnniversaryBaseDateMDEnd As String
        Public TBExpirationDateStart As String
        Public TBExpirationDateEnd As String
        Public EvalDueDateStart As String
        Public EvalDueDateEnd As String
        Public SeniorityDateStart As String
        Public SeniorityDateEnd As String
        Public PSenirotyDateStart As String
        Public PSeniorityDateEnd As String
        Public MiscDateStart As String
        Public MiscDateEnd As String
        Public JobCodeOperator As SearchOperator
        Public JobCodes() As String
        Public JobCatOperator As SearchOperator
        Public JobCats() As String
        Public PayLocOperator As SearchOperator
        Public PayLocs() As String
        Public RetSysOperator As SearchOperator
        Public RetSys() As String
        Public PayCodeOperator As SearchOperator
        Public PayCodes() As String
        Public CtrlGroupOperator As SearchOperator
        Public CtrlGroups() As String
        Public RepCodeOperator As SearchOperator
        Public RepCodes() As String
        Public BUOperator As SearchOperator
        Public BU() As String
        Public FingerPrintDateStart As String
        Public FingerPrintDateEnd As String
        Public EthnicOperator As SearchOperator
        Public EthnicCodes() As String
        Public BankTROperator As SearchOperator
        Public BankTRCodes() As String
        ''' <summary>
        ''' Address and phone parts remain single strings rather than operator-and-array pairs.
        ''' </summary>
        Public EmplStreetAddress As String
        Public EmplCity As String
        Public EmplState As String
        Public EmplZip As String
        Public EmplHomeAreaCode As String
        Public EmplPhoneNumber As String
        Public EmplWorkAreaCode As String
        Public EmplWorkPhoneNumber As String
        Public EmplWorkExtension As String
        Public LastCheckDateStart As String
        Public LastCheckDateEnd As String
        ''' <summary>
        ''' The five tax authority groups mirror the plain structure's fields one to one, each group
        ''' numbered 1 to 5 with status, exemption start, exemption end and exempt code.
        ''' </summary>
        Public TaxAuthorityStatusCode_1 As String
        Public TaxAuthorityExemptionStartCode_1 As String
        Public TaxAuthorityExemptionEndCode_1 As String
        Public taxAuthorityExemptionExempCode_1 As String
        Public TaxAuthorityStatusCode_2 As String
        Public TaxAuthorityExemptionStartCode_2 As String
        Public TaxAuthorityExemptionEndCode_2 As String
        Public taxAuthorityExemptionExempCode_2 As String
        Public TaxAuthorityStatusCode_3 As String
        Public TaxAuthorityExemptionStartCode_3 As String
        Public TaxAuthorityExemptionEndCode_3 As String
        Public taxAuthorityExemptionExempCode_3 As String
        Public TaxAuthorityStatusCode_4 As String
        Public TaxAuthorityExemptionStartCode_4 As String
        Public TaxAuthorityExemptionEndCode_4 As String
        Public taxAuthorityExemptionExempCode_4 As String
        Public TaxAuthorityStatusCode_5 As String
        Public TaxAuthorityExemptionStartCode_5 As String
        Public TaxAuthorityExemptionEndCode_5 As String
        Public taxAuthorityExemptionExempCode_5 As String
        ''' <summary>
        ''' From the leave groups onward, most criteria again pair a SearchOperator with a code
        ''' array.
        ''' </summary>
        Public LGOperator As SearchOperator
        Public LGCodes() As String
        ''' <summary>
        ''' DistrictFilter and BankABANumber stay single strings here, as in the plain structure.
        ''' </summary>
        Public DistrictFilter As String
        Public TerminationDateStart As String
        Public TerminationDateEnd As String
        ''' <summary>
        ''' Termination reason codes become a list with an operator, where the plain structure has a
        ''' single TerminationReasonCode.
        ''' </summary>
        Public TermOperator As SearchOperator
        Public TermCodes() As String
        Public BankABANumber As String
        ''' <summary>
        ''' Race/ethnic, race, work calendar, salary schedule, pay schedule, stat deduction and DPO
        ''' flag lists appear only in this class, not in the plain structure's layout.
        ''' </summary>
        Public RaceEthnicOperator As SearchOperator
        Public RaceEthnicCodes() As String
        Public RaceOperator As SearchOperator
        Public RaceCodes() As String
        Public WorkCalendarOperator As SearchOperator
        Public WorkCalendars() As String
        Public SalaryScheduleOperator As SearchOperator
        Public SalarySchedules() As String
        Public PayScheduleOperator As SearchOperator
        Public PaySchedules() As String
        Public StatDedOperator As SearchOperator
        Public StatDeds() As String
        Public DPOFlagOperator As SearchOperator
        Public DPOFlags() As String
        ''' <summary>
        ''' These three strings select a payroll by fiscal year, pay name and date paid, and have no
        ''' counterpart in the plain structure.
        ''' </summary>
        Public FYForPayrollSelect As String
        Public PayNameForPayrollSelect As String
        Public DatePaidForPayrollSelect As String
        Public EmpID As String
        ''' <summary>
        ''' Private, so only code inside this class can set or read it.
        ''' </summary>
        Private rfu1 As String

        ''' <summary>
        ''' Voluntary deductions use the same operator-plus-array pairing as the other code lists.
        ''' </summary>
        Public VolDedOperator As SearchOperator
        Public VolDeds() As String

        ''' <summary>
        ''' Private like rfu1, and distinct from the RFU value the plain structure pads to 11
        ''' characters.
        ''' </summary>
        Private RFU As String

    End Class

End Class
