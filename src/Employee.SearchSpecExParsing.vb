' Turns one fixed-width search-specification string into an EMPLOYEE_SEARCH_SPEC_EX object. The
' constructor first sets every list operator to EQ and fills each code list with space-padded
' entries sized to the record layout. fromString then overwrites those defaults by cutting the
' input at fixed offsets. Each two-character operator code is mapped to its index through
' SearchOPStringToInteger, and each following block is split into equal-width codes. The private
' GetSpaceInitializedArray helpers build or refill those padded arrays, so the constructor must
' run before any list is assigned by index.
Imports SolteZa.TELTANORNetConstants

Partial Public Class Employee
Inherits Person
Implements IComparer(Of Person)
Implements ICloneable

#Region "Enums and Properties"

#Region "EMPLOYEE_SEARCH_SPEC_EX"

    ''' <summary>
    ''' Correspond to the EMPLOYEE_SEARCH_SPEC_EX type in the Employee Modules
    ''' </summary>
    ''' <remarks></remarks>
    Partial Protected Friend Class EMPLOYEE_SEARCH_SPEC_EX
        Implements ICloneable

        ''' <summary>
        ''' Every operator starts as EQ and every code list starts as an array whose entries are all
        ''' spaces. A fresh object is therefore a complete blank specification, and fromString
        ''' returns exactly this when it rejects its input.
        ''' </summary>
        Public Sub New()
            EmpTypeOperator = SearchOperator.EQ
            ' Ten entries of two spaces each; ten times two gives the 20-character EmpTypes block
            ' that fromString later reads from offset 52.
            EmpTypes = GetSpaceInitializedArray(10, 2)
            WorkLocOperator = SearchOperator.EQ
            WorkLocations = GetSpaceInitializedArray(10, 4)
            JobCodeOperator = SearchOperator.EQ
            JobCodes = GetSpaceInitializedArray(10, 6)
            JobCatOperator = SearchOperator.EQ
            JobCats = GetSpaceInitializedArray(10, 4)
            PayLocOperator = SearchOperator.EQ
            PayLocs = GetSpaceInitializedArray(10, 4)
            RetSysOperator = SearchOperator.EQ
            RetSys = GetSpaceInitializedArray(10, 2)
            PayCodeOperator = SearchOperator.EQ
            PayCodes = GetSpaceInitializedArray(10, 2)
            CtrlGroupOperator = SearchOperator.EQ
            CtrlGroups = GetSpaceInitializedArray(10, 4)
            RepCodeOperator = SearchOperator.EQ
            RepCodes = GetSpaceInitializedArray(10, 2)
            BUOperator = SearchOperator.EQ
            BU = GetSpaceInitializedArray(10, 2)
            EthnicOperator = SearchOperator.EQ
            EthnicCodes = GetSpaceInitializedArray(10, 2)
            BankTROperator = SearchOperator.EQ
            ' BankTRCodes and DPOFlags hold only six entries, matching their 12-character blocks
            ' (six codes of two characters); the other lists hold ten.
            BankTRCodes = GetSpaceInitializedArray(6, 2)
            LGOperator = SearchOperator.EQ
            LGCodes = GetSpaceInitializedArray(10, 2)
            TermOperator = SearchOperator.EQ
            TermCodes = GetSpaceInitializedArray(10, 2)
            RaceEthnicOperator = SearchOperator.EQ
            RaceEthnicCodes = GetSpaceInitializedArray(10, 2)
            RaceOperator = SearchOperator.EQ
            RaceCodes = GetSpaceInitializedArray(10, 3)
            WorkCalendarOperator = SearchOperator.EQ
            WorkCalendars = GetSpaceInitializedArray(10, 4)
            SalaryScheduleOperator = SearchOperator.EQ
            SalarySchedules = GetSpaceInitializedArray(10, 2)
            PayScheduleOperator = SearchOperator.EQ
            PaySchedules = GetSpaceInitializedArray(10, 6)
            StatDedOperator = SearchOperator.EQ
            StatDeds = GetSpaceInitializedArray(10, 6)
            DPOFlagOperator = SearchOperator.EQ
            DPOFlags = GetSpaceInitializedArray(6, 2)
            ' rfu1 and RFU are filled with 11 and 44 spaces here, and fromString does not read
            ' them, so they keep this padding after parsing.
            rfu1 = Space(11)
            VolDedOperator = SearchOperator.EQ
            VolDeds = GetSpaceInitializedArray(10, 4)
            RFU = Space(44)
        End Sub

        ''' <summary>
        ''' Maps an operator code to its position in the list EQ, NE, IB, NI, giving 0 to 3; for
        ''' example "IB" returns 2.
        ''' </summary>
        Public Shared Function SearchOPStringToInteger(op As String) As Integer
            Dim orderings = {"EQ", "NE", "IB", "NI"}
            ' Array.IndexOf is an exact, case-sensitive match, so any other text, including two
            ' spaces or a lowercase code, returns -1.
            Return Array.IndexOf(Of String)(orderings, op)
        End Function

        Public Property OriginalSearchType As EMP_SEARCH_TYPE

        ''' <summary>
        ''' Returns a blank default object instead of throwing when the input is Nothing, empty, or
        ''' not exactly BUFFERSIZE characters long. Otherwise it reads every field at a fixed offset
        ''' and width, so all Substring calls below assume the full-length record.
        ''' </summary>
        Public Shared Function fromString(theString As String) As EMPLOYEE_SEARCH_SPEC_EX
            If theString Is Nothing Then Return New EMPLOYEE_SEARCH_SPEC_EX

            If String.IsNullOrEmpty(theString) Then Return New EMPLOYEE_SEARCH_SPEC_EX
            ' The length check is what keeps every later Substring in range; a record one
            ' character short is rejected as a whole rather than partly parsed.
            If theString.Length <> BUFFERSIZE Then Return New EMPLOYEE_SEARCH_SPEC_EX

            ' Starting from a constructed object means the lists already have their fixed sizes,
            ' so the loops below can assign into them by index without resizing.
            Dim theS As EMPLOYEE_SEARCH_SPEC_EX = New EMPLOYEE_SEARCH_SPEC_EX()
            Dim et As String = Nothing
            Dim parts As String() = Nothing

            With theS
                ' Single-character and two-character codes for search type, category, term flag,
                ' coverage and gender go through their String-to-enum converters; the plain text
                ' fields are stored exactly as cut, padding included.
                .SearchType = StringToSearchType(theString.Substring(0, 1))
                .District = theString.Substring(1, 2)
                .SearchCategory = StringToSearchCategory(theString.Substring(3, 2))
                .Value = theString.Substring(5, 40)
                .TermFlag = StringToTermFlag(theString.Substring(45, 1))
                .SearchCoverage = StringToSearchCoverage(theString.Substring(46, 1))
                .FiscalYear = theString.Substring(47, 2)
                .Gender = StringToGenderInfo(theString.Substring(49, 1))
                ' Every coded list uses the same pattern: a two-character operator, then a block
                ' of equal-width codes that starts right after it (here operator at 50–51, codes
                ' at 52–71).
                et = theString.Substring(50, 2)
                ' IIf always evaluates both branches, so SearchOPStringToInteger runs even when EQ
                ' is chosen. A two-character Substring is never empty, so the stored value comes
                ' from the mapping, which is -1 for an unknown code.
                .EmpTypeOperator = IIf(String.IsNullOrEmpty(et), SearchOperator.EQ, SearchOPStringToInteger(et))
                ' The 20 characters are split into two-character pieces, ten in all, one per
                ' EmpTypes entry.
                parts = SplitStringIntoFixedSizeStringArray(theString.Substring(52, 20), 2)
                ' The loop runs to the number of pieces returned, so it writes only as many
                ' entries as the split produced; entries beyond that keep their space padding.
                For i As Integer = 0 To parts.Length - 1
                    .EmpTypes(i) = parts(i)
                Next
                et = theString.Substring(72, 2)
                .WorkLocOperator = IIf(String.IsNullOrEmpty(et), SearchOperator.EQ, SearchOPStringToInteger(et))
                parts = SplitStringIntoFixedSizeStringArray(theString.Substring(74, 40), 4)
                For i As Integer = 0 To parts.Length - 1
                    .WorkLocations(i) = parts(i)
                Next
                ' Full date bounds are 10 characters each and come in start/end pairs laid out
                ' back to back, for example hire dates at 114 and 124.
                .HireDateStart = theString.Substring(114, 10)
                .HireDateEnd = theString.Substring(124, 10)
                .RehireDateStart = theString.Substring(134, 10)
                .RehireDateEnd = theString.Substring(144, 10)
                .OrigDateStart = theString.Substring(154, 10)
                .OrigDateEnd = theString.Substring(164, 10)
                .BirthDateStart = theString.Substring(174, 10)
                .BirthDateEnd = theString.Substring(184, 10)
                ' The MD variants are 5 characters wide, half a full date, and sit between the
                ' 10-character pairs (birth 194 and 199, then long base dates resume at 204).
                .BirthDateMDStart = theString.Substring(194, 5)
                .BirthDateMDEnd = theString.Substring(199, 5)
                .LongBaseDateStart = theString.Substring(204, 10)
                .LongBaseDateEnd = theString.Substring(214, 10)
                .LongBaseDateMDStart = theString.Substring(224, 5)
                .LongBaseDateMDEnd = theString.Substring(229, 5)
                .AnniversaryBaseDateStart = theString.Substring(234, 10)
                .AnniversaryBaseDateEnd = theString.Substring(244, 10)
                .AnniversaryBaseDateMDStart = theString.Substring(254, 5)
                .AnniversaryBaseDateMDEnd = theString.Substring(259, 5)
                .TBExpirationDateStart = theString.Substring(264, 10)
                .TBExpirationDateEnd = theString.Substring(274, 10)
                .EvalDueDateStart = theString.Substring(284, 10)
                .EvalDueDateEnd = theString.Substring(294, 10)
                .SeniorityDateStart = theString.Substring(304, 10)
                .SeniorityDateEnd = theString.Substring(314, 10)
                .PSenirotyDateStart = theString.Substring(324, 10)
                .PSeniorityDateEnd = theString.Substring(334, 10)
                .MiscDateStart = theString.Substring(344, 10)
                .MiscDateEnd = theString.Substring(354, 10)
                et = theString.Substring(364, 2)
                .JobCodeOperator = IIf(String.IsNullOrEmpty(et), SearchOperator.EQ, SearchOPStringToInteger(et))
                ' Job codes are six characters wide: 60 characters divided into widths of 6 gives
                ' ten codes.
                parts = SplitStringIntoFixedSizeStringArray(theString.Substring(366, 60), 6)
                For i As Integer = 0 To parts.Length - 1
                    .JobCodes(i) = parts(i)
                Next
                et = theString.Substring(426, 2)
                .JobCatOperator = IIf(String.IsNullOrEmpty(et), SearchOperator.EQ, SearchOPStringToInteger(et))
                parts = SplitStringIntoFixedSizeStringArray(theString.Substring(428, 40), 4)
                For i As Integer = 0 To parts.Length - 1
                    .JobCats(i) = parts(i)
                Next
                et = theString.Substring(468, 2)
                .PayLocOperator = IIf(String.IsNullOrEmpty(et), SearchOperator.EQ, SearchOPStringToInteger(et))
                parts = SplitStringIntoFixedSizeStringArray(theString.Substring(470, 40), 4)
                For i As Integer = 0 To parts.Length - 1
                    .PayLocs(i) = parts(i)
                Next
                et = theString.Substring(510, 2)
                .RetSysOperator = IIf(String.IsNullOrEmpty(et), SearchOperator.EQ, SearchOPStringToInteger(et))
                parts = SplitStringIntoFixedSizeStringArray(theString.Substring(512, 20), 2)
                ' This loop and the control-group loop index 0 to 9 directly instead of using the
                ' piece count. They depend on the split yielding at least ten pieces, which a
                ' 20-character block at width 2 or a 40-character block at width 4 provides.
                For i As Integer = 0 To 9
                    .RetSys(i) = parts(i)
                Next
                et = theString.Substring(532, 2)
                .PayCodeOperator = IIf(String.IsNullOrEmpty(et), SearchOperator.EQ, SearchOPStringToInteger(et))
                parts = SplitStringIntoFixedSizeStringArray(theString.Substring(534, 20), 2)
                For i As Integer = 0 To parts.Length - 1
                    .PayCodes(i) = parts(i)
                Next
                et = theString.Substring(554, 2)
                .CtrlGroupOperator = IIf(String.IsNullOrEmpty(et), SearchOperator.EQ, SearchOPStringToInteger(et))
                parts = SplitStringIntoFixedSizeStringArray(theString.Substring(556, 40), 4)
                For i As Integer = 0 To 9
                    .CtrlGroups(i) = parts(i)
                Next
                et = theString.Substring(596, 2)
                .RepCodeOperator = IIf(String.IsNullOrEmpty(et), SearchOperator.EQ, SearchOPStringToInteger(et))
                parts = SplitStringIntoFixedSizeStringArray(theString.Substring(598, 20), 2)
                For i As Integer = 0 To parts.Length - 1
                    .RepCodes(i) = parts(i)
                Next
                et = theString.Substring(618, 2)
                .BUOperator = IIf(String.IsNullOrEmpty(et), SearchOperator.EQ, SearchOPStringToInteger(et))
                parts = SplitStringIntoFixedSizeStringArray(theString.Substring(620, 20), 2)
                For i As Integer = 0 To parts.Length - 1
                    .BU(i) = parts(i)
                Next
                .FingerPrintDateStart = theString.Substring(640, 10)
                .FingerPrintDateEnd = theString.Substring(650, 10)
                et = theString.Substring(660, 2)
                .EthnicOperator = IIf(String.IsNullOrEmpty(et), SearchOperator.EQ, SearchOPStringToInteger(et))
                parts = SplitStringIntoFixedSizeStringArray(theString.Substring(662, 20), 2)
                For i As Integer = 0 To parts.Length - 1
                    .EthnicCodes(i) = parts(i)
                Next
                et = theString.Substring(682, 2)
                .BankTROperator = IIf(String.IsNullOrEmpty(et), SearchOperator.EQ, SearchOPStringToInteger(et))
                ' The 12-character bank block gives six two-character codes, filling the six-entry
                ' BankTRCodes array.
                parts = SplitStringIntoFixedSizeStringArray(theString.Substring(684, 12), 2)
                For i As Integer = 0 To parts.Length - 1
                    .BankTRCodes(i) = parts(i)
                Next
                ' Address and phone fields run contiguously from 696 to 785 (street 30, city 18,
                ' state 2, zip 10, area codes 3, numbers 7, extension 10).
                .EmplStreetAddress = theString.Substring(696, 30)
                .EmplCity = theString.Substring(726, 18)
                .EmplState = theString.Substring(744, 2)
                .EmplZip = theString.Substring(746, 10)
                .EmplHomeAreaCode = theString.Substring(756, 3)
                .EmplPhoneNumber = theString.Substring(759, 7)
                .EmplWorkAreaCode = theString.Substring(766, 3)
                .EmplWorkPhoneNumber = theString.Substring(769, 7)
                .EmplWorkExtension = theString.Substring(776, 10)
                .LastCheckDateStart = theString.Substring(786, 10)
                .LastCheckDateEnd = theString.Substring(796, 10)
                ' Five tax-authority groups of six characters follow from 806. Each group holds a
                ' status (1), an exemption start (2), an exemption end (2) and an exemption code
                ' (1), so group n starts at 806 + 6(n−1), for example group 3 at 818.
                .TaxAuthorityStatusCode_1 = theString.Substring(806, 1)
                .TaxAuthorityExemptionStartCode_1 = theString.Substring(807, 2)
                .TaxAuthorityExemptionEndCode_1 = theString.Substring(809, 2)
                .taxAuthorityExemptionExempCode_1 = theString.Substring(811, 1)
                .TaxAuthorityStatusCode_2 = theString.Substring(812, 1)
                .TaxAuthorityExemptionStartCode_2 = theString.Substring(813, 2)
                .TaxAuthorityExemptionEndCode_2 = theString.Substring(815, 2)
                .taxAuthorityExemptionExempCode_2 = theString.Substring(817, 1)
                .TaxAuthorityStatusCode_3 = theString.Substring(818, 1)
                .TaxAuthorityExemptionStartCode_3 = theString.Substring(819, 2)
                .TaxAuthorityExemptionEndCode_3 = theString.Substring(821, 2)
                .taxAuthorityExemptionExempCode_3 = theString.Substring(823, 1)
                .TaxAuthorityStatusCode_4 = theString.Substring(824, 1)
                .TaxAuthorityExemptionStartCode_4 = theString.Substring(825, 2)
                .TaxAuthorityExemptionEndCode_4 = theString.Substring(827, 2)
                .taxAuthorityExemptionExempCode_4 = theString.Substring(829, 1)
                .TaxAuthorityStatusCode_5 = theString.Substring(830, 1)
                .TaxAuthorityExemptionStartCode_5 = theString.Substring(831, 2)
                .TaxAuthorityExemptionEndCode_5 = theString.Substring(833, 2)
                .taxAuthorityExemptionExempCode_5 = theString.Substring(835, 1)
                et = theString.Substring(836, 2)
                .LGOperator = IIf(String.IsNullOrEmpty(et), SearchOperator.EQ, SearchOPStringToInteger(et))
                parts = SplitStringIntoFixedSizeStringArray(theString.Substring(838, 20), 2)
                For i As Integer = 0 To parts.Length - 1
                    .LGCodes(i) = parts(i)
                Next
                ' DistrictFilter is a single character taken from 858, directly after the
                ' 20-character LGCodes block that ends at 857.
                .DistrictFilter = theString.Substring(858, 1)
                .TerminationDateStart = theString.Substring(859, 10)
                .TerminationDateEnd = theString.Substring(869, 10)
                et = theString.Substring(879, 2)
                .TermOperator = IIf(String.IsNullOrEmpty(et), SearchOperator.EQ, SearchOPStringToInteger(et))
                parts = SplitStringIntoFixedSizeStringArray(theString.Substring(881, 20), 2)
                For i As Integer = 0 To parts.Length - 1
                    .TermCodes(i) = parts(i)
                Next
                .BankABANumber = theString.Substring(901, 10)
                et = theString.Substring(911, 2)
                .RaceEthnicOperator = IIf(String.IsNullOrEmpty(et), SearchOperator.EQ, SearchOPStringToInteger(et))
                parts = SplitStringIntoFixedSizeStringArray(theString.Substring(913, 20), 2)
                For i As Integer = 0 To parts.Length - 1
                    .RaceEthnicCodes(i) = parts(i)
                Next
                et = theString.Substring(933, 2)
                .RaceOperator = IIf(String.IsNullOrEmpty(et), SearchOperator.EQ, SearchOPStringToInteger(et))
                ' Race codes are three characters wide: 30 characters give ten codes for the
                ' ten-entry RaceCodes array.
                parts = SplitStringIntoFixedSizeStringArray(theString.Substring(935, 30), 3)
                For i As Integer = 0 To parts.Length - 1
                    .RaceCodes(i) = parts(i)
                Next
                et = theString.Substring(965, 2)
                .WorkCalendarOperator = IIf(String.IsNullOrEmpty(et), SearchOperator.EQ, SearchOPStringToInteger(et))
                parts = SplitStringIntoFixedSizeStringArray(theString.Substring(967, 40), 4)
                For i As Integer = 0 To parts.Length - 1
                    .WorkCalendars(i) = parts(i)
                Next
                et = theString.Substring(1007, 2)
                .SalaryScheduleOperator = IIf(String.IsNullOrEmpty(et), SearchOperator.EQ, SearchOPStringToInteger(et))
                parts = SplitStringIntoFixedSizeStringArray(theString.Substring(1009, 20), 2)
                For i As Integer = 0 To parts.Length - 1
                    .SalarySchedules(i) = parts(i)
                Next
                et = theString.Substring(1029, 2)
                .PayScheduleOperator = IIf(String.IsNullOrEmpty(et), SearchOperator.EQ, SearchOPStringToInteger(et))
                parts = SplitStringIntoFixedSizeStringArray(theString.Substring(1031, 60), 6)
                For i As Integer = 0 To parts.Length - 1
                    .PaySchedules(i) = parts(i)
                Next
                et = theString.Substring(1091, 2)
                .StatDedOperator = IIf(String.IsNullOrEmpty(et), SearchOperator.EQ, SearchOPStringToInteger(et))
                parts = SplitStringIntoFixedSizeStringArray(theString.Substring(1093, 60), 6)
                For i As Integer = 0 To parts.Length - 1
                    .StatDeds(i) = parts(i)
                Next
                et = theString.Substring(1153, 2)
                .DPOFlagOperator = IIf(String.IsNullOrEmpty(et), SearchOperator.EQ, SearchOPStringToInteger(et))
                parts = SplitStringIntoFixedSizeStringArray(theString.Substring(1155, 12), 2)
                For i As Integer = 0 To parts.Length - 1
                    .DPOFlags(i) = parts(i)
                Next
                ' Payroll-selection fields take 4, 6 and 10 characters from 1167, followed by the
                ' four-character EmpID at 1187.
                .FYForPayrollSelect = theString.Substring(1167, 4)
                .PayNameForPayrollSelect = theString.Substring(1171, 6)
                .DatePaidForPayrollSelect = theString.Substring(1177, 10)
                .EmpID = theString.Substring(1187, 4)
                ' The voluntary-deduction operator is read from 1202 and its ten four-character
                ' codes from 1204 to 1243.
                et = theString.Substring(1202, 2)
                .VolDedOperator = IIf(String.IsNullOrEmpty(et), SearchOperator.EQ, SearchOPStringToInteger(et))
                parts = SplitStringIntoFixedSizeStringArray(theString.Substring(1204, 40), 4)
                For i As Integer = 0 To parts.Length - 1
                    .VolDeds(i) = parts(i)
                Next
            End With

            ' OriginalSearchType is not set anywhere in this method, so it keeps its default value
            ' in the returned object.
            Return theS
        End Function

        ''' <summary>
        ''' Builds an array of the given length in which every entry is the same string of size
        ''' spaces; for example (10, 4) gives ten entries of four spaces.
        ''' </summary>
        Private Function GetSpaceInitializedArray(length As Integer, size As Integer) As String()
            ' A zero or negative length yields Nothing rather than an empty array.
            If length <= 0 Then Return Nothing
            ' A zero or negative size leaves every entry Nothing instead of a blank string.
            Dim s As String = IIf(size <= 0, Nothing, Space(size))
            ' VB array bounds are upper indices, so length - 1 produces exactly length elements.
            Dim retarr(length - 1) As String
            For i = 0 To retarr.Length - 1
                retarr(i) = s
            Next
            Return retarr
        End Function

        ''' <summary>
        ''' Overwrites each entry of an existing array with size spaces and returns that same array
        ''' reference, leaving its length unchanged.
        ''' </summary>
        Private Function GetSpaceInitializedArray(arr As String(), size As Integer) As String()
            If arr Is Nothing Then
                Return Nothing
            End If
            Dim s As String
            s = IIf(size <= 0, Nothing, Space(size))
            ' With a non-positive size every entry becomes Nothing, matching the rule of the
            ' length-based overload.
            For i = 0 To arr.Length - 1
                arr(i) = s
            Next
            Return arr
        End Function

    End Class
#End Region ' EMPLOYEE_SEARCH_SPEC_EX


#End Region ' Enus and Properties

End Class
