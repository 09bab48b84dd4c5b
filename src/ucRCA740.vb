' User control that collects the inputs for one request (two fiscal-year numbers, a district, the
' values from ucRetSys1, and a one-letter retirement base and maximum earnings choice) and packs
' them into a fixed-width record. Load fills the district list and resets the fields, and the
' district selection keeps the name label in step. Send is shared, so it reads the form's live
' instance through EntryPoint to get that record. GetRequiredFields lets a caller find which
' visible fields are marked as required.
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls


Public Class ucRCA740

    Public Shared ReadOnly Property MySize As Size
        Get
            Return New Size(430, 308)
        End Get
    End Property

    Public Sub ClearField()
        qcbDistricts.SelectedIndex = 0
        qtbOldFY.Clear()
        qtbNewFY.Clear()
        qcbRetirementBase.SelectedIndex = 0
        qcbMaximumEarnings.SelectedIndex = 0

        ' Selecting in code does not raise SelectionChangeCommitted, so the handler is called by
        ' hand to refresh the district name label.
        SelectItemByString(qcbDistricts, TELTANORClass.UserDiNo, True, True, -1, -1)
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)

        ucRetSys1.ClearField()

        qcbRetirementBase.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Builds the whole outgoing message into msgSend and records its stream file name in
    ''' EntryPoint.__LastStreamFile.
    ''' </summary>
    Public Shared Sub Send(ByRef msgSend As String)
        Dim strDistrict As String
        Dim srtYear As String
        Dim strSite As String

        ' PadLeft only pads and never truncates, so a value longer than its width widens the field
        ' and shifts every later field in the header.
        strDistrict = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        srtYear = TELTANORClass.UserYear.PadLeft(2, "0"c)
        strSite = TELTANORClass.UserSite.PadLeft(4, "0"c)

        Dim strFile As String = "RCA740ST.!PJSCH.!PACT         "

        Dim xUsername As String = "USERNAME"
        Dim xPassword As String = "PASSWORD"

        Dim xAcct As String = "ACCOUNT"
        Dim xChar As String = "1"
        Dim xMenu As String = xUsername & _
                              xPassword & _
                              xAcct & _
                              xChar & "P" & _
                              "P"

        Dim strData As String = EntryPoint._RCA740form.RCA740.GetData

        ' Four-character length prefix with "0" as fill, so 37 characters of data become "0037".
        Dim rLen As String = GetFixedLengthString(strData.Length, 4, "0"c, False)

        ' Layout: file name, 8 spaces, district (2), site (4), year (2), menu block, length (4),
        ' then the data.
        msgSend = strFile & _
                    Space(8) & _
                    strDistrict & _
                    strSite & _
                    srtYear & _
                    xMenu & _
                    rLen & _
                    strData

        EntryPoint.__LastStreamFile = strFile
    End Sub

    Private Function GetData() As String
        Dim tmp As New System.Text.StringBuilder(2000)

        'A
        tmp.Append(FormatNumericTextBox(qtbOldFY))
        'B
        tmp.Append(FormatNumericTextBox(qtbNewFY))
        'C
        tmp.Append(qcbDistricts.Text.PadRight(2, CChar(" ")))
        tmp.Append(ucRetSys1.GetValuesAsString)
        'E & F
        tmp.Append(Strings.Left(qcbRetirementBase.Text, 1))
        tmp.Append(Strings.Left(qcbMaximumEarnings.Text, 1))

        Return tmp.ToString
    End Function

    Private Sub NumericKeyPressCheck(sender As Object, _
                                     e As System.Windows.Forms.KeyPressEventArgs) _
        Handles qtbNewFY.KeyPress, _
                qtbOldFY.KeyPress
        ' Rejects every non-digit first, then re-allows backspace (code 8). Reversing the two
        ' checks would block backspace.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub

    Private Sub ucRCA740_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        qlDiName.Text = ""

        LoadDistrictDropdown(qcbDistricts, True, False)
        qcbDistricts.SelectedIndex = 0
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        ClearField()
    End Sub

    ''' <summary>
    ''' Returns Nothing rather than an empty array when no control matches. Only direct children of
    ''' grpGroupBox whose Tag is the string "R" are checked.
    ''' </summary>
    Friend Function GetRequiredFields() As System.Windows.Forms.Control()
        Dim x As System.Windows.Forms.Control() = Nothing
        Dim i As Integer = 0

        Dim ctl As System.Windows.Forms.Control
        For Each ctl In grpGroupBox.Controls
            If Not ctl.Tag Is Nothing Then
                If Not ctl.GetType Is GetType(TELTANORLabel) Then
                    If ctl.Visible = True Then
                        If ctl.Tag.GetType Is GetType(System.String) Then
                            If Trim(CType(ctl.Tag, String)) = "R" Then
                                ReDim Preserve x(i)
                                x(i) = ctl
                                i += 1
                            End If
                        End If
                    End If
                End If
            End If
        Next

        Return x
    End Function

    Private Sub TextBox_Enter(sender As Object, e As System.EventArgs) Handles qtbOldFY.Enter, qtbNewFY.Enter
        Dim tb As TELTANORTextBox
        tb = TryCast(sender, TELTANORTextBox)
        If tb IsNot Nothing Then
            tb.SelectAll()
        End If
    End Sub

    Private Sub qcbDistricts_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        Dim strDistrict As String = Trim(qcbDistricts.Text)

        ' A blank district is shown as covering all districts.
        If strDistrict = "" Then
            qlDiName.Text = "(all districts)"
        Else
            qlDiName.Text = modGlobal.GetDistrictName(strDistrict)
        End If
    End Sub
End Class
