' Builds a fixed-width request message from this report-criteria control. GetData joins the title,
' sort option, five TR codes, status, reported date range and five SSN fields into one padded
' string. The shared Send puts the program name, the user's district, site and year codes, a
' credential block and the data length in front of it. Send reads the data from the instance held
' by EntryPoint, not from its own instance. Handlers keep TR codes numeric and select text on
' entry, and GetRequiredFields finds controls tagged as required.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Public Class ucRCA680

#Region " Declarations "
#End Region

#Region " Methods & Functions "

    ''' <summary>
    ''' Shared, so the fixed dimensions can be read without creating the control.
    ''' </summary>
    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(583, 293)
        End Get
    End Property

    Public Sub ClearField()
        ' Setting index 0 throws if a combo has no items, so each combo needs at least one entry.
        qcboSortBy.SelectedIndex = 0
        qcbStatus.SelectedIndex = 0
        qdpReportedDateFrom.ClearDate()
        qdpReportedDateTo.ClearDate()
        qtbReportTitle.Clear()
        qtbTRCode1.Clear()
        qtbTRCode2.Clear()
        qtbTRCode3.Clear()
        qtbTRCode4.Clear()
        qtbTRCode5.Clear()
        mskSSN1.Clear()
        mskSSN2.Clear()
        mskSSN3.Clear()
        mskSSN4.Clear()
        mskSSN5.Clear()
    End Sub

    Public Shared Sub Send(ByRef msgSend As String)
        ' PadLeft only widens a value; a longer value passes through unchanged and shifts every
        ' later field in the message.
        Dim districtCode As String = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        Dim yearCode As String = TELTANORClass.UserYear.PadLeft(2, "0"c)
        Dim siteCode As String = TELTANORClass.UserSite.PadLeft(4, "0"c)

        Dim _UserPgrmName As String = "RCA680ST.!PJSCH.!PACT         "
        Dim _password As String = "USERNAMEPASSWORDACCOUNT1PP"
        Dim RCA680data As String = EntryPoint._RCA680form.RCA680.GetData()
        ' The payload length goes in a four-character field built with '0' fill, so the receiver
        ' can tell where the data ends.
        Dim lengthRCA680data As String = CoreRoutines.GetFixedLengthString(RCA680data.Length, 4, "0"c, False)

        ' The order is district, site, year, which differs from the order of the declarations
        ' above.
        msgSend = _UserPgrmName + Space(8) + districtCode + siteCode + yearCode + _password + lengthRCA680data + RCA680data
        ' Records the program name of this request in EntryPoint.
        EntryPoint.__LastStreamFile = _UserPgrmName
    End Sub

    Private Function GetData() As String
        ' 2000 is only the starting capacity; the builder grows if the data is longer.
        Dim data As New System.Text.StringBuilder(2000)

        data.Append(CoreRoutines.GetFixedLengthString(Trim(qtbReportTitle.Text), 30, " "c, True))
        data.Append(CoreRoutines.GetFixedLengthString(Trim(qcboSortBy.Text), 1, " "c, True))
        data.Append(FormatNumericTextBox(qtbTRCode1))
        data.Append(FormatNumericTextBox(qtbTRCode2))
        data.Append(FormatNumericTextBox(qtbTRCode3))
        data.Append(FormatNumericTextBox(qtbTRCode4))
        data.Append(FormatNumericTextBox(qtbTRCode5))
        data.Append(CoreRoutines.GetFixedLengthString(Trim(qcbStatus.Text), 1, " "c, True))
        ' Each date is followed by two spaces, which keeps the SSN fields at fixed offsets.
        data.Append(getMMDDYYYYFromDate(qdpReportedDateFrom.DateOnScreen))
        data.Append(Space(2))
        data.Append(getMMDDYYYYFromDate(qdpReportedDateTo.DateOnScreen))
        data.Append(Space(2))
        data.Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN1.Text), 9, " "c, True))
        data.Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN2.Text), 9, " "c, True))
        data.Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN3.Text), 9, " "c, True))
        data.Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN4.Text), 9, " "c, True))
        data.Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN5.Text), 9, " "c, True))
        Return data.ToString()

    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
            qtbTRCode5.KeyPress, qtbTRCode4.KeyPress, qtbTRCode3.KeyPress, qtbTRCode2.KeyPress, qtbTRCode1.KeyPress
        ' Blocks everything outside ASCII 48–57 ('0'–'9'), and this also catches backspace.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            'Character is not a number
            e.Handled = True
        End If
        ' Must come after the digit check, because it re-allows backspace (8) after that check has
        ' blocked it.
        If Asc(e.KeyChar) = 8 Then
            'Character is backspace
            e.Handled = False
        End If
    End Sub

    Private Sub ucRCA680_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        qcboSortBy.SelectedIndex = 0
        qcbStatus.SelectedIndex = -1
        ' ClearField sets both combos back to index 0, so the -1 for status does not last.
        ClearField()
    End Sub

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' Determines user control's Field requirements
    ''' </summary>
    ''' <returns>Array of required controls for user control</returns>
    ''' -------------------------------------------------------------------------
    Friend Function GetRequiredFields() As Control()
        ' Stays Nothing when no control matches, so callers get Nothing rather than an empty
        ' array.
        Dim ctrlArray() As Control = Nothing
        Dim index As Integer = 0
        ' Looks only at direct children of grpGroupBox, not at controls inside nested containers.
        For Each c As Control In grpGroupBox.Controls
            If c.Tag IsNot Nothing AndAlso Not c.GetType Is GetType(TELTANORLabel) AndAlso _
                c.Visible AndAlso c.Tag.GetType Is GetType(String) AndAlso Trim(CType(c.Tag, String)) = "R" Then
                ' Grows the array by one for each match, keeping the order of the Controls
                ' collection.
                ReDim Preserve ctrlArray(index)
                ctrlArray(index) = c
                index += 1
            End If
        Next
        Return ctrlArray
    End Function

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Selects all text in the textbox on entry (after tabbing into it).
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' --------------------------------------------------------------------------------
    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        qtbTRCode5.Enter, qtbTRCode4.Enter, qtbTRCode3.Enter, qtbTRCode2.Enter, qtbTRCode1.Enter, _
        qtbReportTitle.Enter
        ' TryCast makes a sender of any other type do nothing instead of throwing.
        Dim tb As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If Not tb Is Nothing Then
            tb.SelectAll()
        End If
    End Sub

#End Region

End Class
