' A user control that collects report parameters and turns them into one fixed-layout request
' string. Its inputs are a text field, a sort choice, a district dropdown and two child controls.
' Send builds the message from a fixed header, the user's zero-padded district, site and year, a
' security block, a length field and GetData's output. Send and GetData read the form's shared
' RCA630 instance rather than the current one, so that instance must exist. Load fills the
' district list and then resets every field. The district handler keeps qlDiName matching the
' selected district.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.QSSNETDatabases.DBX
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.QSSNETWinDB

Public Class ucRCA630

#Region " Public Shared Control Structure Properties "

    Public Shared ReadOnly Property MySize() As System.Drawing.Size
        Get
            MySize = New System.Drawing.Size(602, 252)
        End Get
    End Property

#End Region

    Public Sub ClearField()
        qtxtReportName.Clear()
        qcbDistricts.SelectedIndex = 0
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the handler is
        ' called directly to refresh the district name label.
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        qcboSortBy.SelectedIndex = 0
        UcRetSys1.ClearField()
        UcPayCodes1.ClearField()
    End Sub

    Public Shared Sub Send(ByRef msgSend As String)
        Dim District As String
        Dim Year As String
        Dim Site As String
        Dim XferHeader As String
        Dim XferSecurity As String

        ' For example, district "5" becomes "05" and site "12" becomes "0012". PadLeft never
        ' truncates, so longer values widen the message.
        District = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        Year = TELTANORClass.UserYear.PadLeft(2, "0"c)
        Site = TELTANORClass.UserSite.PadLeft(4, "0"c)

        XferHeader = "RCA630ST.!PJSCH.!PACT         "
        XferSecurity = "USERNAMEPASSWORDACCOUNT1PP"

        Dim data As String
        Dim dataLength As String

        data = _RCA630form.RCA630.GetData
        ' The data length goes into a four-character field padded with "0".
        dataLength = CoreRoutines.GetFixedLengthString(data.Length, 4, "0"c, False)

        ' Field order: header, eight spaces, district, site, year, security, length, then data.
        ' The header is also kept in __LastStreamFile.
        msgSend = XferHeader & Space(8) & District & Site & Year & XferSecurity & dataLength & data
        __LastStreamFile = XferHeader
    End Sub

    Private Function GetData() As String
        Dim data As New Text.StringBuilder(2000)

        ' The report name is fixed to 30 characters. The sort code is the first character of the
        ' sort text, so Substring throws if that text is empty.
        data.Append(CoreRoutines.GetFixedLengthString(_RCA630form.RCA630.qtxtReportName.Text, 30, " "c, True))
        data.Append(qcboSortBy.Text.Substring(0, 1))

        ' The district is fixed to 2 characters and is followed by the two child controls' value
        ' strings.
        data.Append(CoreRoutines.GetFixedLengthString(_RCA630form.RCA630.qcbDistricts.Text, 2, " "c, True))
        data.Append(UcRetSys1.GetValuesAsString)
        data.Append(UcPayCodes1.GetValuesAsString)
        Return data.ToString
    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Only digits (ASCII 48 to 57) and backspace (8) get through. Every other key is marked
        ' handled and is not inserted.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 8 Then e.Handled = False
    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtxtReportName.Enter
        Dim tb As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If tb IsNot Nothing Then
            tb.SelectAll()
        End If
    End Sub

    Private Sub ucRCA630_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        qlDiName.Text = ""
        LoadDistrictDropdown(qcbDistricts, True, False)
        ' ClearField repeats this selection, so both steps leave the first district selected with
        ' its name shown.
        qcbDistricts.SelectedIndex = 0
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)

        ClearField()
    End Sub

    Private Sub qcbDistricts_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        Dim dsitrict As String = Trim(qcbDistricts.Text)

        ' A blank district text shows "(all districts)" instead of a looked-up name.
        If dsitrict = "" Then
            qlDiName.Text = "(all districts)"
        Else
            qlDiName.Text = GetDistrictName(dsitrict)
        End If
    End Sub


#Region "   Required Fields: Routines  "

    ''' <summary>
    ''' Scans only the direct children of grpGroupBox. It keeps visible controls that are not labels
    ''' and whose string Tag trims to "R". The array grows one slot per match. When nothing matches
    ''' the result is Nothing, not an empty array.
    ''' </summary>
    Friend Function GetRequiredFields() As Control()
        GetRequiredFields = Nothing
        Dim ctlCount As Integer = 0

        For Each ctl As Control In Me.grpGroupBox.Controls
            With ctl
                If .Tag Is Nothing Then GoTo LoopBottom
                If .GetType Is GetType(TELTANORLabel) Then GoTo LoopBottom
                If Not .Visible Then GoTo LoopBottom
                If .Tag.GetType IsNot GetType(String) Then GoTo LoopBottom
                If Trim(CType(.Tag, String)) <> "R" Then GoTo LoopBottom

                ReDim Preserve GetRequiredFields(ctlCount)

                GetRequiredFields(ctlCount) = ctl
                ctlCount = ctlCount + 1
            End With
LoopBottom:
        Next

    End Function

#End Region

    ''' <summary>
    ''' These Get/Set pairs pass values straight through to the retirement-system and pay-code child
    ''' controls without converting them.
    ''' </summary>
    Public Function GetRetSysValues() As String()
        Return UcRetSys1.GetValues(True)
    End Function

    Public Sub SetRetSysValues(values() As String)
        UcRetSys1.SetValues(values)
    End Sub

    Public Function GetPayCodeValues() As String()
        Return UcPayCodes1.GetValues(True)
    End Function

    Public Sub SetPayCodeValues(values() As String)
        UcPayCodes1.SetValues(values)
    End Sub


End Class
