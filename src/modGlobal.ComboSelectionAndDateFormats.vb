' Selects combo box entries by text or tag, converts enum values to short string codes and back,
' formats integer times and dates as display or fixed-width strings, and walks a form's control
' tree to clear or restyle date pickers. ClearDates, ChangeDatePickerStyle and both
' ClearDatesOnForm overloads depend on getAllControlsOnForm, which flattens nested containers into
' one list through a recursive call that fills a shared Static list. Each enum-to-code function
' has a matching parser that reads its codes back. Many routines swallow exceptions and fall back
' to a default result rather than raising.
Imports Oracle.DataAccess.Types
Imports QSSDBAPI
Imports SolteZa.Employee
Imports TELTANORSystem.BUSINESSOBJECTS
Imports TELTANORSystem.Communications
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.DATA
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Controls.SharedClasses
Imports System.Data.OracleClient
Imports System.Text
Imports QSSDBAPI.SHAREDFUNCTIONS
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataMessages
Imports System.Reflection


Imports System.Drawing.Printing
Imports TELTANORSystem.GLOBALS
Imports TELTANORSystem.DATA.TELTANORDatabaseExceptions

Partial Module modGlobal

#Region " Constants used in hire process procedures."

    ''' <summary>
    ''' With ColumnIndex zero or more, the search runs over the rows of the bound DataTable, or the
    ''' first table of a bound DataSet, and the matching row number is used as the item index. If
    ''' neither is bound, the selection is left alone. A Nothing or empty s skips the search, so
    ''' IndexToSelectIfNotFound is applied. Any exception is ignored.
    ''' </summary>
    Friend Sub SelectItemByString(ByRef qdd As TELTANORComboBox, s As String, Optional nocase As Boolean = True, Optional leading As Boolean = True, Optional IndexToSelectIfNotFound As Integer = -1, Optional ColumnIndex As Integer = -1)
        Try
            Dim found As Boolean
            Dim i As Integer
            If ColumnIndex >= 0 Then
                Dim dt As DataTable = TryCast(qdd.DataSource, DataTable)
                If dt Is Nothing Then
                    Dim ds As DataSet = TryCast(qdd.DataSource, DataSet)
                    If ds IsNot Nothing Then dt = ds.Tables(0)
                End If
                If dt Is Nothing Then Exit Sub
                With dt
                    If s IsNot Nothing AndAlso s > "" Then
                        For i = 0 To .Rows.Count - 1
                            ' Each cell is cut to the length of s, so s "Sm" and cell "Smith"
                            ' compare as "Sm" against "Sm", which makes the leading test a prefix
                            ' match.
                            Dim sTemp As String = Left(.Rows(i)(ColumnIndex).ToString, s.Length)
                            If leading Then
                                ' AndAlso binds tighter than OrElse, so this reads as (nocase and
                                ' equal ignoring case) or exactly equal; an exact-case match
                                ' succeeds even when nocase is False.
                                If nocase AndAlso sTemp.ToLower = s.ToLower OrElse sTemp = s Then
                                    found = True
                                    Exit For
                                End If
                            ElseIf sTemp.Length > 0 AndAlso (nocase AndAlso InStr(s.ToLower, sTemp.ToLower) > 0 OrElse InStr(s, sTemp) > 0) Then
                                found = True
                                Exit For
                            End If
                        Next
                    End If
                    ' After Exit For, i still holds the matching row. When the loop ends without a
                    ' match, found is False and the fallback index is used instead.
                    If found Then qdd.SelectedIndex = i Else qdd.SelectedIndex = IndexToSelectIfNotFound
                End With
            Else
                With qdd
                    If s IsNot Nothing AndAlso s > "" Then
                        For i = 0 To .Items.Count - 1
                            If leading Then
                                ' Left tolerates items shorter than s and returns the whole item
                                ' text, so a short item can only match if it equals s.
                                If nocase AndAlso Left(.Items(i).ToString, s.Length).ToLower = s.ToLower OrElse Left(.Items(i).ToString, s.Length) = s Then
                                    found = True
                                    Exit For
                                End If
                            ElseIf nocase AndAlso .Items(i).ToString.ToLower = s.ToLower OrElse .Items(i).ToString = s Then
                                found = True
                                Exit For
                            End If
                        Next
                    End If
                    If found Then .SelectedIndex = i Else .SelectedIndex = IndexToSelectIfNotFound
                End With
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A Nothing or all-blank tag selects the first entry. Tags are compared with trailing spaces
    ''' removed on both sides, and the first match wins. If nothing matches, the current selection
    ''' is kept. An item that is not a TELTANORListItem ends the scan through the outer Catch.
    ''' </summary>
    Friend Sub SelectItemByTag(ByRef theCombo As TELTANORComboBox, theTag As String)
        If theTag Is Nothing Then
            Try
                theCombo.SelectedIndex = 0
                Exit Sub
            Catch ex As Exception
            End Try
        ElseIf Trim(theTag).Length = 0 Then
            ' On an empty combo, setting index 0 throws before Exit Sub, so control falls through
            ' to the scan, which finds nothing.
            Try
                theCombo.SelectedIndex = 0
                Exit Sub
            Catch ex As Exception
            End Try
        End If
        Dim tagString As String = Nothing
        Dim i As Integer = 0
        Try
            For Each item As TELTANORListItem In theCombo.Items
                Try
                    tagString = CType(item.ListItemTag, String)
                Catch ex As Exception
                End Try
                Try
                    If RTrim(tagString) = RTrim(theTag) Then
                        theCombo.SelectedIndex = i
                        Exit For
                    End If
                Catch ex As Exception
                End Try
                ' i is advanced in step with the For Each, so it always equals the position of the
                ' current item.
                i += 1
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Finds pickers inside nested panels and group boxes as well, because the control list comes
    ''' from the recursive walk.
    ''' </summary>
    Friend Sub ClearDates(theForm As Form)
        Dim theList As ArrayList = getAllControlsOnForm(theForm)
        For Each theControl As Control In theList
            ' The type must be exactly TELTANORDateTimePicker, as in the other date helpers below,
            ' so subclasses are skipped.
            If theControl.GetType Is GetType(TELTANORDateTimePicker) Then
                CType(theControl, TELTANORDateTimePicker).ClearDate()
            End If
        Next
    End Sub

    ''' <summary>
    ''' The string is trimmed and upper-cased before matching, so " w " gives READ_WRITE. Nothing
    ''' and an empty string give READ_ONLY.
    ''' </summary>
    Friend Function StringToDataFormMode(theString As String) As DATA_FORM_MODE
        If theString Is Nothing Then Return DATA_FORM_MODE.READ_ONLY
        If String.IsNullOrEmpty(theString) Then Return DATA_FORM_MODE.READ_ONLY
        If UCase(Trim(theString)) = "R" Then
            Return DATA_FORM_MODE.READ_ONLY
        ElseIf UCase(Trim(theString)) = "W" Then
            Return DATA_FORM_MODE.READ_WRITE
        End If
    End Function

    ''' <summary>
    ''' Only Number is filled; the other PHONEINFO members keep their default values.
    ''' </summary>
    Friend Function StringToPhoneInfo(pAreaCode As String, pNumber As String, pExtension As String) As PHONEINFO
        Dim thePhone As PHONEINFO = New PHONEINFO With {.Number = New PHONENUMBER With {.AreaCode = pAreaCode, .Number = pNumber, .Extension = pExtension}}
        Return thePhone
    End Function

    ''' <summary>
    ''' The format is a list of the parts "hh", "mm", "ss" and "ms", in any order, separated by
    ''' colons and matched without regard to case. iTime is read as eight digits HHMMSSCC after
    ''' zero-padding. For example, 1305070 pads to "01305070", and "HH:mm" then gives "01:30".
    ''' </summary>
    Public Function HPTimetoStrMulti(ByVal iTime As Integer, Optional ByVal sFormat As String = "HH:mm:ss") As String

        Dim MyStringBuilder As New StringBuilder
        Dim MyAllowableFormats() As String = New String() {"hh", "mm", "ss", "ms"}
        Dim bAllFormatOK As Boolean = True
        Dim SplitFormatOnDelimiter() As String
        Dim MyTimeStringList As New SortedList(Of String, String)
        Dim StringInTime As String

        Try

            If sFormat.Contains(":") = False Then
                ' A colon is always required.
                Return ""
            End If

            SplitFormatOnDelimiter = sFormat.ToLower.Split(New Char() {":"c})

            For Each [cStr] As String In SplitFormatOnDelimiter
                ' A single unknown part such as "h" or "yyyy" makes the whole format invalid, and
                ' the fixed fallback string is returned.
                If Array.IndexOf(MyAllowableFormats, [cStr]) < 0 Then
                    bAllFormatOK = False
                End If
            Next

            If bAllFormatOK = False Then
                Return "12:00:00"
            End If

            StringInTime = iTime.ToString
            ' A value longer than eight digits is not padded, and only its first eight characters
            ' are used.
            StringInTime = StringInTime.PadLeft(8, CChar("0"))
            If StringInTime = "00000000" Then
                Return "12:00:00"
            End If

            With MyTimeStringList
                .Add("hh", Mid(StringInTime, 1, 2))
                .Add("mm", Mid(StringInTime, 3, 2))
                .Add("ss", Mid(StringInTime, 5, 2))
                .Add("ms", Mid(StringInTime, 7, 2))
            End With

            For Each [cStr] As String In SplitFormatOnDelimiter
                ' A part may appear more than once, for example "ss:ss", because each one is
                ' looked up again.
                MyStringBuilder.Append(MyTimeStringList.Item([cStr]))
                MyStringBuilder.Append(":"c)
            Next

            ' Each part is followed by a colon, so the final trailing colon is stripped here.
            Return MyStringBuilder.ToString.TrimEnd(CType(":", Char))

        Catch ex As Exception

            Return "12:00:00"

        End Try

    End Function

    ''' <summary>
    ''' intTime holds the digits HHMMSS. For example, 143005 gives 14 hours, 30 minutes and 5
    ''' seconds, which becomes "2:30:05 PM" with the default options.
    ''' </summary>
    Public Function HPTimeToStr(ByVal intTime As Integer,
                                Optional ByVal IncludeSeconds As Boolean = True,
                                Optional ByVal AMPM As Boolean = True,
                                Optional ByVal ReturnValueIfZero As String = "") As String
        Try

            If intTime = 0 Then Return ReturnValueIfZero

            Dim intHours As Integer
            Dim intMinutes As Integer
            Dim intSeconds As Integer
            Dim intMilliSeconds As Integer
            Dim strTime As String

            intHours = intTime \ 10000
            intMinutes = (intTime - (intHours * 10000)) \ 100
            intSeconds = Fix(intTime - (intHours * 10000) - (intMinutes * 100))
            strTime = " AM"

            ' Hours of 100 or more mean the value has more than six digits, so it is reread as
            ' HHMMSSCC. For example, 13054512 gives "13:05:45.12". This form is always 24-hour and
            ' ignores IncludeSeconds and AMPM.
            If intHours >= 100 Then
                intHours = intTime \ 1000000
                intMinutes = (intTime - (intHours * 1000000)) \ 10000
                intSeconds = (intTime - (intHours * 1000000) - (intMinutes * 10000)) \ 100
                intMilliSeconds = Fix(intTime - (intHours * 1000000) - (intMinutes * 10000) - (intSeconds * 100))

                Return intHours.ToString & ":" & Format(intMinutes, "00") & ":" & Format(intSeconds, "00") & "." & Format(intMilliSeconds, "00")

            End If

            If AMPM = True Then
                'We need to check the hours value to determine whether to display AM or PM.
                If intHours = 0 Then
                    'For 12 AM
                    intHours = 12
                ElseIf intHours >= 24 Then
                    ' Hours of 24 and above wrap back to morning, so 25 shows as 1 AM and 24 as 12
                    ' AM. strTime keeps " AM" in both cases.
                    intHours = intHours - 24
                    If intHours = 0 Then
                        'For 12 AM
                        intHours = 12
                    End If
                ElseIf intHours >= 12 Then
                    'For PM, we need to subtract 12 from the hours.
                    strTime = " PM"
                End If
                ' Turns PM hours 13 to 23 into 1 to 11, while 12 stays as 12 PM.
                If intHours > 12 Then intHours = intHours - 12
            Else
                'Else, we don't have to add any time indicator.
                strTime = ""
            End If

            If IncludeSeconds Then
                Return intHours.ToString & ":" & Format(intMinutes, "00") & ":" & Format(intSeconds, "00") & strTime
            Else
                Return intHours.ToString & ":" & Format(intMinutes, "00") & strTime
            End If

        Catch

        End Try
        ' Reached only when an exception was thrown above, so a failure returns the same text as a
        ' zero time.
        Return ReturnValueIfZero
    End Function

    ''' <summary>
    ''' Only Advanced gives "A". Every other value gives "S", which StringToSearchType reads back as
    ''' Simple.
    ''' </summary>
    Friend Function SearchTypeToString(st As EMP_SEARCH_TYPE) As String
        If st = EMP_SEARCH_TYPE.Advanced Then Return "A" Else Return "S"
    End Function

    ''' <summary>
    ''' Matching ignores case, and any string other than "A" gives Simple.
    ''' </summary>
    Friend Function StringToSearchType(theSearchTypeString As String) As EMP_SEARCH_TYPE
        StringToSearchType = EMP_SEARCH_TYPE.Simple
        If String.IsNullOrEmpty(theSearchTypeString) Then
            Return EMP_SEARCH_TYPE.Simple
        ElseIf UCase(theSearchTypeString) = "A" Then
            Return EMP_SEARCH_TYPE.Advanced
        Else
            Return EMP_SEARCH_TYPE.Simple
        End If
    End Function

    ''' <summary>
    ''' Any coverage other than Applicants or Employees is written as "B".
    ''' </summary>
    Friend Function SearchCoverageToString(SC As EMP_SEARCH_COVERAGE) As String
        If SC = EMP_SEARCH_COVERAGE.Applicants Then
            Return "A"
        ElseIf SC = EMP_SEARCH_COVERAGE.Employees Then
            Return "E"
        Else
            Return "B"
        End If
    End Function

    Friend Function StringToSearchCoverage(theString As String) As EMP_SEARCH_COVERAGE
        ' Setting the function's return variable makes a non-empty unrecognised code fall out of
        ' the If chain as Employees.
        StringToSearchCoverage = EMP_SEARCH_COVERAGE.Employees
        If String.IsNullOrEmpty(theString) Then
            Return EMP_SEARCH_COVERAGE.Employees
        ElseIf UCase(theString) = "A" Then
            Return EMP_SEARCH_COVERAGE.Applicants
        ElseIf UCase(theString) = "E" Then
            Return EMP_SEARCH_COVERAGE.Employees
        ElseIf UCase(theString) = "B" Then
            Return EMP_SEARCH_COVERAGE.Both
        End If
    End Function

    ''' <summary>
    ''' SearchBySSN and SearchByAlternateID share "SS", so StringToSearchCategory reads both back as
    ''' SearchBySSN. Any category not listed here is written as "FN".
    ''' </summary>
    Friend Function SearchCategoryToString(sc As EMP_SEARCH_CATEGORY) As String
        If sc = EMP_SEARCH_CATEGORY.SearchByExternalReference Then
            Return "ER"
        ElseIf sc = EMP_SEARCH_CATEGORY.SearchBySSN OrElse sc = EMP_SEARCH_CATEGORY.SearchByAlternateID Then
            Return "SS"
        ElseIf sc = EMP_SEARCH_CATEGORY.SearchByLastName Then
            Return "NM"
        Else
            Return "FN" 'EMP_SEARCH_CATEGORY.SearchByFirstName
        End If
    End Function

    Friend Function StringToSearchCategory(theString As String) As EMP_SEARCH_CATEGORY
        ' The return variable is preset so that an unrecognised code ends the function as
        ' SearchByLastName.
        StringToSearchCategory = EMP_SEARCH_CATEGORY.SearchByLastName
        If String.IsNullOrEmpty(theString) Then
            Return EMP_SEARCH_CATEGORY.SearchByLastName
        ElseIf UCase(theString) = "ER" Then
            Return EMP_SEARCH_CATEGORY.SearchByExternalReference
        ElseIf UCase(theString) = "SS" Then
            Return EMP_SEARCH_CATEGORY.SearchBySSN
        ElseIf UCase(theString) = "NM" Then
            Return EMP_SEARCH_CATEGORY.SearchByLastName
        ElseIf UCase(theString) = "FN" Then
            Return EMP_SEARCH_CATEGORY.SearchByFirstName
        End If
    End Function

    ''' <summary>
    ''' Tags are compared through ToString, so a tag of 5 matches "5". If no item matches, idx stays
    ''' 0 and the first entry is selected, and a failed selection is ignored.
    ''' </summary>
    Public Sub SelectByListItemTag(theCombo As TELTANORComboBox, theListItemTag As Object)
        If theCombo Is Nothing OrElse theCombo.Items.Count = 0 Then Exit Sub
        If theListItemTag Is Nothing Then Exit Sub
        Dim idx As Integer = 0
        For i As Integer = 0 To theCombo.Items.Count - 1
            If theListItemTag Is Nothing Then
                If theCombo.ListItemTag(i) Is Nothing Then
                    idx = i
                    Exit For
                End If
            ElseIf theCombo.ListItemTag(i) IsNot Nothing AndAlso theCombo.ListItemTag(i).ToString = theListItemTag.ToString Then
                idx = i
                Exit For
            End If
        Next
        Try
            theCombo.SelectedIndex = idx
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The code is the one StringToGenderInfo reads back: MALE_TO_FEMALE is "X", FEMALE_TO_MALE is
    ''' "N", BOTH is "B", NO_DISTINCTION is "G", others use the first letter of the enum member's
    ''' name, and UNKNOWN becomes a single space.
    ''' </summary>
    Friend Function GenderInfoToString(GI As GENDERINFO) As String
        GenderInfoToString = Space(1)
        Select Case GI
            Case GENDERINFO.UNKNOWN : Return Space(1)
            Case GENDERINFO.MALE_TO_FEMALE : Return "X"
            Case GENDERINFO.FEMALE_TO_MALE : Return "N"
            Case GENDERINFO.BOTH : Return "B"
            Case GENDERINFO.NO_DISTINCTION : Return "G"
        End Select
        Return GI.ToString.Substring(0, 1)
    End Function

    ''' <summary>
    ''' Only the exact single-letter codes are recognised. Anything else, including Nothing and the
    ''' single space written for UNKNOWN, gives UNKNOWN.
    ''' </summary>
    Friend Function StringToGenderInfo(GI As String) As GENDERINFO
        If GI = "M" Then
            Return GENDERINFO.MALE
        ElseIf GI = "F" Then
            Return GENDERINFO.FEMALE
        ElseIf GI = "X" Then
            Return GENDERINFO.MALE_TO_FEMALE
        ElseIf GI = "N" Then
            Return GENDERINFO.FEMALE_TO_MALE
        ElseIf GI = "B" Then
            Return GENDERINFO.BOTH
        ElseIf GI = "G" Then
            Return GENDERINFO.NO_DISTINCTION
        Else
            Return GENDERINFO.UNKNOWN
        End If
    End Function

    ''' <summary>
    ''' Ten spaces keep the same width as the "MM/dd/yyyy" text, so fixed-width output lines up for
    ''' unset dates. In the pattern, "/" is replaced by the current culture's date separator.
    ''' </summary>
    Friend Function getMMDDYYYYDateFromDate(theDate As Date) As String
        If theDate.CompareTo(#12/31/1899#) = 0 Then
            ' if the date has not been set ...
            Return Space(10)
        ElseIf isZeroDate(theDate) Then
            Return Space(10)
        Else
            Return theDate.ToString("MM/dd/yyyy")
        End If
    End Function

    ''' <summary>
    ''' Eight spaces match the width of "MMddyyyy". Unlike getMMDDYYYYDateFromDate, this does not
    ''' also test isZeroDate.
    ''' </summary>
    Friend Function getMMDDYYYYFromDate(theDate As Date) As String
        If theDate.CompareTo(#12/31/1899#) = 0 Then
            ' if the date has not been set ...
            Return Space(8)
        Else
            Return theDate.ToString("MMddyyyy")
        End If
    End Function

    ''' <summary>
    ''' Any date on or before ZERO_DATE gives eight zeros, which keeps the same width as the
    ''' yyyyMMdd output.
    ''' </summary>
    Friend Function getCCYYMMDDStringFromDate(theDate As Date) As String
        If theDate <= TELTANORDateTimePicker.ZERO_DATE Then
            Return New String("0"c, 8)
        Else
            Return theDate.ToString("yyyyMMdd")
        End If
    End Function

    ''' <summary>
    ''' Reads the first eight characters as yyyyMMdd. Nothing, an empty string or a shorter string
    ''' gives ZERO_DATE.
    ''' </summary>
    Friend Function getDateFromCCYYMMDDString(theString As String) As Date
        getDateFromCCYYMMDDString = TELTANORDateTimePicker.ZERO_DATE
        If theString Is Nothing Then Return TELTANORDateTimePicker.ZERO_DATE
        If String.IsNullOrEmpty(theString) Then Return TELTANORDateTimePicker.ZERO_DATE
        If theString.Length < 8 Then Return TELTANORDateTimePicker.ZERO_DATE
        theString = theString.Substring(0, 8)
        Dim retDate As Date
        ' Non-numeric text or an impossible month or day throws. The exception is caught, and
        ' retDate keeps the default Date value, which is not ZERO_DATE.
        Try
            retDate = New Date(CInt(theString.Substring(0, 4)), CInt(theString.Substring(4, 2)), CInt(theString.Substring(6, 2)))
        Catch ex As Exception
        End Try
        Return retDate
    End Function

    ''' <summary>
    ''' A zero date gives an empty string. With includeTime, the time is appended in 24-hour form
    ''' after a space.
    ''' </summary>
    Public Function FormatTELTANORDateString(d As Date, Optional includeTime As Boolean = False) As String
        If isZeroDate(d) Then Return ""
        Dim ret As String = ""
        Try
            ret = Format(d, "MM/dd/yyyy")
            If includeTime Then
                ret &= " " & Format(d, "HH:mm:ss")
            End If
        Catch
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' For example, "ABCDEFG" with size 3 gives three pieces, "ABC", "DEF" and "G". A size of zero,
    ''' or one at least as long as the string, returns the whole string as the only element.
    ''' </summary>
    Friend Function SplitStringIntoFixedSizeStringArray(theString As String, theSize As Integer) As String()
        If theString Is Nothing Then Return Nothing
        If theSize = 0 Then Return New String() {theString}
        If theSize >= theString.Length Then Return New String() {theString}
        Dim retArr As String() = Nothing
        ' The / operator divides as floating point, so Ceiling counts a shorter last piece: 7 / 3
        ' gives 2.33, which rounds up to 3.
        Dim numberOfStrings As Integer = CInt(Math.Ceiling(theString.Length / theSize))
        Dim lengthOfStringToSplit As Integer = theString.Length
        Dim currentPos As Integer = 0
        ReDim retArr(0 To numberOfStrings - 1)
        For i As Integer = 0 To numberOfStrings - 1
            ' Only the last piece can be shorter than theSize, and it takes whatever text is left.
            If (lengthOfStringToSplit - currentPos) >= theSize Then
                retArr(i) = theString.Substring(currentPos, theSize)
            Else
                retArr(i) = theString.Substring(currentPos)
            End If
            currentPos = currentPos + theSize
        Next
        Return retArr
    End Function

    ''' <summary>
    ''' Only controls whose type is exactly TELTANORDateTimePicker are restyled, and a Nothing list
    ''' is skipped.
    ''' </summary>
    Friend Sub ChangeDatePickerStyle(theForm As Form, theStyle As TELTANORDatePickerStyle)
        Dim theList As ArrayList = getAllControlsOnForm(theForm)
        If theList IsNot Nothing Then
            For Each theControl As Control In theList
                If theControl.GetType Is GetType(TELTANORDateTimePicker) Then
                    CType(theControl, TELTANORDateTimePicker).Style = theStyle
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Unlike ClearDates, a picker holding today's date is first moved to the next day, and only
    ''' then is ClearDate called on it.
    ''' </summary>
    Public Sub ClearDatesOnForm(ByRef theForm As Form)
        Dim theList As ArrayList = getAllControlsOnForm(theForm)
        For Each theControl As Control In theList
            If theControl.GetType Is GetType(TELTANORDateTimePicker) Then
                With CType(theControl, TELTANORDateTimePicker)
                    If .Value = Date.Today Then
                        Dim newDate As Date = DateAdd(DateInterval.Day, 1, Date.Today)
                        .Value = newDate
                    End If
                    .ClearDate()
                End With
            End If
        Next
    End Sub

    ''' <summary>
    ''' With skipIfUnEditable True, pickers whose Editable is False are left untouched. With False,
    ''' this behaves like the one-argument overload.
    ''' </summary>
    Public Sub ClearDatesOnForm(ByRef theForm As Form, skipIfUnEditable As Boolean)
        Dim theList As ArrayList = getAllControlsOnForm(theForm)
        For Each theControl As Control In theList
            If theControl.GetType Is GetType(TELTANORDateTimePicker) Then
                With CType(theControl, TELTANORDateTimePicker)
                    If Not skipIfUnEditable OrElse .Editable Then
                        If .Value = Date.Today Then
                            Dim newDate As Date = DateAdd(DateInterval.Day, 1, Date.Today)
                            .Value = newDate
                        End If
                        .ClearDate()
                    End If
                End With
            End If
        Next
    End Sub

    ''' <summary>
    ''' Passes reset True so that each call starts from a new list instead of adding to the one left
    ''' by the previous call.
    ''' </summary>
    Public Function getAllControlsOnForm(theForm As Form) As ArrayList
        Return getAllControlsOnContainer(theForm, True)
    End Function

    ''' <summary>
    ''' The Static list survives between calls. Recursive calls pass reset False so that nested
    ''' controls are added to the same list, and a top-level reset replaces it with a new instance.
    ''' The order is depth-first, with each container placed before its children.
    ''' </summary>
    Public Function getAllControlsOnContainer(container As Control, reset As Boolean) As ArrayList
        Static retArray As ArrayList = New ArrayList
        If reset Then retArray = New ArrayList()
        ' The parameter is reused as the loop variable. For Each reads container.Controls only
        ' once, at the start, so the loop still walks the original container's children.
        For Each container In container.Controls
            ' Both branches add the control, and only controls that have children of their own are
            ' descended into.
            If container.Controls.Count = 0 Then
                retArray.Add(container)
            Else 'the container contains other components and containers ...
                retArray.Add(container)
                getAllControlsOnContainer(container, False)
            End If
        Next
        Return retArray
    End Function

    ''' <summary>
    ''' Each root node is added, followed by whatever getAllSubNodesOfTreeView returns for it, and
    ''' the list is then converted to a typed array.
    ''' </summary>
    Public Function GetAllNodesOfTreeView(ByVal TV As TreeView) As TreeNode()
        Dim TNs As ArrayList = New ArrayList
        Dim Node As TreeNode

        For Each Node In TV.Nodes
            TNs.Add(Node)
            TNs.AddRange(getAllSubNodesOfTreeView(Node, True))
        Next

        Return DirectCast(TNs.ToArray(GetType(TreeNode)), TreeNode())
    End Function

#End Region 'constants

End Module
