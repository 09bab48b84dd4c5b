Option Strict Off
Option Explicit On
Imports SolteZa.EntryPoint
Imports QSSSystem.ConstantsAndStructures.QSSEnumerations.DATAFORMAT
Imports QSSSystem.ConstantsAndStructures.QSSEnumerations.DATAJUSTIFIED
Imports QSSSystem.ConstantsAndStructures.QSSEnumerations.COMPARISONTYPE
Imports QSSSystem.ConstantsAndStructures.QSSEnumerations
Imports QSSSystem.GUI
Imports QSSSystem.GUI.Controls

Partial Module modGlobal

    '***************************************************************************************************
    '***************************************************************************************************
    '**  BEG RELOCATED FROM CHURRMAV ROUTINES
    '*************************************************************************************************** 
    ' This routine was copied from SolteZaAuditMgt.1_Global_Functions
    Public Function HPYesNoToBoolean(ByVal YesNo As String) As Boolean

        ' Case-insensitive. Y, YES, T and TRUE are true, and null or anything else is false.
        If YesNo Is Nothing Then
            Return False
        End If

        Select Case UCase(YesNo)
            Case "Y", "YES", "T", "TRUE"
                Return True
            Case Else
                Return False
        End Select

    End Function

    ' This routine was copied from SolteZaAuditMgt.1_Global_Functions
    Public Function BooleanToHPYesNo(ByVal theBoolean As Boolean) As String

        ' Always one letter, "Y" or "N", and HPYesNoToBoolean reads both back.
        Return IIf(theBoolean, "Y", "N")

    End Function

    '**  BEG BORROWED FROM SolteZaEmployeeV2.1_GLOBAL_Federal_Card_Calculations

    Public Function SafeString2Integer(ByVal str As String) As Integer

        Dim x As Integer

        If str Is Nothing Then Return 0

        ' TryParse takes only whole numbers, with an optional sign and surrounding spaces. " 42"
        ' gives 42, while "2.5", "1,000" and values beyond Integer range give 0.
        If Integer.TryParse(str, x) Then
            Return x
        End If

        Return 0

    End Function

    Public Function Integer2String(ByVal theInt As Integer) As String

        Return CStr(theInt)

    End Function


    ' This routine was copied from SolteZaAuditMgt.1_Global_Functions
    Public Function HPSexToGenderInfo(ByVal HPSex As String) As GENDERINFO

        If HPSex Is Nothing Then Return GENDERINFO.NOTPROVIDED

        ' Case-insensitive. Null and unknown codes map to NOTPROVIDED, which GenderInfoToHPSex
        ' writes back as a single space.
        Select Case UCase(HPSex)
            Case "M", "MALE"
                Return GENDERINFO.MALE
            Case "F", "FEMALE"
                Return GENDERINFO.FEMALE
            Case "X"
                Return GENDERINFO.NONBINARY
            Case "N"
                Return GENDERINFO.NOTSPECIFIED
            Case "B"
                Return GENDERINFO.NOTSPECIFIEDREPORTASMALE
            Case "G"
                Return GENDERINFO.NOTSPECIFIEDREPORTASFEMALE
            Case Else
                Return GENDERINFO.NOTPROVIDED
        End Select

    End Function

    ' This routine was copied from SolteZaEmployeeV2.1_GLOBAL_Federal_Card_Calculations
    Public Function GenderInfoToHPSex(ByVal GI As GENDERINFO) As String

        GenderInfoToHPSex = Space(1)

        ' Each value gives the code HPSexToGenderInfo reads back, so MALE gives "M" and FEMALE gives "F".
        If GI = GENDERINFO.NONBINARY Then
            GenderInfoToHPSex = "X"
        ElseIf GI = GENDERINFO.NOTSPECIFIEDREPORTASMALE Then
            GenderInfoToHPSex = "B"
        ElseIf GI = GENDERINFO.NOTSPECIFIEDREPORTASFEMALE Then
            GenderInfoToHPSex = "G"
        ElseIf GI <> GENDERINFO.NOTPROVIDED Then
            GenderInfoToHPSex = GI.ToString.Substring(0, 1)
        Else
            GenderInfoToHPSex = Space(1)
        End If

    End Function

    ' This routine was copied from SolteZaAuditMgt.1_Global_Functions
    Public Function GetGenderDescription(ByVal genderCode As String) As String
        GetGenderDescription = String.Empty
        ' Exact, case-sensitive match, unlike HPSexToGenderInfo. Lowercase, unknown or null codes
        ' return an empty string.
        If genderCode = "M" Then
            GetGenderDescription = "M - Male"
        ElseIf genderCode = "F" Then
            GetGenderDescription = "F - Female"
        ElseIf genderCode = "N" Then
            GetGenderDescription = "N - Not Specified"
        ElseIf genderCode = "X" Then
            GetGenderDescription = "X - Non-Binary"
        ElseIf genderCode = "B" Then
            GetGenderDescription = "B - Not Specified, report as male"
        ElseIf genderCode = "G" Then
            GetGenderDescription = "G - Not Specified, report as female"
        End If
    End Function

    '**  BEG BORROWED FROM SolteZaEmployeeV2.1_GLOBAL_quality_assurance
    Public Function GetDI0SSNKeyForEmployee(ByVal theEmployee As Employee) As String
        If theEmployee Is Nothing Then Return Nothing

        Dim strKEY As String = Nothing
        Try
            ' The key is District, a literal "0", then SSN. Any exception reading them returns
            ' Nothing, the same as a null employee.
            strKEY = theEmployee.District & "0" & theEmployee.SSN
        Catch ex As Exception

        End Try

        Return strKEY

    End Function


    'This routine was copied from SolteZaAuditMgt.1_Global_Functions
    '
    ' Description: Returns true or false depending on a passed date.
    ' Formatted within the current culture.
    '
    ' Parameters: myDate - A date within the current culture's format
    '
    ' Returns:      True, myDate is a zero date.
    '               False, myDate is not a zero date.
    '
    ' Overload: The method is overloaded.
    '
    '***********************************************************************************
    Public Function isZeroDate(ByVal myDate As Date) As Boolean

        ' Three sentinels count as zero: 12/31/1899, Date.MinValue (returned by StringToDate on
        ' failure) and QSSDateTimePicker.ZERO_DATE (returned by String2Date on failure).
        isZeroDate = False

        ' Perform checks for a null date along with the current culture's lower/upper
        ' limit zero date.
        If (myDate = #12/31/1899# OrElse
            myDate = Date.MinValue OrElse
            myDate = QSSDateTimePicker.ZERO_DATE) Then
            isZeroDate = True
        Else
            isZeroDate = False
        End If

    End Function


    'This routine was copied from SolteZaAuditMgt.1_Global_Functions
    ' Description: Returns true or false depending on a passed date.
    ' Formatted within the current culture.
    '
    ' Parameters: myString - A date within the current culture's format
    '
    ' Returns:      True, myString is a zero date.
    '               False, myString is not a zero date.
    '
    ' Overload: The method is overloaded.
    '
    '***********************************************************************************
    Public Function isZeroDate(ByVal myString As String) As Boolean

        Dim myDate As Date

        Try
            ' Under Option Strict Off this assignment converts the text as a date in the current
            ' culture. Text that won't convert is reported as a zero date.
            myDate = myString
        Catch
            Return True
        End Try

        Return isZeroDate(myDate)

    End Function

    'This routine was copied from SolteZaAuditMgt.1_Global_Functions
    Friend Sub NumericTextBox_KeyDown(sender As Object, e As KeyEventArgs)

        ' Only QSSTextBox senders are filtered. Keys that exit early are let through, including
        ' other Ctrl and Alt combinations such as Ctrl+C.
        Dim qtb As Controls.QSSTextBox = TryCast(sender, Controls.QSSTextBox)
        If qtb Is Nothing Then Exit Sub

        ' Function keys, Tab, editing keys and arrow keys always pass, even with modifiers held.
        If e.KeyCode = Keys.F1 OrElse
           e.KeyCode = Keys.F2 OrElse
           e.KeyCode = Keys.F3 OrElse
           e.KeyCode = Keys.F4 OrElse
           e.KeyCode = Keys.F5 OrElse
           e.KeyCode = Keys.F6 OrElse
           e.KeyCode = Keys.F7 OrElse
           e.KeyCode = Keys.F8 OrElse
           e.KeyCode = Keys.F9 OrElse
           e.KeyCode = Keys.F10 OrElse
           e.KeyCode = Keys.F11 OrElse
           e.KeyCode = Keys.F12 OrElse
           e.KeyCode = Keys.Tab OrElse
           e.KeyCode = Keys.Back OrElse
           e.KeyCode = Keys.Delete OrElse
           e.KeyCode = Keys.Left OrElse
           e.KeyCode = Keys.Right OrElse
           e.KeyCode = Keys.Up OrElse
           e.KeyCode = Keys.Down Then
            Exit Sub
        End If

        If e.KeyCode = Keys.D0 OrElse
           e.KeyCode = Keys.D1 OrElse
           e.KeyCode = Keys.D2 OrElse
           e.KeyCode = Keys.D3 OrElse
           e.KeyCode = Keys.D4 OrElse
           e.KeyCode = Keys.D5 OrElse
           e.KeyCode = Keys.D6 OrElse
           e.KeyCode = Keys.D7 OrElse
           e.KeyCode = Keys.D8 OrElse
           e.KeyCode = Keys.D9 Then
            ' Shift with a top-row digit produces a symbol, so only unshifted digits pass.
            If Not e.Shift Then Exit Sub

        ElseIf e.KeyCode = Keys.NumPad0 OrElse
           e.KeyCode = Keys.NumPad1 OrElse
           e.KeyCode = Keys.NumPad2 OrElse
           e.KeyCode = Keys.NumPad3 OrElse
           e.KeyCode = Keys.NumPad4 OrElse
           e.KeyCode = Keys.NumPad5 OrElse
           e.KeyCode = Keys.NumPad6 OrElse
           e.KeyCode = Keys.NumPad7 OrElse
           e.KeyCode = Keys.NumPad8 OrElse
           e.KeyCode = Keys.NumPad9 OrElse
           e.KeyCode = Keys.Home OrElse
           e.KeyCode = Keys.End Then
            ' Numpad digits pass whether or not Shift is held, and so do Home and End.
            Exit Sub

        ElseIf e.Control AndAlso e.KeyCode = Keys.Space Then
            ' ctrl+space

        ElseIf (e.Shift AndAlso e.KeyCode = Keys.Insert) OrElse (e.Control AndAlso e.KeyCode = Keys.V) Then
            ' shift+ins or ctrl+v
            If My.Computer.Clipboard.ContainsText Then
                Dim strText As String = My.Computer.Clipboard.GetText()
                If IsNumeric(strText) Then
                    ' Pasted text must be numeric and must fit MaxLength after it replaces the
                    ' selection. With MaxLength 5, text "123" and one character selected, pasting
                    ' "45" gives 2 + 3 - 1 = 4, so the paste is let through.
                    If strText.Length + qtb.Text.Length - qtb.SelectionLength > qtb.MaxLength Then
                        ' String is too long
                    Else
                        Exit Sub
                    End If
                End If
            ElseIf e.Alt OrElse e.Control Then
                ' ignore all ctrl and alt
                Exit Sub
            End If
        ElseIf e.Alt OrElse e.Control Then
            ' ignore all ctrl and alt
            Exit Sub
        End If

        ' Prevent keypress
        e.Handled = True
        ' Setting SuppressKeyPress as well as Handled keeps the character from reaching KeyPress
        ' and the text box. Everything reaching here is blocked: letters, '.', '-', Shift+digit,
        ' Ctrl+Space, Shift+Insert with no clipboard text, and a paste that is not numeric or too
        ' long.
        e.SuppressKeyPress = True

    End Sub

    Public Function IsNumberKey(ByVal key As Keys) As Boolean

        Select Case key
            Case Keys.D0, Keys.D1, Keys.D2, Keys.D3, Keys.D4, Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9,
             Keys.NumPad0, Keys.NumPad1, Keys.NumPad2, Keys.NumPad3, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.NumPad8, Keys.NumPad9
                Return True
            Case Else
                Return False
        End Select

    End Function

    Public Function IsFunctionKey(ByVal key As Keys) As Boolean

        Select Case key
            Case Keys.F1, Keys.F2, Keys.F3, Keys.F4, Keys.F5, Keys.F6, Keys.F7, Keys.F8, Keys.F9, Keys.F10, Keys.F11, Keys.F12,
             Keys.F13, Keys.F14, Keys.F15, Keys.F16, Keys.F17, Keys.F18, Keys.F19, Keys.F20, Keys.F21, Keys.F22, Keys.F23, Keys.F24
                Return True
            Case Else
                Return False
        End Select

    End Function

    Public Function IsNavigationKey(ByVal key As Keys) As Boolean

        ' Listed keys have empty arms, so they leave the Select and reach Return True. Only Case
        ' Else returns False.
        Select Case key
            Case Keys.CapsLock
            Case Keys.Delete
            Case Keys.Down
            Case Keys.End
            Case Keys.Escape
            Case Keys.Home
            Case Keys.Insert
            Case Keys.Left
            Case Keys.Next
            Case Keys.NumLock
            Case Keys.PageDown
            Case Keys.PageUp
            Case Keys.Prior
            Case Keys.Right
            Case Keys.Up
            Case Else
                Return False
        End Select
        Return True

    End Function

    ' This routine was copied from SolteZaAuditMgt.1_Global_Functions
    '
    ' Description: Converts a string to a date.
    '
    ' Parameters:   sDate - A string (.NET Version).
    '
    ' Returns:      Date.
    '
    ' Overload: The method is overloaded.
    '
    '***********************************************************************************
    Public Function StringToDate(ByVal sDate As String) As Date

        ' A string IsDate accepts in the current culture is converted as is. A string that is
        ' neither such a date nor a valid six-character legacy date makes the function fall off
        ' its end and return Date.MinValue, which isZeroDate reports as a zero date.
        If IsDate(sDate) Then
            ' If we have a .NET formatted date, use that
            Return sDate

        ElseIf sDate IsNot Nothing AndAlso sDate.Length = 6 Then

            ' A legacy date passed in, check it.
            Dim tDate As String = Format$(Val(sDate), "0#/0#/0#")
            ' Val keeps the digits and the mask pads them to six and inserts slashes, so "010524"
            ' becomes 10524 and then "01/05/24", read in the current culture. Text with no leading
            ' digits gives "00/00/00", which fails IsDate.
            If IsDate(tDate) Then
                ' Good to load
                Return tDate
            End If

        End If

    End Function


    'This routine was copied from SolteZaAuditMgt.1_Global_Functions
    ' Convert string to double.
    Public Function StringToDouble(ByVal sNumber As String) As Double
        Try
            ' Trim runs inside the Try, so a null string also ends up as 0. " 12.5 " gives 12.5 in
            ' a culture using '.' as the decimal mark.
            sNumber = sNumber.Trim()
            Return CDbl(sNumber)
        Catch ex As Exception
            Return 0
        End Try

    End Function

    'This routine was copied from SolteZaAuditMgt.1_Global_Functions
    ' Convert string to integer.
    Public Function StringToInteger(ByVal sNumber As String) As Integer
        Try
            ' CInt accepts decimals and rounds half to even, so "2.5" gives 2 and "3.5" gives 4,
            ' where SafeString2Integer returns 0 for both. Non-numeric and out-of-range text
            ' return 0.
            Return CInt(sNumber)
        Catch ex As Exception
            Return 0
        End Try

    End Function

    'This routine was copied from SolteZaAuditMgt.1_Global_Functions
    '   Always convert the result to a double first then
    '   apply the requested string format.
    Public Function FormatNumericString(ByVal sNumber As String, Optional sFormat As String = _
                "#,##0.00") As String
        ' Text that won't convert formats as 0, so "abc" gives "0.00" with the default format.
        Return Format(StringToDouble(sNumber), sFormat)
    End Function
    Public Function FormatNumericString(ByVal dblNumber As Double, Optional sFormat As String = _
            "#,##0.00") As String
        Return dblNumber.ToString(sFormat)
    End Function
    Public Function FormatNumericString(ByVal intNumber As Integer, Optional sFormat As String = _
            "#,##0.00") As String
        ' With the default format an integer gains two decimals, so 1234 gives "1,234.00" with
        ' separators from the current culture.
        Return intNumber.ToString(sFormat)
    End Function

    'This routine was copied from SolteZaAuditMgt.1_Global_Functions
    Public Sub SetFormDisplayStatus(ByVal theForm As Form, ByVal theMessage As String)
        QSSSystem.QSSNetBase.QSSStatusStripManager.setStatusMessage(theForm, theMessage)
    End Sub

    'This routine was copied from SolteZaAuditMgt.1_Global_Functions
    Public Sub SetFormDisplayStatus(ByVal theForm As QSSSystem.QSSNetBase.IDataForm, ByVal theMessage As String)
        ' The IDataForm must also be a Form, or CType throws InvalidCastException.
        QSSSystem.QSSNetBase.QSSStatusStripManager.setStatusMessage(CType(theForm, Form), theMessage)
    End Sub

    Public Function GridSortDates(ByVal itemA As Object, ByVal itemB As Object) As Integer
        Dim dt1 As Date = QSSDateTimePicker.ZERO_DATE
        Dim dt2 As Date = QSSDateTimePicker.ZERO_DATE

        Try
            ' Null or unparsable items stay at ZERO_DATE, so they sort together and compare with
            ' real dates as ZERO_DATE does.
            dt1 = String2Date(itemA.ToString())
        Catch ex As Exception

        End Try

        Try
            dt2 = String2Date(itemB.ToString())
        Catch ex As Exception

        End Try

        Return Date.Compare(dt1, dt2)

    End Function

    Public Function String2Date(ByVal holddate As String) As Date

        Dim S2D As Date = QSSDateTimePicker.ZERO_DATE
        Try
            ' Non-date text returns ZERO_DATE, not the Date.MinValue that StringToDate returns.
            If IsDate(holddate) Then
                S2D = holddate
            End If
        Catch ex As Exception

        End Try

        Return S2D

    End Function


    ''' <summary>
    ''' Returns the business year beginning date for the year passed in
    ''' </summary>
    ''' <param name="year">Year</param>
    ''' <returns>Date</returns>
    Public Function FiscalYearBegDate(ByVal year As String) As Date

        Try
            ' A fiscal year is named by the year it ends in. For a full year of 2024 this gives
            ' July 1, 2023, and FiscalYearEndDate gives June 30, 2024. If the conversion fails,
            ' Date.MinValue is returned.
            Dim FullYear As Integer = CInt(getFullYear(year))
            Dim iYear As Integer = FullYear - 1
            Return New Date(iYear, 7, 1)
        Catch ex As Exception
            '* Do nothing
        End Try

    End Function


    ''' <summary>
    ''' Returns the Fiscal year End Date of a given year
    ''' </summary>
    ''' <param name="year"></param>
    ''' <returns></returns>
    Public Function FiscalYearEndDate(ByVal year As String) As Date
        Try
            ' On failure this also returns Date.MinValue.
            Dim FullYear As Integer = CInt(getFullYear(year))
            Return New Date(FullYear, 6, 30)
        Catch ex As Exception

        End Try

    End Function
    Friend Function FixDate(ByVal strDate As String) As String
        ' Reorders an eight-character year-month-day string, so "20240315" becomes "03/15/2024".
        ' Nothing is validated, and shorter input leaves empty pieces between the slashes.
        FixDate = Mid(strDate, 5, 2) & "/" & Mid(strDate, 7, 2) & "/" & Mid(strDate, 1, 4)
    End Function

    Public Function ZeroPad(ByVal NumIn As String, ByVal LenIn As Integer) As String

        Dim vbZeroLen As Integer
        NumIn = NumIn

        ' Input already at or over LenIn is returned unchanged, not cut. ZeroPad("42", 5) gives
        ' "00042", and ZeroPad("123456", 5) gives "123456".
        vbZeroLen = LenIn - Len(NumIn)

        If vbZeroLen > 0 Then
            ZeroPad = New String("0"c, vbZeroLen) & NumIn
        Else
            ZeroPad = NumIn
        End If

    End Function

    ''' <summary>Dynamically sets the dropped width of a combo box per the width of its longest item.</summary>
    ''' <param name="qdd" >QSSComboBox|input|QSSComboBox whose width is to be set.</param>
    ''' <param name="WidenControl" >Boolean|input|Indicates whether to set the width of the control itself to the width of the measured longest item if it's wider than the control's current width.</param>
    Friend Sub SetDroppedWidth(qdd As TELTANORSystem.GUI.Controls.TELTANORComboBox, Optional WidenControl As Boolean = False)

        Try
            If qdd.IsDisposed Then Exit Sub

            'Inorder to display a scroll bar 'I found 20 (this number could change in future) pixels are needed and expirementally I
            'found 6 pixels are needed around the scrollbar.So I modified the code to display 6 extra pixels (3 on
            'each side of the scroll bar)
            Dim iBufferAwayFromScrollBarWidth As Integer = 20
            Dim extraPixels As Integer = 6

            With qdd
                ' Adds 26 pixels to the widest item, so a 150-pixel item gives 176.
                Dim iCmboWidth As Integer = GetLongestItem(qdd) + iBufferAwayFromScrollBarWidth + extraPixels
                ' This only widens. The drop-down, and with WidenControl the control itself,
                ' change only when the result exceeds the current control width.
                If iCmboWidth > 0 AndAlso iCmboWidth > .Width Then
                    .DropDownWidth = iCmboWidth
                    If WidenControl Then .Width = iCmboWidth
                End If
            End With

        Catch ex As Exception
            'Keep Quiet Here
        End Try

    End Sub

    ''' <summary>Dynamically sets the dropped width of a combo box per the width of its longest item where the combo sources from a DataTable/DataView.</summary>
    ''' <param name="qdd" >QSSComboBox|input|QSSComboBox whose width is to be set.</param>
    ''' <param name="ColumnName" >String|input|DataSource column name.</param>
    ''' <param name="ColumnIndex" >Integer|input|DataSource column ordinal position (used when ColumnName is not specified.</param>
    ''' <param name="WidenControl" >Boolean|input|Indicates whether to set the width of the control itself to the width of the measured longest item if it's wider than the control's current width.</param>
    Friend Sub SetDroppedWidth(qdd As TELTANORSystem.GUI.Controls.TELTANORComboBox, ColumnName As String, Optional ColumnIndex As Integer = 0, Optional WidenControl As Boolean = False)

        Try

            'Inorder to display a scroll bar 'I found 20 (this number could change in future) pixels are needed and expirementally I
            'found 6 pixels are needed around the scrollbar.So I modified the code to display 6 extra pixels (3 on
            'each side of the scroll bar)
            Dim iBufferAwayFromScrollBarWidth As Integer = 20
            Dim extraPixels As Integer = 6

            With qdd
                ' DataSource must be a DataTable. Any other source throws here, and the catch
                ' leaves both widths unchanged.
                Dim itbl As DataTable = .DataSource
                Dim iCmboWidth As Integer = GetLongestItem(qdd, itbl, ColumnName, ColumnIndex) + iBufferAwayFromScrollBarWidth + extraPixels
                If iCmboWidth > 0 AndAlso iCmboWidth > .Width Then
                    .DropDownWidth = iCmboWidth
                    If WidenControl Then .Width = iCmboWidth
                End If
            End With

        Catch ex As Exception
            'Keep Quiet Here
        End Try

    End Sub
    Friend Function GetLongestItem(ByVal qdd As Controls.QSSComboBox) As Integer

        '  Return longest item in New units
        Dim numChars As Integer
        Dim strItem As String

        Dim ItemSize As New SizeF
        Dim MaxWidth As Single
        Dim g As Graphics

        ' Measures with the control's own font and rounds to whole pixels. An empty list returns
        ' 0.
        g = qdd.CreateGraphics()

        For numChars = 0 To qdd.Items.Count - 1
            strItem = qdd.Items(numChars).ToString
            ItemSize = g.MeasureString(New String(strItem.ToCharArray), qdd.Font)
            If ItemSize.Width > MaxWidth Then
                MaxWidth = ItemSize.Width
            End If
        Next
        g.Dispose()

        Return CInt(MaxWidth)

    End Function

    Friend Function GetLongestItem(ByVal cbo As System.Windows.Forms.ComboBox) As Integer

        '  Return longest item in New units
        Dim numChars As Integer
        Dim strItem As String

        Dim ItemSize As New SizeF
        Dim MaxWidth As Single
        Dim g As Graphics

        g = cbo.CreateGraphics()

        For numChars = 0 To cbo.Items.Count - 1
            strItem = cbo.Items(numChars).ToString
            ItemSize = g.MeasureString(New String(strItem.ToCharArray), cbo.Font)
            If ItemSize.Width > MaxWidth Then
                MaxWidth = ItemSize.Width
            End If
        Next
        g.Dispose()

        Return CInt(MaxWidth)

    End Function

    Friend Function GetLongestItem(ByVal qdd As Controls.QSSComboBox, ByVal tbl As DataTable, Optional ColumnName As String = "", Optional ColumnIndex As Integer = 0) As Integer

        Dim numChars As Integer
        Dim strItem As String

        Dim ItemSize As New SizeF
        Dim MaxWidth As Single
        Dim g As Graphics

        ' Any error, such as a null table with no name given or an index out of range, returns 0
        ' rather than a partial width.
        Try
            ' A named column wins over ColumnIndex. A null table or an unknown name measures as 0.
            If ColumnName <> "" Then
                If tbl Is Nothing Then
                    Return 0
                End If
                If Not tbl.Columns.Contains(ColumnName) Then
                    Return 0
                End If
                ColumnIndex = tbl.Columns.Item(ColumnName).Ordinal
            End If

            g = qdd.CreateGraphics()

            For numChars = 0 To tbl.Rows.Count - 1
                ' DBNull cells pass this check and measure as empty text.
                If Not tbl.Rows(numChars)(ColumnIndex) Is Nothing Then
                    strItem = tbl.Rows(numChars)(ColumnIndex).ToString
                    ItemSize = g.MeasureString(New String(strItem.ToCharArray), qdd.Font)
                    If ItemSize.Width > MaxWidth Then
                        MaxWidth = ItemSize.Width
                    End If
                End If
            Next

        Catch ex As Exception
            Return 0
        Finally
            If g IsNot Nothing Then g.Dispose()
        End Try

        Return CInt(MaxWidth)

    End Function

    Friend Function GetUserPreset(ByVal masterfileid As String) As String()
        '************************************************
        '*  Description:
        '*     This subroutine restores user sort selections from the user
        '*     preferences file.
        '*  Revised: 02/24/1997
        '************************************************
        Dim iRows As Integer
        ' Holds up to 101 values (indexes 0 to 100) in BulkTags order. Unused slots stay Nothing,
        ' which is where SaveUserPreset stops. More tags throw, and the catch returns the slots
        ' already filled.
        Dim x(100) As String

        Try
            '** Get the sort and filter options selected earlier
            Dim UP As New QSSSystem.QSSNetBase.ProcessPreset
            ' "rtsmaf" is read under PresetSystem and every other id under "UTL", matching
            ' SaveUserPreset. A failed load returns Nothing rather than an array.
            If masterfileid = "rtsmaf" Then
                If Not UP.GetBulkTags(PresetSystem, masterfileid, "00", "0001") Then Return Nothing
            Else
                If Not UP.GetBulkTags("UTL", masterfileid, "00", "0001") Then Return Nothing
            End If
            Dim aItem As KeyValuePair(Of String, String)
            For Each aItem In UP.BulkTags
                x(iRows) = aItem.Value
                iRows += 1
            Next
            UP = Nothing

        Catch ex As Exception

        End Try

        Return x

    End Function

    ' Save header row fields, sort fields, and non-field values
    Friend Function SaveUserPreset(ByVal masterfileid As String, ByVal savedata() As String) As Boolean
        '************************************************
        '* Parameters:
        '*     savedata         - strArray of names to store in the user defaults file
        '*
        '* Revised: 02/20/1997
        '************************************************
        Dim i As Integer

        ' A null array or a null first value saves nothing and returns False.
        If savedata Is Nothing OrElse savedata(0) Is Nothing Then Return False

        Try
            Dim UP As New QSSSystem.QSSNetBase.ProcessPreset
            For i = 0 To savedata.GetUpperBound(0)
                ' Saving stops at the first Nothing, so values after a gap are dropped. Tags are
                ' named tag000, tag001 and so on by position.
                If savedata(i) Is Nothing Then Exit For
                UP.AddBulkTagValue("tag" & i.ToString("000"), savedata(i), False)
            Next
            If masterfileid = "rtsmaf" Then
                Return UP.SaveBulkTags(PresetSystem, masterfileid, "00", "0001")
            Else
                Return UP.SaveBulkTags("UTL", masterfileid, "00", "0001")
            End If

        Catch ex As Exception

        End Try

        Return False

    End Function

    Public Function FormatNumericTextBox(ByVal qtb As TELTANORSystem.GUI.Controls.TELTANORTextBox) As String
        Dim maxlen As Integer
        maxlen = qtb.MaxLength
        Dim txt As String
        txt = Trim(qtb.Text)
        If IsNumeric(txt) Then
            txt = QSSSystem.QSSNetBase.CoreRoutines.GetFixedLengthString(txt, maxlen, "0"c, False)
        Else
            txt = QSSSystem.QSSNetBase.CoreRoutines.GetFixedLengthString(txt, maxlen, " "c, True)
        End If
        ' The text box gets the trimmed text, while the caller gets the untrimmed string.
        qtb.Text = Trim(txt)
        Return txt
    End Function

    Public Function GetActualFontSize(ByVal fontWeight As Integer) As Single

        'MM FMS call Fonts will be conducted in standard Tahoma 10 (actual) for forms of all types rather than
        'the intended design of sending Times New Roman (smaller) to printer with the Microsoft Print Manager.

        'Figure font size
        Dim FontSize As Single = 8.25!
        Dim FontIncrement As Single = 1.5!
        Dim ActualFontSize As Single = FontSize

        'Note font weights of 0 indicate that the font has not yet been determined for a customized report.
        If fontWeight > 0 Then
            ' Weight 1 gives 8.25 and each step adds 1.5, so weight 3 gives 11.25. Zero or
            ' negative weights keep 8.25.
            ActualFontSize = FontSize + ((fontWeight - 1) * FontIncrement)
        End If

        Return ActualFontSize

    End Function

    Public Sub PrintForm(ByRef theFormToPrint As Form, _
                         Optional ByVal fullWindow As Boolean = True, _
                         Optional ByVal pIncludeUserInfo As Boolean = True, _
                         Optional ByRef msgOut As String = "")
        Try
            Dim printerName As String = __PrintFormPrinter
            ' msgOut is set on every path, but the status bar shows it only on error.
            If QSSSystem.QSSNetBase.QSSFormPrinter.PrintForm(theFormToPrint, fullWindow, pIncludeUserInfo, False, printerName) Then
                msgOut = "Print Screen sent to " & printerName
            Else
                msgOut = "Print Screen cancelled"
            End If

        Catch ex As Exception
            msgOut = "Print Screen experienced an error:" & ex.Message
            _mainForm.DisplayStatus(msgOut)
        End Try
    End Sub

    ''' <summary>
    ''' Adds/removes window menu options.
    ''' </summary>
    ''' <param name="frm">Form|input|frame requesting to be added to the window menu</param>
    ''' <param name="menuText">String|input|text to display in the menu for the requesting frame</param>
    ''' <param name="remove">Boolean|input|flag to signify this window is being closed/disposed (hence wants to remove itself from the window menu</param>
    Friend Sub WindowMenu_Add(ByRef frm As Form, Optional ByVal menuText As String = "", Optional ByVal remove As Boolean = False)

        Try
            ' Every drop-down item must be a ToolStripMenuItem. Any other item type fails the loop
            ' cast, and the whole call is abandoned silently. The menu is shown only while it
            ' holds more than one entry.
            With _mainForm
                If remove Then 'removing current menu item as icon has been deselected
                    ' Exit For after Remove is required, because changing DropDownItems while For
                    ' Each walks it would throw. Only the first item tagged with this form is
                    ' removed.
                    For Each mnu As ToolStripMenuItem In .mnuNonEmployeeWindows.DropDownItems
                        If Not mnu.Tag Is Nothing AndAlso mnu.Tag.Equals(frm) Then
                            .mnuNonEmployeeWindows.DropDownItems.Remove(mnu)
                            Exit For
                        End If
                    Next
                Else
                    ' Check if current menu item has already been added
                    For Each menu As ToolStripMenuItem In .mnuNonEmployeeWindows.DropDownItems
                        ' Forms are matched by the Tag reference, so adding the same form twice is
                        ' a no-op and skips the visibility update.
                        If Not menu.Tag Is Nothing AndAlso menu.Tag.Equals(frm) Then
                            Exit Sub
                        End If
                    Next
                    .mnuNonEmployeeWindows.DropDownItems.Add(menuText).Tag = frm
                End If

                ' Show Window menu if there are choices
                .mnuNonEmployeeWindows.Visible = (.mnuNonEmployeeWindows.DropDownItems.Count > 1)
            End With
        Catch ex As Exception
            '*  Do nothing
        End Try

    End Sub

End Module
