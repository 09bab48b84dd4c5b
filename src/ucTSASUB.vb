''' <summary>
''' Collects four dates (a period start and end plus a year-to-date start and end) and turns them
''' into a fixed-layout request string. Send reads the dates from the frmReport.TSASUB instance
''' rather than from Me. It builds a header from the message type, eight spaces, di, site, year, the
''' attribute block and the data length, appends the date data and returns everything through its
''' ByRef argument. Loading the control clears all four date pickers.
''' </summary>
Public Class ucTSASUB

    Private source As String

    Private _IsSearching As Boolean = False
    Private _IsProcessing As Boolean = False
    Friend retrieve As String = ""
    Private _dtFileOption As New DataTable

    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(601, 238)
        End Get
    End Property

    Private Sub ucRUT010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ClearField()
    End Sub

    Public Shared Sub Send(ByRef msgSend As String)

        ' PadLeft only widens short values ("5" becomes "05"); longer values pass through
        ' untruncated and shift every later header field.
        Dim di As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        Dim year As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear.PadLeft(2, "0"c)
        Dim site As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserSite.PadLeft(4, "0"c)
        Dim msgType As String = "TSADEMST" & _
                                ".!P" & _
                                "JSCH" & _
                                ".!P" & _
                                "ACT         "
        Dim attribute As String = "USERNAMEPASSWORDACCOUNT1PP"

        Dim data As String = frmReport.TSASUB.GetData()
        Dim length As String = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(data.Length, 4, "0"c, False)
        msgSend = msgType + Space(8) + di + site + year + attribute + length + data

    End Sub

    Private Function GetData() As String
        Dim sb As New System.Text.StringBuilder(4000)
        With frmReport.TSASUB
            ' The dates are appended in a fixed order: period start, period end, YTD start, YTD
            ' end.
            sb.Append(getMMDDYYYYDateFromDate(.qdtpDateStart.DateOnScreen))
            sb.Append(getMMDDYYYYDateFromDate(.qdtpDateEnd.DateOnScreen))
            sb.Append(getMMDDYYYYDateFromDate(.qdtpDateYTDStart.DateOnScreen))
            sb.Append(getMMDDYYYYDateFromDate(.qdtpDateYTDEnd.DateOnScreen))
        End With
        Return sb.ToString
    End Function

    Public Sub ClearField()
        qdtpDateEnd.ClearDate()
        qdtpDateStart.ClearDate()
        qdtpDateYTDStart.ClearDate()
        qdtpDateYTDEnd.ClearDate()
    End Sub

End Class
