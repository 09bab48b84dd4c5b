' Fills a combo box with two-digit numeric codes paired with month labels, using two schemes: in
' one, each month has a base code plus seven adjustment codes; in the other, each month has a base
' code plus six supplemental codes, with a separate "Other" group. The two per-month loaders take
' a zero-based month selector and replace the control's contents with that month's codes. When the
' selector is out of range, they only call Clear and add nothing. The third loader lists every
' adjustment-scheme code in numeric order. The methods share no state, each writes only to the
' control it is given, and any exception raised while filling it is caught and discarded.
Partial Module modGlobal

    ''' <summary>
    ''' Month is zero-based, so 0 selects January and 11 selects December; each branch adds exactly
    ''' the entries of LoadPERSMonthAndIDCombo whose label names that month.
    ''' </summary>
    Public Sub LoadPERSMonthIDCombo(ByVal theCTL As TELTANORSystem.GUI.Controls.TELTANORComboBox, ByVal Month As Integer)
        ' The empty Catch means a failure inside Clear or Items.Add ends the method silently,
        ' possibly leaving only part of a month's list in the control and giving the caller no
        ' signal.
        Try
            With theCTL
                ' Every code in a branch follows code = (Month + 1) + 12 * n, with n = 0 for the
                ' plain month and n = 1 to 7 for adjustments #1 to #7; for Month = 3 this gives
                ' 04, 16, 28, 40, 52, 64, 76, 88. Across the twelve branches, the codes 01 to 96
                ' each appear once, so a code identifies its month and adjustment number uniquely.
                Select Case Month
                    Case 0
                        ' Clear is called before the adds in each branch, so switching months is
                        ' meant to replace the earlier list rather than append to it; dropping it
                        ' would let entries from several months pile up in one drop-down.
                        .Clear()
                        ' Codes below 10 are written with a leading zero, so every label starts
                        ' with exactly two digits followed by " - ".
                        .Items.Add("01 - January")
                        ' Adjustment #1 sits one full year of codes above the base: 1 + 12 = 13.
                        .Items.Add("13 - January (Adj #1)")
                        .Items.Add("25 - January (Adj #2)")
                        .Items.Add("37 - January (Adj #3)")
                        .Items.Add("49 - January (Adj #4)")
                        .Items.Add("61 - January (Adj #5)")
                        .Items.Add("73 - January (Adj #6)")
                        .Items.Add("85 - January (Adj #7)")
                    ' February shifts every code up by one from January: 02, 14, 26 and so on up
                    ' to 86.
                    Case 1
                        .Clear()
                        .Items.Add("02 - February")
                        .Items.Add("14 - February (Adj #1)")
                        .Items.Add("26 - February (Adj #2)")
                        .Items.Add("38 - February (Adj #3)")
                        .Items.Add("50 - February (Adj #4)")
                        .Items.Add("62 - February (Adj #5)")
                        .Items.Add("74 - February (Adj #6)")
                        .Items.Add("86 - February (Adj #7)")
                    Case 2
                        .Clear()
                        .Items.Add("03 - March")
                        .Items.Add("15 - March (Adj #1)")
                        .Items.Add("27 - March (Adj #2)")
                        .Items.Add("39 - March (Adj #3)")
                        .Items.Add("51 - March (Adj #4)")
                        .Items.Add("63 - March (Adj #5)")
                        .Items.Add("75 - March (Adj #6)")
                        .Items.Add("87 - March (Adj #7)")
                    Case 3
                        .Clear()
                        .Items.Add("04 - April")
                        .Items.Add("16 - April (Adj #1)")
                        .Items.Add("28 - April (Adj #2)")
                        .Items.Add("40 - April (Adj #3)")
                        .Items.Add("52 - April (Adj #4)")
                        .Items.Add("64 - April (Adj #5)")
                        .Items.Add("76 - April (Adj #6)")
                        .Items.Add("88 - April (Adj #7)")
                    Case 4
                        .Clear()
                        .Items.Add("05 - May")
                        .Items.Add("17 - May (Adj #1)")
                        .Items.Add("29 - May (Adj #2)")
                        .Items.Add("41 - May (Adj #3)")
                        .Items.Add("53 - May (Adj #4)")
                        .Items.Add("65 - May (Adj #5)")
                        .Items.Add("77 - May (Adj #6)")
                        .Items.Add("89 - May (Adj #7)")
                    Case 5
                        .Clear()
                        .Items.Add("06 - June")
                        .Items.Add("18 - June (Adj #1)")
                        .Items.Add("30 - June (Adj #2)")
                        .Items.Add("42 - June (Adj #3)")
                        .Items.Add("54 - June (Adj #4)")
                        .Items.Add("66 - June (Adj #5)")
                        .Items.Add("78 - June (Adj #6)")
                        .Items.Add("90 - June (Adj #7)")
                    Case 6
                        .Clear()
                        .Items.Add("07 - July")
                        .Items.Add("19 - July (Adj #1)")
                        .Items.Add("31 - July (Adj #2)")
                        .Items.Add("43 - July (Adj #3)")
                        .Items.Add("55 - July (Adj #4)")
                        .Items.Add("67 - July (Adj #5)")
                        .Items.Add("79 - July (Adj #6)")
                        .Items.Add("91 - July (Adj #7)")
                    Case 7
                        .Clear()
                        .Items.Add("08 - August")
                        .Items.Add("20 - August (Adj #1)")
                        .Items.Add("32 - August (Adj #2)")
                        .Items.Add("44 - August (Adj #3)")
                        .Items.Add("56 - August (Adj #4)")
                        .Items.Add("68 - August (Adj #5)")
                        .Items.Add("80 - August (Adj #6)")
                        .Items.Add("92 - August (Adj #7)")
                    Case 8
                        .Clear()
                        .Items.Add("09 - September")
                        .Items.Add("21 - September (Adj #1)")
                        .Items.Add("33 - September (Adj #2)")
                        .Items.Add("45 - September (Adj #3)")
                        .Items.Add("57 - September (Adj #4)")
                        .Items.Add("69 - September (Adj #5)")
                        .Items.Add("81 - September (Adj #6)")
                        .Items.Add("93 - September (Adj #7)")
                    ' October is the first month whose base code needs no padding; its series runs
                    ' 10, 22, 34, 46, 58, 70, 82, 94.
                    Case 9
                        .Clear()
                        .Items.Add("10 - October")
                        .Items.Add("22 - October (Adj #1)")
                        .Items.Add("34 - October (Adj #2)")
                        .Items.Add("46 - October (Adj #3)")
                        .Items.Add("58 - October (Adj #4)")
                        .Items.Add("70 - October (Adj #5)")
                        .Items.Add("82 - October (Adj #6)")
                        .Items.Add("94 - October (Adj #7)")
                    Case 10
                        .Clear()
                        .Items.Add("11 - November")
                        .Items.Add("23 - November (Adj #1)")
                        .Items.Add("35 - November (Adj #2)")
                        .Items.Add("47 - November (Adj #3)")
                        .Items.Add("59 - November (Adj #4)")
                        .Items.Add("71 - November (Adj #5)")
                        .Items.Add("83 - November (Adj #6)")
                        .Items.Add("95 - November (Adj #7)")
                    Case 11
                        .Clear()
                        ' December's base of 12 with the seventh adjustment reaches the top of the
                        ' range: 12 + 12 * 7 = 96.
                        .Items.Add("12 - December")
                        .Items.Add("24 - December (Adj #1)")
                        .Items.Add("36 - December (Adj #2)")
                        .Items.Add("48 - December (Adj #3)")
                        .Items.Add("60 - December (Adj #4)")
                        .Items.Add("72 - December (Adj #5)")
                        .Items.Add("84 - December (Adj #6)")
                        .Items.Add("96 - December (Adj #7)")
                    ' Any Month outside 0 to 11, including negative values, leaves the control
                    ' with Clear applied and no items added.
                    Case Else
                        .Clear()
                        Exit Sub
                End Select
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Month is zero-based, but the cycle starts at July: 0 selects July, 5 selects December, 6
    ''' selects January and 11 selects June, while 12 selects a group of "Other" supplemental codes
    ''' not tied to a month.
    ''' </summary>
    Public Sub LoadSTRSMonthIDCombo(ByVal theCTL As TELTANORSystem.GUI.Controls.TELTANORComboBox, ByVal Month As Integer)
        Try
            With theCTL
                ' Codes here do not come from a single formula. The base code is Month + 1, and
                ' supplements #1 to #4 add 20 each time, so July (Month 0) gives 01, 21, 41, 61,
                ' 81. Supplements #5 and #6 instead take pairs from the gaps those series leave,
                ' 33 to 40, 53 to 60 and 73 to 80, with four months per gap.
                Select Case Month
                    Case 0
                        .Clear()
                        ' Labels in this scheme use "Supp #n" without parentheses, unlike the
                        ' "(Adj #n)" labels in LoadPERSMonthIDCombo.
                        .Items.Add("01 - July")
                        .Items.Add("21 - July Supp #1")
                        .Items.Add("41 - July Supp #2")
                        .Items.Add("61 - July Supp #3")
                        .Items.Add("81 - July Supp #4")
                        ' July's #5 and #6 are 33 and 34; August takes 35 and 36, September 37 and
                        ' 38, and October 39 and 40, filling the gap between the #1 series ending
                        ' at 32 and the #2 series starting at 41.
                        .Items.Add("33 - July Supp #5")
                        .Items.Add("34 - July Supp #6")
                    Case 1
                        .Clear()
                        .Items.Add("02 - August")
                        .Items.Add("22 - August Supp #1")
                        .Items.Add("42 - August Supp #2")
                        .Items.Add("62 - August Supp #3")
                        .Items.Add("82 - August Supp #4")
                        .Items.Add("35 - August Supp #5")
                        .Items.Add("36 - August Supp #6")
                    Case 2
                        .Clear()
                        .Items.Add("03 - September")
                        .Items.Add("23 - September Supp #1")
                        .Items.Add("43 - September Supp #2")
                        .Items.Add("63 - September Supp #3")
                        .Items.Add("83 - September Supp #4")
                        .Items.Add("37 - September Supp #5")
                        .Items.Add("38 - September Supp #6")
                    Case 3
                        .Clear()
                        .Items.Add("04 - October")
                        .Items.Add("24 - October Supp #1")
                        .Items.Add("44 - October Supp #2")
                        .Items.Add("64 - October Supp #3")
                        .Items.Add("84 - October Supp #4")
                        .Items.Add("39 - October Supp #5")
                        .Items.Add("40 - October Supp #6")
                    Case 4
                        .Clear()
                        ' November's #5 and #6 jump to 53 and 54 because 41 to 52 belong to the #2
                        ' series; November through February fill 53 to 60.
                        .Items.Add("05 - November")
                        .Items.Add("25 - November Supp #1")
                        .Items.Add("45 - November Supp #2")
                        .Items.Add("65 - November Supp #3")
                        .Items.Add("85 - November Supp #4")
                        .Items.Add("53 - November Supp #5")
                        .Items.Add("54 - November Supp #6")
                    Case 5
                        .Clear()
                        .Items.Add("06 - December")
                        .Items.Add("26 - December Supp #1")
                        .Items.Add("46 - December Supp #2")
                        .Items.Add("66 - December Supp #3")
                        .Items.Add("86 - December Supp #4")
                        .Items.Add("55 - December Supp #5")
                        .Items.Add("56 - December Supp #6")
                    Case 6
                        .Clear()
                        .Items.Add("07 - January")
                        .Items.Add("27 - January Supp #1")
                        .Items.Add("47 - January Supp #2")
                        .Items.Add("67 - January Supp #3")
                        .Items.Add("87 - January Supp #4")
                        .Items.Add("57 - January Supp #5")
                        .Items.Add("58 - January Supp #6")
                    Case 7
                        .Clear()
                        .Items.Add("08 - February")
                        .Items.Add("28 - February Supp #1")
                        .Items.Add("48 - February Supp #2")
                        .Items.Add("68 - February Supp #3")
                        .Items.Add("88 - February Supp #4")
                        .Items.Add("59 - February Supp #5")
                        .Items.Add("60 - February Supp #6")
                    Case 8
                        .Clear()
                        .Items.Add("09 - March")
                        .Items.Add("29 - March Supp #1")
                        .Items.Add("49 - March Supp #2")
                        .Items.Add("69 - March Supp #3")
                        .Items.Add("89 - March Supp #4")
                        ' March opens the third gap at 73, just after the #3 series ends at 72;
                        ' March through June fill 73 to 80.
                        .Items.Add("73 - March Supp #5")
                        .Items.Add("74 - March Supp #6")
                    Case 9
                        .Clear()
                        .Items.Add("10 - April")
                        .Items.Add("30 - April Supp #1")
                        .Items.Add("50 - April Supp #2")
                        .Items.Add("70 - April Supp #3")
                        .Items.Add("90 - April Supp #4")
                        .Items.Add("75 - April Supp #5")
                        .Items.Add("76 - April Supp #6")
                    Case 10
                        .Clear()
                        .Items.Add("11 - May")
                        .Items.Add("31 - May Supp #1")
                        .Items.Add("51 - May Supp #2")
                        .Items.Add("71 - May Supp #3")
                        .Items.Add("91 - May Supp #4")
                        .Items.Add("77 - May Supp #5")
                        .Items.Add("78 - May Supp #6")
                    Case 11
                        .Clear()
                        .Items.Add("12 - June")
                        .Items.Add("32 - June Supp #1")
                        .Items.Add("52 - June Supp #2")
                        .Items.Add("72 - June Supp #3")
                        .Items.Add("92 - June Supp #4")
                        .Items.Add("79 - June Supp #5")
                        .Items.Add("80 - June Supp #6")
                    ' Case 12 carries fifteen codes in two runs, 13 to 20 for #1 to #8 and 93 to
                    ' 99 for #9 to #15, which are exactly the numbers left over once months 0 to
                    ' 11 are listed. Together, the thirteen branches use each code from 01 to 99
                    ' exactly once, so any further two-digit code added to a branch would repeat
                    ' one already in use.
                    Case 12
                        .Clear()
                        .Items.Add("13 - Other Supp #1")
                        .Items.Add("14 - Other Supp #2")
                        .Items.Add("15 - Other Supp #3")
                        .Items.Add("16 - Other Supp #4")
                        .Items.Add("17 - Other Supp #5")
                        .Items.Add("18 - Other Supp #6")
                        .Items.Add("19 - Other Supp #7")
                        .Items.Add("20 - Other Supp #8")
                        ' The second run resumes at 93 because 81 to 92 are taken by the #4 series
                        ' of the twelve months.
                        .Items.Add("93 - Other Supp #9")
                        .Items.Add("94 - Other Supp #10")
                        .Items.Add("95 - Other Supp #11")
                        .Items.Add("96 - Other Supp #12")
                        .Items.Add("97 - Other Supp #13")
                        .Items.Add("98 - Other Supp #14")
                        .Items.Add("99 - Other Supp #15")
                    ' Values below 0 or above 12 leave the control with Clear applied and add
                    ' nothing.
                    Case Else
                        .Clear()
                        Exit Sub
                End Select
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the per-month loaders, this method never calls Clear, so each call passes all 96
    ''' labels to AddItem on top of whatever the control already holds; a caller that reloads the
    ''' control must empty it first.
    ''' </summary>
    Public Sub LoadPERSMonthAndIDCombo(ByVal theCTL As TELTANORSystem.GUI.Controls.TELTANORComboBox)
        ' As in the other loaders, any exception is swallowed, so a failure partway through leaves
        ' the labels added so far in place with no signal to the caller.
        Try
            ' Labels are passed in ascending code order rather than grouped by month: 01 to 12 are
            ' the plain months, and each following block of twelve covers one adjustment number
            ' for January through December.
            theCTL.AddItem("01 - January")
            theCTL.AddItem("02 - February")
            theCTL.AddItem("03 - March")
            theCTL.AddItem("04 - April")
            theCTL.AddItem("05 - May")
            theCTL.AddItem("06 - June")
            theCTL.AddItem("07 - July")
            theCTL.AddItem("08 - August")
            theCTL.AddItem("09 - September")
            theCTL.AddItem("10 - October")
            theCTL.AddItem("11 - November")
            theCTL.AddItem("12 - December")
            ' Each block of twelve repeats January to December with the adjustment number raised
            ' by one, matching the code = month + 12 * n pattern used in LoadPERSMonthIDCombo;
            ' here 13 = 1 + 12 * 1.
            theCTL.AddItem("13 - January (Adj #1)")
            theCTL.AddItem("14 - February (Adj #1)")
            theCTL.AddItem("15 - March (Adj #1)")
            theCTL.AddItem("16 - April (Adj #1)")
            theCTL.AddItem("17 - May (Adj #1)")
            theCTL.AddItem("18 - June (Adj #1)")
            theCTL.AddItem("19 - July (Adj #1)")
            theCTL.AddItem("20 - August (Adj #1)")
            theCTL.AddItem("21 - September (Adj #1)")
            theCTL.AddItem("22 - October (Adj #1)")
            theCTL.AddItem("23 - November (Adj #1)")
            theCTL.AddItem("24 - December (Adj #1)")
            theCTL.AddItem("25 - January (Adj #2)")
            theCTL.AddItem("26 - February (Adj #2)")
            theCTL.AddItem("27 - March (Adj #2)")
            theCTL.AddItem("28 - April (Adj #2)")
            theCTL.AddItem("29 - May (Adj #2)")
            theCTL.AddItem("30 - June (Adj #2)")
            theCTL.AddItem("31 - July (Adj #2)")
            theCTL.AddItem("32 - August (Adj #2)")
            theCTL.AddItem("33 - September (Adj #2)")
            theCTL.AddItem("34 - October (Adj #2)")
            theCTL.AddItem("35 - November (Adj #2)")
            theCTL.AddItem("36 - December (Adj #2)")
            theCTL.AddItem("37 - January (Adj #3)")
            theCTL.AddItem("38 - February (Adj #3)")
            theCTL.AddItem("39 - March (Adj #3)")
            theCTL.AddItem("40 - April (Adj #3)")
            theCTL.AddItem("41 - May (Adj #3)")
            theCTL.AddItem("42 - June (Adj #3)")
            theCTL.AddItem("43 - July (Adj #3)")
            theCTL.AddItem("44 - August (Adj #3)")
            theCTL.AddItem("45 - September (Adj #3)")
            theCTL.AddItem("46 - October (Adj #3)")
            theCTL.AddItem("47 - November (Adj #3)")
            theCTL.AddItem("48 - December (Adj #3)")
            theCTL.AddItem("49 - January (Adj #4)")
            theCTL.AddItem("50 - February (Adj #4)")
            theCTL.AddItem("51 - March (Adj #4)")
            theCTL.AddItem("52 - April (Adj #4)")
            theCTL.AddItem("53 - May (Adj #4)")
            theCTL.AddItem("54 - June (Adj #4)")
            theCTL.AddItem("55 - July (Adj #4)")
            theCTL.AddItem("56 - August (Adj #4)")
            theCTL.AddItem("57 - September (Adj #4)")
            theCTL.AddItem("58 - October (Adj #4)")
            theCTL.AddItem("59 - November (Adj #4)")
            theCTL.AddItem("60 - December (Adj #4)")
            theCTL.AddItem("61 - January (Adj #5)")
            theCTL.AddItem("62 - February (Adj #5)")
            theCTL.AddItem("63 - March (Adj #5)")
            theCTL.AddItem("64 - April (Adj #5)")
            theCTL.AddItem("65 - May (Adj #5)")
            theCTL.AddItem("66 - June (Adj #5)")
            theCTL.AddItem("67 - July (Adj #5)")
            theCTL.AddItem("68 - August (Adj #5)")
            theCTL.AddItem("69 - September (Adj #5)")
            theCTL.AddItem("70 - October (Adj #5)")
            theCTL.AddItem("71 - November (Adj #5)")
            theCTL.AddItem("72 - December (Adj #5)")
            theCTL.AddItem("73 - January (Adj #6)")
            theCTL.AddItem("74 - February (Adj #6)")
            theCTL.AddItem("75 - March (Adj #6)")
            theCTL.AddItem("76 - April (Adj #6)")
            theCTL.AddItem("77 - May (Adj #6)")
            theCTL.AddItem("78 - June (Adj #6)")
            theCTL.AddItem("79 - July (Adj #6)")
            theCTL.AddItem("80 - August (Adj #6)")
            theCTL.AddItem("81 - September (Adj #6)")
            theCTL.AddItem("82 - October (Adj #6)")
            theCTL.AddItem("83 - November (Adj #6)")
            theCTL.AddItem("84 - December (Adj #6)")
            ' The final block, 85 to 96, holds adjustment #7 for every month and ends the list at
            ' 96, the same top code the per-month loader reaches for December.
            theCTL.AddItem("85 - January (Adj #7)")
            theCTL.AddItem("86 - February (Adj #7)")
            theCTL.AddItem("87 - March (Adj #7)")
            theCTL.AddItem("88 - April (Adj #7)")
            theCTL.AddItem("89 - May (Adj #7)")
            theCTL.AddItem("90 - June (Adj #7)")
            theCTL.AddItem("91 - July (Adj #7)")
            theCTL.AddItem("92 - August (Adj #7)")
            theCTL.AddItem("93 - September (Adj #7)")
            theCTL.AddItem("94 - October (Adj #7)")
            theCTL.AddItem("95 - November (Adj #7)")
            theCTL.AddItem("96 - December (Adj #7)")
        Catch ex As Exception
        End Try
    End Sub

End Module
