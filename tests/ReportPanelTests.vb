Imports SolteZa

''' <summary>The report panels in frmReport, opened from their tree nodes and submitted as jobs.</summary>
Public Class ReportPanelTests

    ''' <summary>
    ''' Opens the node's panel and clears it; submitting it then is refused with the message refusal (when
    ''' given). Then fill sets the entries and Submit launches the job: the job number, job log, script and
    ''' Recent Jobs are checked, and the request the server logged is returned.
    ''' </summary>
    Friend Shared Function SubmitReport(ByVal node As String, ByVal refusal As String, ByVal fill As Action(Of frmReport)) As String
        ' The request is assigned inside the OnUI delegate, and the function returns whatever the
        ' delegate stored there.
        Dim request As String = ""
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             EntryPoint._JobHistory.Clear()
                             Dim frm As frmReport = CType(ProgramHost.OpenNode(node), frmReport)
                             Application.DoEvents()
                             ' Clear runs first so every test starts from an empty panel. The
                             ' refusal message below is then the one the empty panel produces.
                             frm.tsbClear.PerformClick()
                             ' An empty refusal skips the refused-submit check. Tests pass ""
                             ' where an empty panel has no required entry to refuse.
                             If refusal <> "" Then
                                 frm.tsbSubmit.PerformClick()
                                 Assert.Equal(refusal, frm.tsslStatus.Text)
                                 ' An empty JOBLOG proves the refused submit sent nothing. This
                                 ' also requires the log to be empty straight after StartProgram,
                                 ' since only the job history is cleared.
                                 Assert.Empty(EntryPoint._HRServer.Table("JOBLOG"))
                             End If
                             fill(frm)
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             frm.tsbSubmit.PerformClick()
                             ' Distinct collapses repeated dialog texts, so the only text seen
                             ' must be the launch of #J1001. That number is expected for the first
                             ' job in a freshly started program.
                             Assert.Equal({"Job launched: #J1001"}, ProgramHost.DialogTexts.Distinct())
                             Assert.Equal("Last Job #J1001", frm.tsslStatus.Text)
                             ' Single requires exactly one logged job. Dropping its first 32
                             ' characters leaves the request, which the tests expect to begin with
                             ' the eight-character stream name.
                             request = EntryPoint._HRServer.Table("JOBLOG").Single().Substring(32)
                             Assert.Equal("#J1001", EntryPoint._JobHistory.Single().JobNumber)
                             Assert.True(frm.tsmRecentJobs.Enabled)
                             frm.tsbJobScript.PerformClick()
                             ' The script must start with " !JOB ", then the first eight
                             ' characters of the request (the stream), then the job number.
                             Assert.StartsWith(" !JOB " & Strings.Left(request, 8) & ",#J1001", EntryPoint.JobScriptForm.RichText)
                             ProgramHost.CloseProgram()
                         End Sub)
        Return request
    End Function

    ''' <summary>
    ''' This is the fixed text each expected request in this file carries right after its stream
    ''' name. Its characters are compared literally.
    ''' </summary>
    Private Const LOGON As String = ".!PJSCH.!PACT                 01000126USERNAMEPASSWORDACCOUNT1PP"

    <Fact>
    Public Sub PCL100SubmitsTheRanges()
        Dim req As String = SubmitReport("PCL100", "", Sub(f)
                                                           f.PCL100.qtxtReportName.Text = "CHECKS"
                                                           f.PCL100.qtxtRefFrom.Text = "12"
                                                           f.PCL100.qtxtPayTo.Text = "999"
                                                       End Sub)
        ' The four digits after LOGON equal the length of the rest: 30 + 6 + 12 + 6 + 1 = 55. "12"
        ' and "999" are zero-padded to six digits, and the 12 spaces sit between them.
        Assert.Equal("PCL100ST" & LOGON & "0055" & "CHECKS".PadRight(30) & "000012" & Space(12) & "000999" & "1", req)
    End Sub

    <Fact>
    Public Sub RAZ010NeedsASaveId()
        Dim req As String = SubmitReport("RAZ010", "Save Id is required.", Sub(f)
                                                                              f.RAZ010.qtxtSaveId.Text = "AZ2026"
                                                                              f.RAZ010.qchkPurgePrior.Checked = True
                                                                          End Sub)
        ' The Save Id is padded to eight characters, and the checked purge box is sent as "Y".
        ' That gives 8 + 1 = 9 characters.
        Assert.Equal("RAZ010ST" & LOGON & "0009AZ2026  Y", req)
    End Sub

    <Fact>
    Public Sub RAZ300NeedsASaveIdAndTheFirstPayroll()
        Dim req As String = SubmitReport("RAZ300", "Save Id is required.", Sub(f)
                                                                              f.RAZ300.qtxtSaveId.Text = "AZ2026"
                                                                              f.RAZ300.qtxtPyYr1.Text = "0126"
                                                                              f.RAZ300.qdtPeriodEnd1.DateOnScreen = #1/31/2026#
                                                                              f.RAZ300.qcmbFileOption.SelectedValue = "F"
                                                                          End Sub)
        ' The rest is 10 + 4 + 8 + 196 + 1 = 219 characters. The period end is sent as yyyymmdd,
        ' and 14 blank groups of 14 characters follow the first payroll before the file option
        ' "F".
        Assert.Equal("RAZ300ST" & LOGON & "0219AZ2026    0126" & "20260131" & Space(14 * 14) & "F", req)
    End Sub

    <Fact>
    Public Sub RAZ310NeedsThePeriodEndOfTheFirstPayroll()
        Dim req As String = SubmitReport("RAZ310", "Save Id is required.", Sub(f)
                                                                              f.RAZ310.qtxtSaveId.Text = "AZ2026"
                                                                              f.RAZ310.qtxtPyYr1.Text = "0126"
                                                                              ' Submitting inside fill checks the second refusal
                                                                              ' once the Save Id and payroll year are given. The
                                                                              ' period end is set afterwards so the final submit
                                                                              ' succeeds. The file option is left unset, and "P"
                                                                              ' appears where RAZ300 sends "F".
                                                                              f.tsbSubmit.PerformClick()
                                                                              Assert.Equal("Period End is required.", f.tsslStatus.Text)
                                                                              f.RAZ310.qdtPeriodEnd1.DateOnScreen = #1/31/2026#
                                                                          End Sub)
        Assert.Equal("RAZ310ST" & LOGON & "0219AZ2026    0126" & "20260131" & Space(14 * 14) & "P", req)
    End Sub

    <Fact>
    Public Sub RCA645SubmitsTheRetSystemsAndAccountsPicked()
        Dim req As String = SubmitReport("RCA645", "", Sub(f)
                                                           PickerTests.Pick(f.RCA645.UcRetSys1.btnRetSysSelections, Sub(p)
                                                               PickerTests.Add(p, "02")
                                                               p.tlStrpBttnReturn.PerformClick()
                                                           End Sub)
                                                           Dim listed As Integer = 0
                                                           PickerTests.Pick(f.RCA645.UcRetAC1.btnRetACSelections, Sub(p)
                                                               listed = p.qlstBxFrom.Items.Count
                                                               PickerTests.Add(p, "11")
                                                               p.tlStrpBttnReturn.PerformClick()
                                                           End Sub)
                                                           ' The count is captured inside the picker callback
                                                           ' before "11" is added, and checked after the picker
                                                           ' returns: the accounts list offered two entries.
                                                           Assert.Equal(2, listed)
                                                       End Sub)
        ' The rest is 30 + 8 + 2 + 8 + 2 + 89 = 139 characters. The picked system "02" and account
        ' "11" each sit in their own blank-padded area.
        Assert.Equal("RCA645ST" & LOGON & "0139" & Space(30) & "1000N000" & "02" & Space(8) & "11" & Space(18 + 45 + 26), req)
    End Sub

    <Fact>
    Public Sub RCA682NeedsABatchNumber()
        Dim req As String = SubmitReport("RCA682", "Batch # is required.", Sub(f)
                                                                              f.RCA682.qtbBatchNo.Text = "7"
                                                                              f.RCA682.qcmbMode.SelectedValue = "2"
                                                                          End Sub)
        ' Batch "7" is padded to three characters and followed by mode "2", so "7  2" is four
        ' characters after "0004".
        Assert.Equal("RCA682ST" & LOGON & "00047  2", req)
    End Sub

    <Fact>
    Public Sub RCA685SubmitsTitleSortAndErrorsOnly()
        Dim req As String = SubmitReport("RCA685", "", Sub(f)
                                                           f.RCA685.qtbReportTitle.Text = "STRS ERRORS"
                                                           f.RCA685.qcbSortOption.SelectedValue = "2"
                                                           f.RCA685.qchkErrorsOnly.Checked = True
                                                       End Sub)
        ' The title is padded to 30, then sort "2" and errors-only "Y" follow: 30 + 2 = 32.
        Assert.Equal("RCA685ST" & LOGON & "0032" & "STRS ERRORS".PadRight(30) & "2Y", req)
    End Sub

    <Fact>
    Public Sub RCA910NeedsAYear()
        Dim req As String = SubmitReport("RCA910", "Year is required.", Sub(f) f.RCA910.qtxtYear.Text = "2026")
        ' Only the start and the end of this request are compared. The middle is left unchecked.
        Assert.StartsWith("RCA910ST" & LOGON & "0065" & Space(30) & "00126", req)
        Assert.EndsWith("1N" & Space(26), req)
    End Sub

    <Fact>
    Public Sub RTSMAFSendsDistrictPayCodesAndDate()
        Dim req As String = SubmitReport("RTSMAF", "Effective Date is required.", Sub(f)
                                                                                     f.RTSMAF.qtbDistrict.Text = "2"
                                                                                     f.RTSMAF.UcPayCodes1.SetValues({"01", "03"})
                                                                                     f.RTSMAF.qdtpEffectiveDate.DateOnScreen = #7/1/2026#
                                                                                 End Sub)
        ' District "2" appears as "I002", and the codes "01" and "03" fill four characters before
        ' six spaces. The date is sent as yyyymmdd: 4 + 4 + 6 + 8 = 22.
        Assert.Equal("RTSMAFST" & LOGON & "0022I002" & "0103" & Space(6) & "20260701", req)
    End Sub

    <Fact>
    Public Sub RTSMAFLocksTheDistrictWithoutDistrictAccess()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ' The RTSMAF security entry is removed after start and before the
                             ' node opens. The panel must then lock the district box on "001" and
                             ' show that district's name.
                             EntryPoint._SecuritySettings.Remove("RTSMAF")
                             Dim frm As frmReport = CType(ProgramHost.OpenNode("RTSMAF"), frmReport)
                             Application.DoEvents()
                             Assert.False(frm.RTSMAF.qtbDistrict.Enabled)
                             Assert.Equal("001", frm.RTSMAF.qtbDistrict.Text)
                             Assert.Equal("SAMPLE UNIFIED SCHOOL DISTRICT", frm.RTSMAF.lblDistrictName.Text)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub RUT010NeedsAServicePeriod()
        Dim req As String = SubmitReport("RUT010", "Service period is required.", Sub(f)
                                                                                     f.RUT010.qtxtServicePeriod.Text = "2026"
                                                                                     f.RUT010.qgrdFiles.Rows(0).Cells(0).Value = "payhist1"
                                                                                 End Sub)
        ' The file name entered in the grid is sent upper-cased and padded to ten characters: 4 +
        ' 12 + 1 + 3 + 10 = 30.
        Assert.Equal("RUT010ST" & LOGON & "0030" & "2026" & Space(12) & "N" & Space(3) & "PAYHIST1  ", req)
    End Sub

    <Fact>
    Public Sub RUTSUBNeedsThePeriodAndTaxYear()
        ' The RUTSUB node sends stream RUT110ST, not its own name. The three dates are sent as
        ' mmddyy start, end and capture: 18 + 4 + 1 + 27 + 8 = 58.
        Dim req As String = SubmitReport("RUTSUB", "Reporting Period Start is required.", AddressOf FillRUTSUB)
        Assert.Equal("RUT110ST" & LOGON & "0058" & "010126013126061525" & "2026" & "3" & Space(27) & "20260131", req)
    End Sub

    <Fact>
    Public Sub RUTSUBPSubmitsThePrelistWithoutFileOption()
        Dim req As String = SubmitReport("RUTSUBP", "Reporting Period Start is required.", AddressOf FillRUTSUB)
        ' RUTSUBP shares the same panel and fill but sends RUT100ST with only the dates and tax
        ' year: 18 + 4 = 22.
        Assert.Equal("RUT100ST" & LOGON & "0022" & "010126013126061525" & "2026", req)
    End Sub

    Private Shared Sub FillRUTSUB(ByVal f As frmReport)
        f.RUTSUB.qdtpDateStart.DateOnScreen = #1/1/2026#
        f.RUTSUB.qdtpDateEnd.DateOnScreen = #1/31/2026#
        ' With only the period range set, the submit is refused for the tax year. The capture date
        ' and year set next let SubmitReport's final submit go through.
        f.tsbSubmit.PerformClick()
        Assert.Equal("Tax year is required.", f.tsslStatus.Text)
        f.RUTSUB.qdtpCaptureDate.DateOnScreen = #6/15/2025#
        f.RUTSUB.qtxtBxYr.Text = "26"
    End Sub

    <Fact>
    Public Sub SMFBMRSubmitsTheTitle()
        Dim req As String = SubmitReport("SMFBMR", "", Sub(f) f.SMFBMR.qtbReportTitle.Text = "BENEFITS")
        ' Only the title is sent, padded to 30 characters, so the count is "0030".
        Assert.Equal("SMFBMRST" & LOGON & "0030" & "BENEFITS".PadRight(30), req)
    End Sub

    <Fact>
    Public Sub SMFPMRSubmitsTitleSortAndErrorsOnly()
        Dim req As String = SubmitReport("SMFPMR", "", Sub(f)
                                                           f.SMFPMR.qtbReportTitle.Text = "PREMIUMS"
                                                           f.SMFPMR.qcbSortOption.SelectedValue = "2"
                                                       End Sub)
        ' The errors-only box is left unchecked and is sent as "N" after sort "2": 30 + 2 = 32.
        Assert.Equal("SMFPMRST" & LOGON & "0032" & "PREMIUMS".PadRight(30) & "2N", req)
    End Sub

    <Fact>
    Public Sub TSASUBNeedsThePeriod()
        Dim req As String = SubmitReport("TSASUB", "Period Begin Date is required.", Sub(f)
                                                                                        f.TSASUB.qdtpDateStart.DateOnScreen = #1/1/2026#
                                                                                        f.TSASUB.qdtpDateEnd.DateOnScreen = #1/31/2026#
                                                                                    End Sub)
        ' Dates are sent as MM/dd/yyyy: two ten-character dates plus 20 spaces makes 40. The
        ' stream name TSADEMST differs from the node name.
        Assert.Equal("TSADEMST" & LOGON & "0040" & "01/01/202601/31/2026" & Space(20), req)
    End Sub

    <Fact>
    Public Sub ClearEmptiesThePanelAndPrintWritesTheForm()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             Dim frm As frmReport = CType(ProgramHost.OpenNode("SMFPMR"), frmReport)
                             Application.DoEvents()
                             frm.SMFPMR.qtbReportTitle.Text = "PREMIUMS"
                             frm.SMFPMR.qchkErrorsOnly.Checked = True
                             frm.tsbClear.PerformClick()
                             Assert.Equal("", frm.SMFPMR.qtbReportTitle.Text)
                             Assert.False(frm.SMFPMR.qchkErrorsOnly.Checked)
                             Dim folder As String = Path.Combine(Environment.CurrentDirectory, "Print")
                             ' The PNG files are counted before Print, with 0 if the Print folder
                             ' is missing. The count after Print must be exactly one higher.
                             Dim before As Integer = If(Directory.Exists(folder), Directory.GetFiles(folder, "frmReport_*.png").Length, 0)
                             frm.tsbPrint.PerformClick()
                             Assert.Equal(before + 1, Directory.GetFiles(folder, "frmReport_*.png").Length)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

End Class
