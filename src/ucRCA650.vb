' A user control that gathers report parameters and turns them into fixed-width text for a request
' message. The inputs are a report name, a sort choice, a district, the selections of the
' UcRetSys1 and UcRetAC1 child controls, and up to five nine-digit masked entries. GetData lays
' these fields out in a fixed order. The shared Send method reads that text from the control held
' by _RCA650form and wraps it in a header built from the user's district, site and year. On load,
' the district list is filled before ClearField applies the user's district access flags.
Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls

Public Class ucRCA650

    Private WithEvents _SelectorForm As frmMasterFileSelectOrig

    ''' <summary>
    ''' Shared, so the host can size a container before any instance exists.
    ''' </summary>
    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(622, 291)
        End Get
    End Property

    Public Sub ClearField()

        With Me
            qtxtReportName.Clear()
            qcboSortBy.SelectedIndex = 0
            ' The flags are tested in order and the first true one wins. For example, if both
            ' AllDistrictsOnly and SelectedDistrict are set, the combo is locked at index 0. The
            ' SelectedDistrict branch keeps the current selection, while the final branch locks
            ' the combo on the user's own district.
            If __Usersec_RCA650.AllDistrictsOnly Then
                qcbDistricts.Editable = False
                qcbDistricts.Enabled = False
                qcbDistricts.SelectedIndex = 0
            ElseIf __Usersec_RCA650.AllOrSelectedDistrict Then
                qcbDistricts.Editable = True
                qcbDistricts.SelectedIndex = 0
                qcbDistricts.Enabled = True
            ElseIf __Usersec_RCA650.SelectedDistrict Then
                qcbDistricts.Editable = True
                qcbDistricts.Enabled = True
            Else
                qcbDistricts.Editable = False
                qcbDistricts.Enabled = False
                SelectItemByString(qcbDistricts, TELTANORClass.UserDiNo, True, True, -1, -1)
            End If
            ' WinForms raises SelectionChangeCommitted only for user changes, so the handler is
            ' called directly to keep the district name label in step with the selection set in
            ' code.
            qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
            UcRetSys1.ClearField()
            UcRetAC1.ClearField()
            .mskSSN1.Clear()
            .mskSSN2.Clear()
            .mskSSN3.Clear()
            .mskSSN4.Clear()
            .mskSSN5.Clear()

        End With

    End Sub

    ''' <summary>
    ''' Being Shared, this method builds the message from the instance on _RCA650form and returns it
    ''' through the ByRef parameter.
    ''' </summary>
    Public Shared Sub Send(ByRef msgSend As String)

        Dim DistrictCode As String
        Dim YearCode As String
        Dim SiteCode As String
        Dim LocalStreamFileName As String
        Dim LocalStreamFileLoginCredential As String
        Dim LocalStreamFileContent As String
        Dim LocalStreamFileLength As String

        ' PadLeft only widens and never truncates. For example, district "7" becomes "07", but a
        ' longer value would shift every later header field.
        DistrictCode = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        YearCode = TELTANORClass.UserYear.PadLeft(2, "0"c)
        SiteCode = TELTANORClass.UserSite.PadLeft(4, "0"c)

        LocalStreamFileName = "RCA650ST.!PJSCH.!PACT         "
        LocalStreamFileLoginCredential = "USERNAMEPASSWORDACCOUNT1PP"
        LocalStreamFileContent = _RCA650form.RCA650.GetData
        ' The content length is written as a four-character field filled with '0'.
        LocalStreamFileLength = CoreRoutines.GetFixedLengthString(LocalStreamFileContent.Length, 4, "0"c, False)

        ' Header order is name, eight spaces, district (2), site (4), year (2), credential, length
        ' (4), then the content.
        msgSend = LocalStreamFileName & Space(8) & DistrictCode & SiteCode & YearCode & LocalStreamFileLoginCredential & LocalStreamFileLength & _
                    LocalStreamFileContent
        ' The shared __LastStreamFile keeps the name of the stream file just sent.
        __LastStreamFile = LocalStreamFileName

    End Sub

    ''' <summary>
    ''' The field widths are report name 30, sort 1, district 2, the two child control strings, then
    ''' five 9-character blocks.
    ''' </summary>
    Private Function GetData() As String

        Dim stb As New System.Text.StringBuilder(2000)

        With stb
            .Append(CoreRoutines.GetFixedLengthString(qtxtReportName.Text, 30, " "c, True))
            ' Only the first character of the sort text is kept, and empty text is padded to one
            ' space.
            .Append(CoreRoutines.GetFixedLengthString(Microsoft.VisualBasic.Left(qcboSortBy.Text, 1), 1, " "c, True))
            .Append(CoreRoutines.GetFixedLengthString(qcbDistricts.Text, 2, " "c, True))
            .Append(UcRetSys1.GetValuesAsString)
            .Append(UcRetAC1.GetValuesAsString)
            ' A number is written only when it is numeric and fully entered. Otherwise the block
            ' is nine spaces, so every later position stays fixed; a half-typed entry, for
            ' example, becomes blanks.
            If IsNumeric(mskSSN1.Text) AndAlso mskSSN1.MaskCompleted Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN1.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(mskSSN2.Text) AndAlso mskSSN2.MaskCompleted Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN2.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(mskSSN3.Text) AndAlso mskSSN3.MaskCompleted Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN3.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(mskSSN4.Text) AndAlso mskSSN4.MaskCompleted Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN4.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
            If IsNumeric(mskSSN5.Text) AndAlso mskSSN5.MaskCompleted Then
                .Append(CoreRoutines.GetFixedLengthString(Trim(mskSSN5.Text), 9, " "c, True))
            Else
                .Append(Space(9))
            End If
        End With

        Return stb.ToString

    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskSSN1.KeyPress, mskSSN2.KeyPress, mskSSN3.KeyPress, mskSSN4.KeyPress, mskSSN5.KeyPress

        ' This rejects everything outside '0' to '9', including backspace, which the next line
        ' lets through again.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If

        If Asc(e.KeyChar) = 8 Then e.Handled = False

    End Sub

    Private Sub TextBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles qtxtReportName.Enter

        ' TryCast makes the handler do nothing when the sender is not a TELTANORTextBox.
        Dim txt As TELTANORTextBox = TryCast(sender, TELTANORTextBox)

        If txt IsNot Nothing Then txt.SelectAll()


    End Sub

    Private Sub ucRCA650_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        qlDiName.Text = ""
        ' The two branches differ only in the second argument passed to LoadDistrictDropdown.
        If __Usersec_RCA650.SelectedDistrict Then
            LoadDistrictDropdown(qcbDistricts, False, False)
        Else
            LoadDistrictDropdown(qcbDistricts, True, False)
        End If
        ' ClearField then resets the selection and calls this handler again.
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        Me.ClearField()

    End Sub

    Private Sub qcbDistricts_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles qcbDistricts.SelectionChangeCommitted


        Dim diNo As String = Trim(qcbDistricts.Text)

        ' Empty or whitespace-only district text means all districts.
        If diNo = "" Then
            qlDiName.Text = "(all districts)"
        Else
            qlDiName.Text = GetDistrictName(diNo)
        End If

    End Sub

    ''' <summary>
    ''' ReDim Preserve grows the array by one slot for each match. When no control qualifies, the
    ''' result is Nothing rather than an empty array, so callers must check for it.
    ''' </summary>
    Friend Function GetRequiredFields() As Control()

        Dim col() As Control = Nothing
        Dim colMax As Integer = 0
        For Each ctl As Control In grpGroupBox.Controls
            If Not ctl.Tag Is Nothing AndAlso Not ctl.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORLabel) AndAlso ctl.Visible Then
                ' Only a String Tag that trims to "R" marks a field as required, and any other Tag
                ' type is skipped.
                If (ctl.Tag.GetType Is GetType(String) AndAlso Trim(CStr(ctl.Tag)) = "R") Then
                    ReDim Preserve col(colMax)
                    col(colMax) = ctl
                    colMax += 1
                End If
            End If
        Next

        Return col

    End Function

    Public Function GetRetSysValues() As String()
        Return Me.UcRetSys1.GetValues(True)
    End Function

    Public Sub SetRetSysValues(ByVal values() As String)
        Me.UcRetSys1.SetValues(values)
    End Sub


    Public Function GetRetACValues() As String()
        Return Me.UcRetAC1.GetValues(True)
    End Function

    Public Sub SetRetACValues(ByVal values() As String)
        Me.UcRetAC1.SetValues(values)
    End Sub

    ''' <summary>
    ''' UcRetAC1 asks for the codes through this ByRef event, which links the two child controls.
    ''' </summary>
    Private Sub UcRetAC1_GetRetSysCodes(ByRef RetSysCodes As String) Handles UcRetAC1.GetRetSysCodes

        RetSysCodes = UcRetSys1.GetValuesAsString()

    End Sub
End Class
