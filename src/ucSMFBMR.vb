' Collects a report title from this control and packs it, with the signed-in user's agency, site
' and fiscal year, into one fixed-layout request string. Send is shared and reads the instance
' hosted on the report form's default instance, so the values typed there are what gets sent.
' ClearField empties the title between requests.
Option Explicit On
Option Strict On
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls
Imports System.Text
Imports System.Data
Imports TELTANORSystem.TELTANORNetBase
Public Class ucSMFBMR
    Private _IsSearching As Boolean = False
    Private _IsProcessing As Boolean = False
    Private _dtRunMode As New DataTable

    Private Sub ucPL0620_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Public Shared Sub Send(ByRef msgSend As String)

        ' PadLeft only widens, so a value longer than its width is kept whole and shifts every
        ' later field in the message.
        Dim strAgency As String = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        Dim strFiscalYear As String = TELTANORClass.UserYear.PadLeft(2, "0"c)
        Dim strSiteNumber As String = TELTANORClass.UserSite.PadLeft(4, "0"c)
        Dim strFillers As String = ""
        strFillers = "SMFBMRST.!PJSCH.!PACT         "
        Dim strAccessIndicator As String = "USERNAMEPASSWORDACCOUNT1PP"

        ' get the data for the report parameters
        Dim strData As String = My.Forms.frmReport.SMFBMR.GetData
        ' The zero-filled four-character length tells the receiver how many parameter characters
        ' follow; for this control that is the 30-character padded title.
        Dim strFixedLength As String = CoreRoutines.GetFixedLengthString(strData.Length, 4, "0"c, False)
        ' create message to send for processing
        msgSend = _
            strFillers & Space(8) & strAgency & strSiteNumber & strFiscalYear & strAccessIndicator & _
             strFixedLength & strData
    End Sub


    Private Function GetData() As String

        Dim strData As New StringBuilder(4000)

        With My.Forms.frmReport.SMFBMR
            strData.Append(CoreRoutines.GetFixedLengthString(qtbReportTitle.Text, 30, " "c, True))
        End With
        Return strData.ToString

    End Function

    Public Sub ClearField()
        qtbReportTitle.Clear()
    End Sub

End Class
