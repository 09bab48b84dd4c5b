' A user control that gathers the parameters for the RCA620 report and turns them into one
' fixed-width request string. The parameters are a report name, a sort choice, a comments choice,
' a district, retirement-system values, a flag, a retirement date range and up to five SSNs. Load
' fills the district list and resets every input. The shared Send builds a header from the
' signed-on user's district, site and year. It then appends GetData, which reads the control
' instance held at EntryPoint._RCA620form.RCA620 rather than the caller's own instance.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports adoLayer
Imports adoBase
Imports TELTANORSystem.TELTANORNetBase

Public Class ucRCA620

#Region "Variables"
    ''' <summary>
    ''' Fixed dimensions of 571 by 324 pixels, exposed as a shared property so they can be read
    ''' without an instance.
    ''' </summary>
    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(571, 324)
        End Get
    End Property
    Private WithEvents _SelectorForm As frmMasterFileSelectOrig
#End Region

    Private Sub ucRCA620_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        qlDiName.Text = ""
        LoadDistrictDropdown(qcbDistricts, True, False)
        qcbDistricts.SelectedIndex = 0
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the handler is
        ' called directly to fill the district name label.
        Call qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        Call ClearField()
    End Sub

    Public Sub ClearField()
        qtxtReportName.Clear()
        qcboSortBy.SelectedIndex = 0
        qcbCommentsOption.SelectedIndex = 0
        qcbDistricts.SelectedIndex = 0
        Call qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        UcRetSys1.ClearField()
        qchkMR87Flag.Checked = False
        qdpRetFrom.ClearDate()
        qdpRetTo.ClearDate()
        mskSSN1.Clear()
        mskSSN2.Clear()
        mskSSN3.Clear()
        mskSSN4.Clear()
        mskSSN5.Clear()
    End Sub

    ''' <summary>
    ''' The header fields are padded on the left with zeros, so district "5" becomes "05" and site
    ''' "12" becomes "0012". The header order is sign-on, eight spaces, district, site, year,
    ''' credentials, data length, then the data itself.
    ''' </summary>
    Public Shared Sub Send(ByRef msgSend As String)
        Dim wsDist = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        Dim wsYear = TELTANORClass.UserYear.PadLeft(2, "0"c)
        Dim wsSite = TELTANORClass.UserSite.PadLeft(4, "0"c)
        Dim signon = "RCA620ST.!PJSCH.!PACT         "
        Dim password = "USERNAMEPASSWORDACCOUNT1PP"
        Dim data As String = EntryPoint._RCA620form.RCA620.GetData()
        ' The length is that of the data part only and is written as a four-character field filled
        ' with "0".
        Dim lenstring = CoreRoutines.GetFixedLengthString(data.Length, 4, "0"c, False)
        msgSend = signon & Space(8) & wsDist & wsSite & wsYear & password & lenstring & data
        EntryPoint.__LastStreamFile = signon
    End Sub

    ''' <summary>
    ''' Field order and widths form the message layout: name (30), first character of sort and of
    ''' comments option, district (2), retirement-system string, flag, from date plus two spaces, to
    ''' date plus two spaces, and five SSNs of nine characters each.
    ''' </summary>
    Private Function GetData() As String
        Dim sb As New System.Text.StringBuilder(2000)

        With sb
            .Append(CoreRoutines.GetFixedLengthString(EntryPoint._RCA620form.RCA620.qtxtReportName.Text, 30, " "c, True))
            .Append(EntryPoint._RCA620form.RCA620.qcboSortBy.Text.Substring(0, 1))
            .Append(EntryPoint._RCA620form.RCA620.qcbCommentsOption.Text.Substring(0, 1))
            .Append(CoreRoutines.GetFixedLengthString(Trim(EntryPoint._RCA620form.RCA620.qcbDistricts.Text), 2, " "c, True))
            .Append(EntryPoint._RCA620form.RCA620.UcRetSys1.GetValuesAsString())
            ' The checkbox becomes a single character: "P" when checked and "N" otherwise.
            If EntryPoint._RCA620form.RCA620.qchkMR87Flag.Checked Then
                .Append("P")
            Else
                .Append("N")
            End If
            .Append(getMMDDYYYYFromDate(EntryPoint._RCA620form.RCA620.qdpRetFrom.DateOnScreen))
            .Append(Space(2))
            .Append(getMMDDYYYYFromDate(EntryPoint._RCA620form.RCA620.qdpRetTo.DateOnScreen))
            .Append(Space(2))
            .Append(CoreRoutines.GetFixedLengthString(Trim(EntryPoint._RCA620form.RCA620.mskSSN1.Text), 9, " "c, True))
            .Append(CoreRoutines.GetFixedLengthString(Trim(EntryPoint._RCA620form.RCA620.mskSSN2.Text), 9, " "c, True))
            .Append(CoreRoutines.GetFixedLengthString(Trim(EntryPoint._RCA620form.RCA620.mskSSN3.Text), 9, " "c, True))
            .Append(CoreRoutines.GetFixedLengthString(Trim(EntryPoint._RCA620form.RCA620.mskSSN4.Text), 9, " "c, True))
            .Append(CoreRoutines.GetFixedLengthString(Trim(EntryPoint._RCA620form.RCA620.mskSSN5.Text), 9, " "c, True))

        End With


        Return sb.ToString()
    End Function


    ''' <summary>
    ''' Only digits (codes 48 to 57) and backspace (code 8) reach the SSN boxes, and every other key
    ''' is suppressed.
    ''' </summary>
    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskSSN1.KeyPress, mskSSN2.KeyPress, mskSSN3.KeyPress, mskSSN4.KeyPress, mskSSN5.KeyPress
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then e.Handled = True
        If Asc(e.KeyChar) = 8 Then e.Handled = False
    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtxtReportName.Enter
        Dim txtbox As TELTANORTextBox
        txtbox = TryCast(sender, TELTANORTextBox)
        If txtbox IsNot Nothing Then
            txtbox.SelectAll()
        End If
    End Sub

    Private Sub qcbDistricts_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        Dim diitem As String
        diitem = Trim(qcbDistricts.Text)
        If diitem = "" Then
            qlDiName.Text = "(all districts)"
        Else
            qlDiName.Text = GetDistrictName(diitem)
        End If
    End Sub

    Friend Function GetRequiredFields() As Control()
        Dim alCustControls As Control() = Nothing
        Dim oControl As Control
        Dim i As Integer = 0

        ' A control counts as required only if it is visible, is not a label and has a string Tag
        ' that trims to "R".
        For Each oControl In Me.grpGroupBox.Controls
            If (oControl.Tag Is Nothing) Then Continue For 'must be defined
            If (oControl.GetType Is GetType(TELTANORLabel)) Then Continue For

            If Not oControl.Visible Then Continue For
            If oControl.Tag.GetType Is GetType(String) Then
                If Trim(CStr(oControl.Tag)) = "R" Then
                    ReDim Preserve alCustControls(i)
                    alCustControls(i) = oControl
                    i += 1
                End If
            End If
        Next
        ' Returns Nothing when no control qualifies. Two tagged controls give an array of length
        ' 2, since the array grows by one for each match.
        Return alCustControls
    End Function

    Public Function GetRetSysValues() As String()
        Return UcRetSys1.GetValues(True)
    End Function


    Public Sub SetRetSysValues(ByVal values() As String)
        UcRetSys1.SetValues(values)

    End Sub
End Class
