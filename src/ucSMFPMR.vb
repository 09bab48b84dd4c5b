' Builds the parameter block for a sort-option report and packs it into the same fixed-layout
' request used by the other report controls. On load, a two-row table is bound to the sort combo
' box and value 1 is selected. The shared Send reads the instance on the report form's default
' instance through GetData. That block is title, sort code and errors-only flag, in that order.
' ClearField puts every input back to its load-time default.
Option Explicit On
Option Strict On
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls
Imports System.Text
Imports System.Data
Imports TELTANORSystem.TELTANORNetBase
Public Class ucSMFPMR
    Private _IsSearching As Boolean = False
    Private _IsProcessing As Boolean = False

    Private _dtSortOption As New DataTable

    Private Sub ucSMFPMR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadHardCodedDropDowns()
    End Sub
    ''' <summary>
    ''' Fills the sort table with two fixed choices and binds it to the combo box. It selects value
    ''' 1 so that a selection exists before GetData reads it. The returned empty string carries no
    ''' information.
    ''' </summary>
    Private Function LoadHardCodedDropDowns() As String

        ' dt refers to the same table as _dtSortOption, so the rows added through it are the ones
        ' bound below.
        Dim dt As DataTable = _dtSortOption
        Try
            dt.Clear()
        Catch excp As Exception

        End Try
        dt.Columns.Add("Value")
        dt.Columns.Add("Description")


        Dim dr As DataRow
        dr = dt.NewRow
        dr.Item("Value") = "1"
        dr.Item("Description") = "Name, SSN"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("Value") = "2"
        dr.Item("Description") = "District, Name, SSN"
        dt.Rows.Add(dr)


        qcbSortOption.DataSource = _dtSortOption
        qcbSortOption.DisplayMember = "Description"
        qcbSortOption.ValueMember = "Value"
        qcbSortOption.SelectedValue = "1"

        dt = Nothing


        Return ""
    End Function

    Public Shared Sub Send(ByRef msgSend As String)

        Dim strAgency As String = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        Dim strFiscalYear As String = TELTANORClass.UserYear.PadLeft(2, "0"c)
        Dim strSiteNumber As String = TELTANORClass.UserSite.PadLeft(4, "0"c)
        Dim strFillers As String = ""
        strFillers = "SMFPMRST.!PJSCH.!PACT         "
        Dim strAccessIndicator As String = "USERNAMEPASSWORDACCOUNT1PP"

        ' get the data for the report parameters
        Dim strData As String = My.Forms.frmReport.SMFPMR.GetData
        ' With either sort choice the data is 32 characters: 30 for the padded title, one for the
        ' sort code and one for the Y/N flag. The length field therefore describes 32.
        Dim strFixedLength As String = CoreRoutines.GetFixedLengthString(strData.Length, 4, "0"c, False)
        ' create message to send for processing
        msgSend = _
            strFillers & Space(8) & strAgency & strSiteNumber & strFiscalYear & strAccessIndicator & _
             strFixedLength & strData
    End Sub


    Private Function GetData() As String

        Dim strData As New StringBuilder(4000)

        With My.Forms.frmReport.SMFPMR
            strData.Append(CoreRoutines.GetFixedLengthString(.qtbReportTitle.Text, 30, " "c, True))
            ' The sort code is one character, 1 or 2, taken from the bound table's Value column
            ' and placed right after the title.
            strData.Append(.qcbSortOption.SelectedValue.ToString)
            ' The errors-only option is sent as a single Y or N character in the final position.
            If .qchkErrorsOnly.Checked Then
                strData.Append("Y")
            Else
                strData.Append("N")
            End If

        End With
        Return strData.ToString

    End Function

    Public Sub ClearField()
        qtbReportTitle.Clear()
        ' Resetting to 1 matches the default chosen when the control loads, so a cleared form
        ' sends the same parameters as a fresh one.
        qcbSortOption.SelectedValue = "1"
        qchkErrorsOnly.Checked = False
    End Sub


End Class
