' Turns a report form's title, sort choice and errors-only flag into a single request message. On
' load, the sort combo is bound to a two-row in-memory table. The shared Send method reads the
' form data through GetData from the frmReport.RCA685 instance, prefixes it with user and terminal
' fields and a length, and returns the result through its ByRef argument.
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures

Public Class ucRCA685
    Private _IsSearching As Boolean = False
    Private _IsProcessing As Boolean = False
    Dim _dtSortOption As New DataTable

    Private Sub ucRCA685_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadHardCodedDropDowns()
    End Sub
    Private Function LoadHardCodedDropDowns() As String
        ' The table is cleared, then the rows are added and bound; the function always returns an
        ' empty string.
        With _dtSortOption
            Try
                .Clear()
            Catch ex As Exception
            End Try

            .Columns.Add("Value")
            .Columns.Add("Description")

            Dim newrow As DataRow = _dtSortOption.NewRow
            newrow("Value") = "1"
            newrow("Description") = "Name, SSN"
            .Rows.Add(newrow)

            newrow = _dtSortOption.NewRow
            newrow("Value") = "2"
            newrow("Description") = "District, Name, SSN"
            .Rows.Add(newrow)

            qcbSortOption.DataSource = _dtSortOption
            qcbSortOption.DisplayMember = "Description"
            qcbSortOption.ValueMember = "Value"
            ' Selecting value "1" makes "Name, SSN" the default sort.
            qcbSortOption.SelectedValue = "1"
        End With
        Return ""
    End Function
    Public Shared Sub Send(ByRef msgSend As String)
        ' PadLeft only widens the value, so "7" becomes "07", but a longer value is not shortened.
        Dim diNo As String = UserDiNo.PadLeft(2, "0"c)
        Dim yy As String = UserYear.PadLeft(2, "0"c)
        Dim site As String = UserSite.PadLeft(4, "0"c)
        Dim pgm_name As String = ""

        '' Source member 
        pgm_name = "RCA685ST.!PJSCH.!PACT         "
        Dim termID As String = "USERNAMEPASSWORDACCOUNT1PP"
        Dim strSendData As String = frmReport.RCA685.GetData()
        Dim dataLen As String = GetFixedLengthString(strSendData.Length, 4, "0"c, False)

        ' The field order here sets the message layout: program name, eight spaces, district,
        ' site, year, terminal ID, data length, then the data.
        msgSend = pgm_name + Space(8) + diNo + site + yy + termID + dataLen + strSendData
    End Sub
    Private Function GetData() As String
        Dim strbld As New StringBuilder(4000)
        ' The values come from the shared frmReport.RCA685 instance, not necessarily from the
        ' instance running this method.
        With frmReport.RCA685
            strbld.Append(GetFixedLengthString(.qtbReportTitle.Text, 30, " "c, True))
            ' The sort code is the combo's single-character Value, "1" or "2".
            strbld.Append(.qcbSortOption.SelectedValue.ToString)
            If .qchkErrorsOnly.Checked = True Then
                strbld.Append("Y")
            Else
                strbld.Append("N")
            End If
        End With
        Return strbld.ToString
    End Function
    ''' <summary>
    ''' This restores the same defaults that the Load handler sets.
    ''' </summary>
    Public Sub ClearField()
        qtbReportTitle.Clear()
        qcbSortOption.SelectedValue = "1"
        qchkErrorsOnly.Checked = False
    End Sub
End Class
