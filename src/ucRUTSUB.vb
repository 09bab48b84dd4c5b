''' <summary>
''' Collects report dates, a year and a file option on a user control, and builds a fixed-layout
''' request message from them. On load it fills the file-option drop-down and resets the fields, and
''' ClearField restores those same defaults. Send reads the shared frmReport.RUTSUB instance through
''' GetData, so that control must hold the user's entries before Send runs. The value of
''' frmReport.ReportSelection picks both the header prefix in Send and the body layout in GetData.
''' </summary>
Public Class ucRUTSUB

    Dim source As String
    Private _IsSearching As Boolean = False
    Private _IsProcessing As Boolean = False
    Friend retrieve As String = ""
    Private _dtFileOption As New DataTable

    Public Shared ReadOnly Property MySize() As System.Drawing.Size
        Get
            Return New System.Drawing.Size(601, 238)
        End Get
    End Property

    Private Sub ucRUT010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The rutsubp body never includes the file option, so the drop-down is hidden for that
        ' report.
        If frmReport.ReportSelection = "rutsubp" Then
            qcmbFileOption.Visible = False
        End If
        Call LoadHardCodedDropDowns()
        Call ClearField()
    End Sub


    ''' <summary>
    ''' Load calls this once to build the two-row key/description table behind the drop-down, with
    ''' key 3 selected by default. The returned string is always empty.
    ''' </summary>
    Private Function LoadHardCodedDropDowns() As String
        With _dtFileOption
            .Clear()
            .Columns.Add("Key", System.Type.GetType("System.String"))
            .Columns.Add("Description", System.Type.GetType("System.String"))
            Dim NewRow As DataRow

            NewRow = .NewRow
            NewRow("Key") = "2"
            NewRow("Description") = "Report and File"
            .Rows.Add(NewRow)

            NewRow = .NewRow
            NewRow("Key") = "3"
            NewRow("Description") = "Report Only"
            .Rows.Add(NewRow)

        End With

        qcmbFileOption.DataSource = _dtFileOption
        qcmbFileOption.ValueMember = "Key"
        qcmbFileOption.DisplayMember = "Description"
        qcmbFileOption.SelectedValue = "3"
        Return ""
    End Function

    Public Shared Sub Send(ByRef msgSend As String)
        ' Each header value is zero-filled on the left to a fixed width, so a site of 7 becomes
        ' 0007.
        Dim _di As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        Dim _yr As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear.PadLeft(2, "0"c)
        Dim _site As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserSite.PadLeft(4, "0"c)
        Dim _PJSCH As String = ""
        Dim _UserNamePassword, _PayrollData, _DataLength As String

        ' Any other selection leaves the prefix empty.
        Select Case frmReport.ReportSelection
            Case "rutsub"
                _PJSCH = "RUT110ST.!PJSCH.!PACT         "

            Case "rutsubp"
                _PJSCH = "RUT100ST.!PJSCH.!PACT         "

        End Select

        _UserNamePassword = "USERNAMEPASSWORDACCOUNT1PP"
        _PayrollData = frmReport.RUTSUB.GetData
        ' The helper puts the body length into a four-character field with zero fill.
        _DataLength = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(_PayrollData.Length, 4, "0"c, False)

        ' The message is the prefix, eight spaces, division, site and year, then the fixed account
        ' text, the body length and the body.
        msgSend = _PJSCH & Space(8) & _di & _site & _yr _
                  & _UserNamePassword _
                  & _DataLength _
                  & _PayrollData
    End Sub

    Private Function GetData() As String
        Dim strData As New System.Text.StringBuilder(4000)

        With frmReport.RUTSUB

            Select Case frmReport.ReportSelection

                ' The three MMddyy dates take 18 characters, followed by the year, the
                ' one-character option key and 27 spaces. A QDBI server also gets the end date as
                ' CCYYMMDD.
                Case "rutsub"
                    strData.Append(.qdtpDateStart.DateOnScreen.ToString("MMddyy")) 'PDPHDT
                    strData.Append(.qdtpDateEnd.DateOnScreen.ToString("MMddyy"))  'PDEMDT
                    strData.Append(.qdtpCaptureDate.DateOnScreen.ToString("MMddyy"))  'PDCPDT
                    strData.Append(getFullYear(qtxtBxYr.Text))
                    strData.Append(.qcmbFileOption.SelectedValue.ToString)
                    strData.Append(Space(27))
                    If EntryPoint._MySocketProxy.ServerDataType = "QDBI" Then
                        strData.Append(getCCYYMMDDStringFromDate(.qdtpDateEnd.DateOnScreen))
                    End If

                ' This body stops after the year field.
                Case "rutsubp"
                    strData.Append(.qdtpDateStart.DateOnScreen.ToString("MMddyy"))  'PDPHDT
                    strData.Append(.qdtpDateEnd.DateOnScreen.ToString("MMddyy"))  'PDEMDT
                    strData.Append(.qdtpCaptureDate.DateOnScreen.ToString("MMddyy"))  'PDCPDT
                    strData.Append(getFullYear(qtxtBxYr.Text))

            End Select

        End With

        Return strData.ToString
    End Function

    ''' <summary>
    ''' Ends with Report Only (key 3) selected, the same default Load sets.
    ''' </summary>
    Public Sub ClearField()
        qdtpCaptureDate.ClearDate()
        qdtpDateEnd.ClearDate()
        qdtpDateStart.ClearDate()
        qtxtBxYr.Text = ""
        qcmbFileOption.SelectedValue = "3"
    End Sub

End Class
