' Turns one fixed-width 540-character text record into an EMPLOYEE_SEARCH_SPEC, a structure of
' employee search criteria nested in Employee. The structure's fields hold the criteria, and the
' shared fromString reads them out of the record by position. Each field comes from a fixed offset
' and width, and the offsets run back to back from 0 up to BUFFERSIZE. Widening or narrowing any
' slice therefore moves every later field, and BUFFERSIZE must change with it. Input of any other
' length yields a default structure rather than a partial parse.
Imports TELTANORNetDatabases
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GlobalConstants
Imports TELTANORSystem.GlobalRoutines
Partial Public Class Employee
    Inherits Person
    Implements IComparer(Of Person), ICloneable
#Region " Declarations "

#Region "Search Structure"
    Partial Protected Friend Structure EMPLOYEE_SEARCH_SPEC
        ''' <summary>
        ''' The first four fields tell what kind of search to run and what value to match. The two
        ''' enum-typed ones come from the first record slices through converter functions rather
        ''' than as raw text.
        ''' </summary>
        Public SearchType As EMP_SEARCH_TYPE
        Public District As String
        Public SearchCategory As EMP_SEARCH_CATEGORY
        Public Value As String      'maximun of 40 characters
        Public TermFlag As EMP_TERM_FLAG
        Public SearchCoverage As EMP_SEARCH_COVERAGE

        ''' <summary>
        ''' Filter criteria with no conversion, such as this one, keep the exact characters from the
        ''' record, so padding spaces stay in the value because nothing is trimmed.
        ''' </summary>
        Public FiscalYear As String
        Public Gender As TELTANOREnumerations.GENDERINFO
        Public EmpType As String
        Public WorkLocation As String

        ''' <summary>
        ''' Most date criteria come as Start/End pairs of 10-character slices, which together mark a
        ''' range for one date attribute.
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
        ''' The MD variants are 5 characters wide, half a full date slice, and sit right after the
        ''' matching full-date pair.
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
        Public JobCode As String
        Public JobCategory As String
        Public PayLocation As String
        Public RetirementSystem As String
        Public PayCode As String
        Public ControlGroup As String
        Public ReportCode As String
        Public BargainingUnit As String
        Public FingerPrintDateStart As String
        Public FingerPrintDateEnd As String
        Public EthnicCode As String
        Public BankTRType As String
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
        ''' Tax authority criteria repeat five times as 6-character groups: status 1, exemption
        ''' start 2, exemption end 2, exempt code 1. Group n starts at offset 466 + 6*(n-1), so
        ''' group 5 starts at 490.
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
        Public LeaveGroup As String
        Public DistrictFilter As String
        Public TerminationDateStart As String
        Public TerminationDateEnd As String
        Public TerminationReasonCode As String
        Public BankABANumber As String
        Public EmpID As String
        ''' <summary>
        ''' Filled from whatever follows offset 535, which is 5 characters for a record of
        ''' BUFFERSIZE length.
        ''' </summary>
        Public RFU As String

        ''' <summary>
        ''' Exact record length that fromString accepts. It must equal the sum of all slice widths,
        ''' so that RFU, read to the end of the string, gets exactly the last 5 characters.
        ''' </summary>
        Public Shared ReadOnly BUFFERSIZE As Integer = 540

        ''
        '' convert from a string to EMPLOYEE_SEARCH_SPEC
        ''
        Public Shared Function fromString(ByVal theString As String) As EMPLOYEE_SEARCH_SPEC
            ' Serves as both the failure result and the structure that gets filled. When a guard
            ' returns early, every String field is still Nothing and every enum is at its zero
            ' value, so callers cannot tell a rejected record from one whose fields were never
            ' set.
            Dim empty As New EMPLOYEE_SEARCH_SPEC()

            If theString Is Nothing Then
                Return empty
            End If
            If String.IsNullOrEmpty(theString) Then
                Return empty
            End If
            ' A length check alone guards every Substring call below. Any record shorter than 540
            ' would throw on some slice, and a longer one would push its extra characters into
            ' RFU, so both are rejected outright.
            If theString.Length <> BUFFERSIZE Then
                Return empty
            End If


            ' Assignments run in offset order, each start being the previous start plus its width,
            ' which makes gaps or overlaps easy to spot when the layout is edited.
            With empty

                ' Single-character and two-character codes are passed to converter functions, so
                ' the values of these enum fields depend on how those converters treat each slice.
                .SearchType = StringToSearchType(theString.Substring(0, 1))
                .District = theString.Substring(1, 2)
                .SearchCategory = StringToSearchCategory(theString.Substring(3, 2))
                ' The 40-character slice runs from offset 5 through 44, which is why TermFlag
                ' begins at 45.
                .Value = theString.Substring(5, 40)
                .TermFlag = StringToTermFlag(theString.Substring(45, 1))
                .SearchCoverage = StringToSearchCoverage(theString.Substring(46, 1))
                .FiscalYear = theString.Substring(47, 2)
                .Gender = StringToGenderInfo(theString.Substring(49, 1))
                .EmpType = theString.Substring(50, 2)
                .WorkLocation = theString.Substring(52, 4)
                ' Worked offsets: BirthDateStart takes 116 to 125 and BirthDateEnd takes 126 to
                ' 135. BirthDateMDStart then begins at 136 with its 5 characters.
                .HireDateStart = theString.Substring(56, 10)
                .HireDateEnd = theString.Substring(66, 10)
                .RehireDateStart = theString.Substring(76, 10)
                .RehireDateEnd = theString.Substring(86, 10)
                .OrigDateStart = theString.Substring(96, 10)
                .OrigDateEnd = theString.Substring(106, 10)
                .BirthDateStart = theString.Substring(116, 10)
                .BirthDateEnd = theString.Substring(126, 10)
                .BirthDateMDStart = theString.Substring(136, 5)
                .BirthDateMDEnd = theString.Substring(141, 5)
                .LongBaseDateStart = theString.Substring(146, 10)
                .LongBaseDateEnd = theString.Substring(156, 10)
                .LongBaseDateMDStart = theString.Substring(166, 5)
                .LongBaseDateMDEnd = theString.Substring(171, 5)
                .AnniversaryBaseDateStart = theString.Substring(176, 10)
                .AnniversaryBaseDateEnd = theString.Substring(186, 10)
                .AnniversaryBaseDateMDStart = theString.Substring(196, 5)
                .AnniversaryBaseDateMDEnd = theString.Substring(201, 5)
                .TBExpirationDateStart = theString.Substring(206, 10)
                .TBExpirationDateEnd = theString.Substring(216, 10)
                .EvalDueDateStart = theString.Substring(226, 10)
                .EvalDueDateEnd = theString.Substring(236, 10)
                .SeniorityDateStart = theString.Substring(246, 10)
                .SeniorityDateEnd = theString.Substring(256, 10)
                .PSenirotyDateStart = theString.Substring(266, 10)
                .PSeniorityDateEnd = theString.Substring(276, 10)
                .MiscDateStart = theString.Substring(286, 10)
                .MiscDateEnd = theString.Substring(296, 10)
                ' After the MiscDate pair ends at 305, the code fields have mixed widths: JobCode
                ' takes 6 characters, JobCategory 4 and PayLocation 4, and most of the codes after
                ' them take 2.
                .JobCode = theString.Substring(306, 6)
                .JobCategory = theString.Substring(312, 4)
                .PayLocation = theString.Substring(316, 4)
                .RetirementSystem = theString.Substring(320, 2)
                .PayCode = theString.Substring(322, 2)
                .ControlGroup = theString.Substring(324, 4)
                .ReportCode = theString.Substring(328, 2)
                .BargainingUnit = theString.Substring(330, 2)
                .FingerPrintDateStart = theString.Substring(332, 10)
                .FingerPrintDateEnd = theString.Substring(342, 10)
                .EthnicCode = theString.Substring(352, 2)
                .BankTRType = theString.Substring(354, 2)
                ' Address and phone slices have fixed widths: street 30, city 18, state 2, zip 10,
                ' area code 3, number 7, extension 10. Shorter text is expected to arrive padded
                ' to these widths.
                .EmplStreetAddress = theString.Substring(356, 30)
                .EmplCity = theString.Substring(386, 18)
                .EmplState = theString.Substring(404, 2)
                .EmplZip = theString.Substring(406, 10)
                .EmplHomeAreaCode = theString.Substring(416, 3)
                .EmplPhoneNumber = theString.Substring(419, 7)
                .EmplWorkAreaCode = theString.Substring(426, 3)
                .EmplWorkPhoneNumber = theString.Substring(429, 7)
                .EmplWorkExtension = theString.Substring(436, 10)
                .LastCheckDateStart = theString.Substring(446, 10)
                .LastCheckDateEnd = theString.Substring(456, 10)
                ' First of the five repeating tax authority groups. The last group ends at offset
                ' 495.
                .TaxAuthorityStatusCode_1 = theString.Substring(466, 1)
                .TaxAuthorityExemptionStartCode_1 = theString.Substring(467, 2)
                .TaxAuthorityExemptionEndCode_1 = theString.Substring(469, 2)
                .taxAuthorityExemptionExempCode_1 = theString.Substring(471, 1)
                .TaxAuthorityStatusCode_2 = theString.Substring(472, 1)
                .TaxAuthorityExemptionStartCode_2 = theString.Substring(473, 2)
                .TaxAuthorityExemptionEndCode_2 = theString.Substring(475, 2)
                .taxAuthorityExemptionExempCode_2 = theString.Substring(477, 1)
                .TaxAuthorityStatusCode_3 = theString.Substring(478, 1)
                .TaxAuthorityExemptionStartCode_3 = theString.Substring(479, 2)
                .TaxAuthorityExemptionEndCode_3 = theString.Substring(481, 2)
                .taxAuthorityExemptionExempCode_3 = theString.Substring(483, 1)
                .TaxAuthorityStatusCode_4 = theString.Substring(484, 1)
                .TaxAuthorityExemptionStartCode_4 = theString.Substring(485, 2)
                .TaxAuthorityExemptionEndCode_4 = theString.Substring(487, 2)
                .taxAuthorityExemptionExempCode_4 = theString.Substring(489, 1)
                .TaxAuthorityStatusCode_5 = theString.Substring(490, 1)
                .TaxAuthorityExemptionStartCode_5 = theString.Substring(491, 2)
                .TaxAuthorityExemptionEndCode_5 = theString.Substring(493, 2)
                .taxAuthorityExemptionExempCode_5 = theString.Substring(495, 1)
                ' After the tax groups, LeaveGroup takes 2 characters, and DistrictFilter is a
                ' single character at 498.
                .LeaveGroup = theString.Substring(496, 2)
                .DistrictFilter = theString.Substring(498, 1)
                .TerminationDateStart = theString.Substring(499, 10)
                .TerminationDateEnd = theString.Substring(509, 10)
                .TerminationReasonCode = theString.Substring(519, 2)
                .BankABANumber = theString.Substring(521, 10)
                ' EmpID takes 4 characters at 531 to 534, the last fixed-width slice before the
                ' remainder.
                .EmpID = theString.Substring(531, 4)
                ' The one-argument Substring takes everything from 535 to the end, so RFU's width
                ' comes from BUFFERSIZE rather than from an explicit length here.
                .RFU = theString.Substring(535)
            End With

            ' The structure goes back as a value, so the caller gets its own copy of the parsed
            ' fields.
            Return empty

        End Function

    End Structure
#End Region 'Search Structure
#End Region 'Declarations 



End Class
