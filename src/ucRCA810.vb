' Builds a fixed-layout request record from this control's fields and wraps it in a header
' message. Send is shared: it pulls the record from the instance held in _RCA810form.RCA810
' through GetData, prefixes user identifiers and a four-character length, and stores the stream
' name in __LastStreamFile. Key and validation handlers keep the ten error-code boxes numeric and
' formatted while the user edits. GetRequiredFields lets callers find the controls tagged "R".
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports SolteZa.EntryPoint
Imports TELTANORSystem.GUI.Controls

Public Class ucRCA810

    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(633, 288)
        End Get
    End Property

    ''' <summary>
    ''' Resets every input to empty or to its first item. Load calls this, so the combo boxes start
    ''' at index 0 and GetData has a selection to read.
    ''' </summary>
    Public Sub ClearField()

        qtbReportTitle.Clear()
        qcbSortOption.SelectedIndex = 0
        qcbComments.SelectedIndex = 0

        qtbErrorCodes1.Clear()
        qtbErrorCodes2.Clear()
        qtbErrorCodes3.Clear()
        qtbErrorCodes4.Clear()
        qtbErrorCodes5.Clear()
        qtbErrorCodes6.Clear()
        qtbErrorCodes7.Clear()
        qtbErrorCodes8.Clear()
        qtbErrorCodes9.Clear()
        qtbErrorCodes10.Clear()

        UcCommentTypes1.ClearField()

        qdpCommentDateFrom.ClearDate()
        qdpCommentDateTo.ClearDate()

    End Sub

    Public Shared Sub Send(ByRef msgSend As String)

        ' PadLeft only widens: a UserDiNo of "7" becomes "07", but a longer value is kept whole
        ' and shifts every later header field.
        Dim strDINo As String = UserDiNo.PadLeft(2, "0"c)
        Dim strYear As String = UserYear.PadLeft(2, "0"c)
        Dim strSiteNo As String = UserSite.PadLeft(4, "0"c)

        Dim strStrmName As String = "RCA810ST.!PJSCH.!PACT         "
        Dim strLoginInfo As String = "USERNAMEPASSWORDACCOUNT1PP"

        Dim strDataToSend As String = _RCA810form.RCA810.GetData()
        ' The length covers the whole finished record (title, flags, error codes, comment types
        ' and dates), written as a four-character field filled with '0'.
        Dim strDataLenght As String = GetFixedLengthString(strDataToSend.Length, 4, "0"c, False)

        ' The header order is stream name, eight spaces, DI number, site, then year, which differs
        ' from the order declared above; the login block and length follow, then the record.
        msgSend = strStrmName + Space(8) + strDINo + strSiteNo + strYear + strLoginInfo + strDataLenght + strDataToSend

        ' This is set only after msgSend is assigned, so if GetData throws, __LastStreamFile keeps
        ' its previous value.
        __LastStreamFile = strStrmName

    End Sub


    ''' <summary>
    ''' Fields go in by position: a 30-character space-padded title, one character each for sort and
    ''' comments, ten formatted error codes, the comment-type string, then two 8-character MMDDYYYY
    ''' dates separated by two spaces.
    ''' </summary>
    Private Function GetData() As String

        Dim newDynamicString As New System.Text.StringBuilder(2000)

        newDynamicString.Append(GetFixedLengthString(Trim(qtbReportTitle.Text), 30, " "c, True))
        ' Only the first character of the displayed text is sent, so each list item must start
        ' with its code and the text must not be empty.
        newDynamicString.Append(qcbSortOption.Text.Substring(0, 1))
        newDynamicString.Append(qcbComments.Text.Substring(0, 1))

        newDynamicString.Append(FormatNumericTextBox(qtbErrorCodes1))
        newDynamicString.Append(FormatNumericTextBox(qtbErrorCodes2))
        newDynamicString.Append(FormatNumericTextBox(qtbErrorCodes3))
        newDynamicString.Append(FormatNumericTextBox(qtbErrorCodes4))
        newDynamicString.Append(FormatNumericTextBox(qtbErrorCodes5))
        newDynamicString.Append(FormatNumericTextBox(qtbErrorCodes6))
        newDynamicString.Append(FormatNumericTextBox(qtbErrorCodes7))
        newDynamicString.Append(FormatNumericTextBox(qtbErrorCodes8))
        newDynamicString.Append(FormatNumericTextBox(qtbErrorCodes9))
        newDynamicString.Append(FormatNumericTextBox(qtbErrorCodes10))

        'From Comment Types
        newDynamicString.Append(UcCommentTypes1.GetValuesAsString)

        newDynamicString.Append(GetFixedLengthString(getMMDDYYYYFromDate(qdpCommentDateFrom.DateOnScreen), 8, " "c, True))
        newDynamicString.Append(Space(2))
        newDynamicString.Append(GetFixedLengthString(getMMDDYYYYFromDate(qdpCommentDateTo.DateOnScreen), 8, " "c, True))

        Return newDynamicString.ToString()

    End Function

    Private Sub ucRCA810_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ClearField()

        SetDroppedWidth(qcbSortOption, True)
        SetDroppedWidth(qcbComments, True)
    End Sub

    ''' <summary>
    ''' Searches only the direct children of grpGroupBox. The array grows by one per match through
    ''' ReDim Preserve, and Nothing is returned rather than an empty array when nothing matches.
    ''' </summary>
    Friend Function GetRequiredFields() As Control()
        Dim myControls As Control() = Nothing
        Dim i As Integer = 0

        For Each aControl As Control In grpGroupBox.Controls

            ' AndAlso short-circuits, so Tag is checked for Nothing before Tag.GetType is called
            ' on it. Labels and hidden controls are skipped, and the trimmed string tag must equal
            ' "R".
            If Not aControl.Tag Is Nothing _
                    AndAlso aControl.GetType IsNot GetType(TELTANORLabel) _
                    AndAlso aControl.Visible _
                    AndAlso aControl.Tag.GetType Is GetType(String) _
                    AndAlso Trim(DirectCast(aControl.Tag, String)) = "R" Then

                ReDim Preserve myControls(i)
                myControls(i) = aControl
                i += 1
            End If

        Next

        Return myControls
    End Function

    ''' <summary>
    ''' Selecting all text on entry makes typing replace the old value; a sender that is not a
    ''' TELTANORTextBox is ignored.
    ''' </summary>
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbErrorCodes1.Enter, qtbErrorCodes2.Enter, qtbErrorCodes3.Enter, qtbErrorCodes4.Enter, qtbErrorCodes5.Enter, qtbErrorCodes6.Enter, qtbErrorCodes7.Enter, qtbErrorCodes8.Enter, qtbErrorCodes9.Enter, qtbErrorCodes10.Enter, qtbReportTitle.Enter

        Dim tb As TELTANORTextBox = TryCast(sender, TELTANORTextBox)

        If Not tb Is Nothing Then

            tb.SelectAll()

        End If

    End Sub

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbErrorCodes1.KeyPress, qtbErrorCodes2.KeyPress, qtbErrorCodes3.KeyPress, qtbErrorCodes4.KeyPress, qtbErrorCodes5.KeyPress, qtbErrorCodes6.KeyPress, qtbErrorCodes7.KeyPress, qtbErrorCodes8.KeyPress, qtbErrorCodes9.KeyPress, qtbErrorCodes10.KeyPress

        ' Blocks every character outside '0' to '9' (codes 48 to 57), then lets backspace (8)
        ' through again after the first test blocked it, so the order of these two lines matters.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True
        If Asc(e.KeyChar) = 8 Then e.Handled = False

    End Sub

    ''' <summary>
    ''' Reformats each error-code box as focus leaves it, using the same routine GetData applies to
    ''' these boxes.
    ''' </summary>
    Private Sub qtbErrorCodes1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles qtbErrorCodes1.Validating, qtbErrorCodes2.Validating, qtbErrorCodes3.Validating, qtbErrorCodes4.Validating, qtbErrorCodes5.Validating, qtbErrorCodes6.Validating, qtbErrorCodes7.Validating, qtbErrorCodes8.Validating, qtbErrorCodes9.Validating, qtbErrorCodes10.Validating

        Dim tb As TELTANORTextBox = TryCast(sender, TELTANORTextBox)

        If Not tb Is Nothing Then
            FormatNumericTextBox(tb)
        End If

    End Sub

    ''' <summary>
    ''' UcCommentTypes1 handles the comment-type selections entirely; this method and the next let
    ''' callers read and restore them as string arrays.
    ''' </summary>
    Public Function GetCommentValues() As String()
        Return UcCommentTypes1.GetValues(True)
    End Function

    Public Sub SetCommentValues(ByVal values As String())
        UcCommentTypes1.SetValues(values)
    End Sub

End Class
