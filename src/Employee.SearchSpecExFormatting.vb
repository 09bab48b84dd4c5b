' Flattens one employee search spec into a single positional string, by appending each criterion
' in a fixed order and mostly at a fixed width. The forServerCall flag only changes how the
' district and term flag are normalised. A reset search stops after the header fields. Every other
' search type goes on to add the full list of filters. Clone gives a shallow copy of the spec, for
' example so a caller can build a variant of it.
Option Strict Off
Option Explicit On

Imports TELTANORSystem.TELTANORNetBase.CoreRoutines

Partial Public Class Employee
   Inherits Person
   Implements IComparer(Of Person), System.ICloneable

#Region " Structures "

   Partial Protected Friend Class EMPLOYEE_SEARCH_SPEC_EX
      Implements ICloneable

      ''' <summary>
      ''' Left to default numbering, EQ through NI take the values 0 to 3. Each of those names is
      ''' two letters, which is the same width as the two-space blank written for an empty list.
      ''' Undefined is pinned to -1, and its ToString gives the nine-letter name "Undefined".
      ''' </summary>
      Public Enum SearchOperator
         EQ
         NE
         IB
         NI
         Undefined = -1
      End Enum

#Region " Public Methods "

      ''' <summary>
      ''' Builds the record with one StringBuilder in strict append order, so every field's position
      ''' depends on the widths of all fields before it. Inserting, removing or resizing a field
      ''' moves everything after it. Both branches return the builder's text at whatever point they
      ''' stop.
      ''' </summary>
      Public Shadows Function ToString(ByVal forServerCall As Boolean) As String
         Dim sRet As String = String.Empty
         Dim br As New Text.StringBuilder
         Dim sTemp As String = ""
         Dim sTemp2 As String = ""

         ' District is kept only if it is numeric, " A" or "AS". Anything else becomes " A", so
         ' "B1" is sent as " A" while "12" passes through unchanged. This step does not force the
         ' district to a width.
         Dim tmpDistrict As String = District
         If forServerCall AndAlso tmpDistrict = " a" Then tmpDistrict = " A"
         If Not (IsNumeric(tmpDistrict) OrElse tmpDistrict = " A" OrElse tmpDistrict = "AS") Then tmpDistrict = " A"

         ' The header fields are appended first and are shared by every search type, including a
         ' reset.
         With br
            .Append(SearchTypeToString(SearchType))
            .Append(tmpDistrict)
            .Append(SearchCategoryToString(SearchCategory))
            ' Value is the only header field requested at a fixed width: 40 characters, with a
            ' space as the pad character.
            .Append(GetFixedLengthString(Value, 40, CChar(Space(1)), True))
            ' For a server call a "-" term flag is sent as a single space. Otherwise the converted
            ' text is used as is.
            Dim tmpTermFlag As String = Employee.TermFlagToString(TermFlag)
            If forServerCall AndAlso tmpTermFlag = "-" Then
               tmpTermFlag = Space(1)
            End If
            .Append(tmpTermFlag)
            .Append(SearchCoverageToString(SearchCoverage))
            .Append(GetFixedLengthString(FiscalYear, 2, CChar(Space(1)), True))

            ' A reset search returns only the header fields: type, district, category, value, term
            ' flag, coverage and fiscal year. None of the filters below are included.
            If (SearchType = SearchTypes.Reset) Then
               sRet = br.ToString
            Else
               With br


                  ' Gender is sent as exactly one character, whatever length the converted text
                  ' has.
                  .Append(GetFixedLengthString(GenderInfoToString(Me.Gender), 1, CChar(Space(1)), True))

                  ' Every list filter follows the same pattern. The codes are joined with no
                  ' separator, and the operator is written before them, or two spaces if the
                  ' joined text is blank after trimming. Because IIf evaluates both of its
                  ' arguments, the operator's ToString is still called when the list is empty. The
                  ' joined codes themselves are not padded, so each list's length shifts every
                  ' later position.
                  sTemp2 = Join(EmpTypes, "")
                  sTemp = CStr(IIf(String.IsNullOrEmpty(Trim(sTemp2)), Space(2), EmpTypeOperator.ToString))
                  .Append(sTemp)
                  .Append(sTemp2)

                  sTemp2 = Join(WorkLocations, "")
                  sTemp = CStr(IIf(String.IsNullOrEmpty(Trim(sTemp2)), Space(2), WorkLocOperator.ToString))
                  .Append(sTemp)
                  .Append(sTemp2)

                  ' Each full-date range is written as a pair of 10-character fields, start then
                  ' end.
                  .Append(GetFixedLengthString(HireDateStart, 10, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(HireDateEnd, 10, CChar(Space(1)), True))

                  .Append(GetFixedLengthString(RehireDateStart, 10, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(RehireDateEnd, 10, CChar(Space(1)), True))

                  .Append(GetFixedLengthString(OrigDateStart, 10, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(OrigDateEnd, 10, CChar(Space(1)), True))

                  .Append(GetFixedLengthString(BirthDateStart, 10, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(BirthDateEnd, 10, CChar(Space(1)), True))

                  ' Month-day ranges use 5-character fields instead of the 10 used for full dates.
                  .Append(GetFixedLengthString(BirthDateMDStart, 5, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(BirthDateMDEnd, 5, CChar(Space(1)), True))

                  .Append(GetFixedLengthString(LongBaseDateStart, 10, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(LongBaseDateEnd, 10, CChar(Space(1)), True))

                  .Append(GetFixedLengthString(LongBaseDateMDStart, 5, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(LongBaseDateMDEnd, 5, CChar(Space(1)), True))

                  .Append(GetFixedLengthString(AnniversaryBaseDateStart, 10, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(AnniversaryBaseDateEnd, 10, CChar(Space(1)), True))

                  .Append(GetFixedLengthString(AnniversaryBaseDateMDStart, 5, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(AnniversaryBaseDateMDEnd, 5, CChar(Space(1)), True))

                  .Append(GetFixedLengthString(TBExpirationDateStart, 10, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(TBExpirationDateEnd, 10, CChar(Space(1)), True))

                  .Append(GetFixedLengthString(EvalDueDateStart, 10, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(EvalDueDateEnd, 10, CChar(Space(1)), True))

                  .Append(GetFixedLengthString(SeniorityDateStart, 10, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(SeniorityDateEnd, 10, CChar(Space(1)), True))

                  .Append(GetFixedLengthString(PSenirotyDateStart, 10, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(PSeniorityDateEnd, 10, CChar(Space(1)), True))

                  .Append(GetFixedLengthString(MiscDateStart, 10, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(MiscDateEnd, 10, CChar(Space(1)), True))

                  sTemp2 = Join(JobCodes, "")
                  sTemp = CStr(IIf(String.IsNullOrEmpty(Trim(sTemp2)), Space(2), JobCodeOperator.ToString))
                  .Append(sTemp)
                  .Append(sTemp2)

                  sTemp2 = Join(JobCats, "")
                  sTemp = CStr(IIf(String.IsNullOrEmpty(Trim(sTemp2)), Space(2), JobCatOperator.ToString))
                  .Append(sTemp)
                  .Append(sTemp2)

                  sTemp2 = Join(PayLocs, "")
                  sTemp = CStr(IIf(String.IsNullOrEmpty(Trim(sTemp2)), Space(2), PayLocOperator.ToString))
                  .Append(sTemp)
                  .Append(sTemp2)

                  sTemp2 = Join(RetSys, "")
                  sTemp = CStr(IIf(String.IsNullOrEmpty(Trim(sTemp2)), Space(2), RetSysOperator.ToString))
                  .Append(sTemp)
                  .Append(sTemp2)

                  sTemp2 = Join(PayCodes, "")
                  sTemp = CStr(IIf(String.IsNullOrEmpty(Trim(sTemp2)), Space(2), PayCodeOperator.ToString))
                  .Append(sTemp)
                  .Append(sTemp2)

                  sTemp2 = Join(CtrlGroups, "")
                  sTemp = CStr(IIf(String.IsNullOrEmpty(Trim(sTemp2)), Space(2), CtrlGroupOperator.ToString))
                  .Append(sTemp)
                  .Append(sTemp2)

                  sTemp2 = Join(RepCodes, "")
                  sTemp = CStr(IIf(String.IsNullOrEmpty(Trim(sTemp2)), Space(2), RepCodeOperator.ToString))
                  .Append(sTemp)
                  .Append(sTemp2)

                  sTemp2 = Join(BU, "")
                  sTemp = CStr(IIf(String.IsNullOrEmpty(Trim(sTemp2)), Space(2), BUOperator.ToString))
                  .Append(sTemp)
                  .Append(sTemp2)

                  .Append(GetFixedLengthString(FingerPrintDateStart, 10, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(FingerPrintDateEnd, 10, CChar(Space(1)), True))

                  sTemp2 = Join(EthnicCodes, "")
                  sTemp = CStr(IIf(String.IsNullOrEmpty(Trim(sTemp2)), Space(2), EthnicOperator.ToString))
                  .Append(sTemp)
                  .Append(sTemp2)

                  sTemp2 = Join(BankTRCodes, "")
                  sTemp = CStr(IIf(String.IsNullOrEmpty(Trim(sTemp2)), Space(2), BankTROperator.ToString))
                  .Append(sTemp)
                  .Append(sTemp2)


                  ' Start Empl Info Screen
                  .Append(GetFixedLengthString(EmplStreetAddress, 30, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(EmplCity, 18, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(EmplState, 2, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(EmplZip, 10, CChar(Space(1)), True))
                  ' Each phone number is split into a 3-character area code and a 7-character
                  ' number. The work phone adds a 10-character extension, which brings the
                  ' employee address and phone block to 90 characters in total.
                  .Append(GetFixedLengthString(EmplHomeAreaCode, 3, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(EmplPhoneNumber, 7, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(EmplWorkAreaCode, 3, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(EmplWorkPhoneNumber, 7, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(EmplWorkExtension, 10, CChar(Space(1)), True))
                  ' End Empl Info Screen

                  .Append(GetFixedLengthString(LastCheckDateStart, 10, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(LastCheckDateEnd, 10, CChar(Space(1)), True))

                  ' Five tax-authority groups follow in order 1 to 5. Each group is a 1-character
                  ' status, a 2-character exemption start, a 2-character exemption end and a
                  ' 1-character exemption code, so each group takes 6 characters and the five take
                  ' 30.
                  .Append(GetFixedLengthString(TaxAuthorityStatusCode_1, 1, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(TaxAuthorityExemptionStartCode_1, 2, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(TaxAuthorityExemptionEndCode_1, 2, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(taxAuthorityExemptionExempCode_1, 1, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(TaxAuthorityStatusCode_2, 1, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(TaxAuthorityExemptionStartCode_2, 2, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(TaxAuthorityExemptionEndCode_2, 2, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(taxAuthorityExemptionExempCode_2, 1, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(TaxAuthorityStatusCode_3, 1, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(TaxAuthorityExemptionStartCode_3, 2, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(TaxAuthorityExemptionEndCode_3, 2, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(taxAuthorityExemptionExempCode_3, 1, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(TaxAuthorityStatusCode_4, 1, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(TaxAuthorityExemptionStartCode_4, 2, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(TaxAuthorityExemptionEndCode_4, 2, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(taxAuthorityExemptionExempCode_4, 1, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(TaxAuthorityStatusCode_5, 1, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(TaxAuthorityExemptionStartCode_5, 2, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(TaxAuthorityExemptionEndCode_5, 2, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(taxAuthorityExemptionExempCode_5, 1, CChar(Space(1)), True))

                  sTemp2 = Join(LGCodes, "")
                  sTemp = CStr(IIf(String.IsNullOrEmpty(Trim(sTemp2)), Space(2), LGOperator.ToString))
                  .Append(sTemp)
                  .Append(sTemp2)

                  ' DistrictFilter is limited to one character here. This is separate from the
                  ' normalised District in the header.
                  .Append(GetFixedLengthString(DistrictFilter, 1, CChar(Space(1)), True))

                  .Append(GetFixedLengthString(TerminationDateStart, 10, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(TerminationDateEnd, 10, CChar(Space(1)), True))

                  sTemp2 = Join(TermCodes, "")
                  sTemp = CStr(IIf(String.IsNullOrEmpty(Trim(sTemp2)), Space(2), TermOperator.ToString))
                  .Append(sTemp)
                  .Append(sTemp2)

                  ' The bank ABA number is requested at width 10 with a space pad, like the date
                  ' fields.
                  .Append(GetFixedLengthString(BankABANumber, 10, CChar(Space(1)), True))

                  sTemp2 = Join(RaceEthnicCodes, "")
                  sTemp = CStr(IIf(String.IsNullOrEmpty(Trim(sTemp2)), Space(2), RaceEthnicOperator.ToString))
                  .Append(sTemp)
                  .Append(sTemp2)

                  sTemp2 = Join(RaceCodes, "")
                  sTemp = CStr(IIf(String.IsNullOrEmpty(Trim(sTemp2)), Space(2), RaceOperator.ToString))
                  .Append(sTemp)
                  .Append(sTemp2)

                  sTemp2 = Join(WorkCalendars, "")
                  sTemp = CStr(IIf(String.IsNullOrEmpty(Trim(sTemp2)), Space(2), WorkCalendarOperator.ToString))
                  .Append(sTemp)
                  .Append(sTemp2)

                  sTemp2 = Join(SalarySchedules, "")
                  sTemp = CStr(IIf(String.IsNullOrEmpty(Trim(sTemp2)), Space(2), SalaryScheduleOperator.ToString))
                  .Append(sTemp)
                  .Append(sTemp2)

                  sTemp2 = Join(PaySchedules, "")
                  sTemp = CStr(IIf(String.IsNullOrEmpty(Trim(sTemp2)), Space(2), PayScheduleOperator.ToString))
                  .Append(sTemp)
                  .Append(sTemp2)

                  sTemp2 = Join(StatDeds, "")
                  sTemp = CStr(IIf(String.IsNullOrEmpty(Trim(sTemp2)), Space(2), StatDedOperator.ToString))
                  .Append(sTemp)
                  .Append(sTemp2)

                  sTemp2 = Join(DPOFlags, "")
                  sTemp = CStr(IIf(String.IsNullOrEmpty(Trim(sTemp2)), Space(2), DPOFlagOperator.ToString))
                  .Append(sTemp)
                  .Append(sTemp2)

                  'Payroll Data Entry
                  .Append(GetFixedLengthString(FYForPayrollSelect, 4, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(PayNameForPayrollSelect, 6, CChar(Space(1)), True))
                  .Append(GetFixedLengthString(DatePaidForPayrollSelect, 10, CChar(Space(1)), True))
                  ' EmpID is requested at 4 characters. It is followed by three blank fillers of
                  ' 4, 4 and 1 characters, which keep the later fields at their positions.
                  .Append(GetFixedLengthString(EmpID, 4, CChar(Space(1)), True))
                  'Paygroup list  not yet implemented
                  .Append(GetFixedLengthString("", 4, CChar(Space(1)), True))
                  ' Retirement Systems List
                  .Append(GetFixedLengthString("", 4, CChar(Space(1)), True))
                  ' Work Location List
                  .Append(GetFixedLengthString("", 1, CChar(Space(1)), True))
                  'report handler
                  .Append(GetFixedLengthString("0".ToString, 2, "0"c, False))
                  'volunteer deduction list
                  sTemp2 = Join(VolDeds, "")
                  ' The volunteer deduction list is the last list filter and uses the same
                  ' operator-or-two-spaces pattern as the lists above.
                  sTemp = CStr(IIf(String.IsNullOrEmpty(Trim(sTemp2)), Space(2), VolDedOperator.ToString))
                  .Append(sTemp)
                  .Append(sTemp2)

                  ' RFU is appended as is, with no width applied, so its own length decides how
                  ' long the record ends up.
                  .Append(RFU)
               End With
               sRet = br.ToString
            End If
         End With

         ' sRet is set in both branches, so the empty-string starting value is never what gets
         ' returned.
         Return sRet
      End Function

      ''' <summary>
      ''' MemberwiseClone copies field references, so array fields such as EmpTypes or JobCodes are
      ''' shared between the clone and the original. Changing an element through one is seen by the
      ''' other, while replacing an array on one is not.
      ''' </summary>
      Public Function Clone() As Object Implements System.ICloneable.Clone
         Return Me.MemberwiseClone
      End Function

#End Region

   End Class

#End Region


End Class
