' Turns a chosen pay month and year into earnings and arrears date ranges, converts dates between
' calendar and fiscal months, fills the 25 history boxes from a search result, and sends status
' text to the log and the status strip. SetupFields reads qtxtYear and qcboMonth, moves July to
' December back one year, sets the earnings pickers to that month and the arrears pickers to the
' month before. Status output depends on _SSManager, which SetUpStatusStrips creates; until it
' exists DisplayStatus only logs. Search results arrive through _frmSearchSTRSLoadHistory's events
' and go to PopulateBoxes, which always clears every box first.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetDatabases
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Forms
Imports TELTANORSystem.GUI.Controls

Partial Friend Class frmSTRSLoad
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "New Methods"

    ''' <summary>
    ''' Worked example: year "2024" with "September" gives EarningsYear 2023, earnings 1 Sep 2023 to
    ''' 30 Sep 2023, and arrears 1 Aug 2023 to 31 Aug 2023.
    ''' </summary>
    Private Sub SetupFields()
        ' get data from the selected earnings end date and populate arrears data

        ' get month number
        ' get year number
        If _keepdates Then Exit Sub 'Earnings & arrears dates were from an old payroll history record and must stay that way.
        Dim EarningsEndMonth As Date

        Dim EarningsMonth As Integer
        Dim EarningsYear As Integer

        'If EarningsDates that are popups create the earnings beginning
        'and end dates are completely redone in cmdPopulate_Click then
        'put the year & month from the ending date into a variable

        Dim EarningsDates(1) As Integer

        ' A non-numeric year, or an exception from getFullYear, falls back to _PrevYear, so the
        ' month mapping below always has a year to work with.
        Try

            If IsNumeric(qtxtYear.Text) = True Then
                EarningsYear = CInt(getFullYear(qtxtYear.Text))
            Else
                EarningsYear = _PrevYear
            End If

        Catch ex As Exception
            EarningsYear = _PrevYear
        End Try

        Dim ee As Boolean

        ' July to December are taken from the calendar year before the entered year. Text matching
        ' no case leaves EarningsMonth at 0, which DateSerial rolls back to December of the year
        ' before.
        Select Case qcboMonth.Text
            Case "July"
                EarningsMonth = 7
                EarningsYear -= 1
            Case "August"
                EarningsMonth = 8
                EarningsYear -= 1
            Case "September"
                EarningsMonth = 9
                EarningsYear -= 1
            Case "October"
                EarningsMonth = 10
                EarningsYear -= 1
            Case "November"
                EarningsMonth = 11
                EarningsYear -= 1
            Case "December"
                EarningsMonth = 12
                EarningsYear -= 1
            Case "January"
                EarningsMonth = 1
            Case "February"
                EarningsMonth = 2
            Case "March"
                EarningsMonth = 3
            Case "April"
                EarningsMonth = 4
            Case "May"
                EarningsMonth = 5
            Case "June"
                EarningsMonth = 6
            ' "Other" uses June and sets ee, so the arrears range covers the same month as
            ' earnings rather than the month before.
            Case "Other"
                EarningsMonth = 6
                ee = True
        End Select

        EarningsEndMonth = DateSerial(EarningsYear, EarningsMonth, 1)

        ' Setting a DateTimePicker Value outside MinDate..MaxDate throws, so the range is checked
        ' against dtpEarningsFrom first and the method stops with a status message.
        If EarningsEndMonth < dtpEarningsFrom.MinDate OrElse EarningsEndMonth > dtpEarningsFrom.MaxDate Then
            DisplayStatus("The year is out of range.")
            Exit Sub
        End If

        dtpEarningsFrom.Value = EarningsEndMonth

        dtpEarningsTo.Value = GetLastDayInMonth(DateSerial(EarningsYear, EarningsMonth, 1))

        If ee = True Then
            dtpArrearsFrom.Value = DateSerial(EarningsYear, EarningsMonth, 1)
            dtpArrearsTo.Value = GetLastDayInMonth(DateSerial(EarningsYear, EarningsMonth, 1))
        Else
            ' For January, EarningsMonth - 1 is 0 and DateSerial rolls it back: January 2024 gives
            ' arrears 1 Dec 2023 to 31 Dec 2023.
            dtpArrearsFrom.Value = DateSerial(EarningsYear, EarningsMonth - 1, 1)
            dtpArrearsTo.Value = GetLastDayInMonth(DateSerial(EarningsYear, EarningsMonth - 1, 1))
        End If

    End Sub

    ''' <summary>
    ''' Moves forward one month, snaps to the 1st, then steps back a day, so any day of a month
    ''' works: 15 Feb 2024 becomes 15 Mar, then 1 Mar, then 29 Feb 2024.
    ''' </summary>
    Private Function GetLastDayInMonth(ByVal dDate As Date) As Date
      dDate = DateAdd(DateInterval.Month, 1, dDate)
      dDate = DateSerial(Year(dDate), Month(dDate), 1)
      dDate = DateAdd(DateInterval.Day, -1, dDate)
      Return dDate
    End Function

    ''' <summary>
    ''' Dates before FMonthStart/FDayStart in their own calendar year belong to the fiscal year
    ''' before, and FYearOffset is then subtracted. With start 1 July and offset 0: 15 Mar 2024
    ''' gives 2023 and 1 Jul 2024 gives 2024.
    ''' </summary>
    Private Function GetFiscalYear(ByVal DateIn As Date) As Integer
      ' get fiscal year for calendar date
      If DateIn < DateSerial(DateIn.Year, FMonthStart, FDayStart) Then
        GetFiscalYear = DateIn.Year - FYearOffset - 1
      Else
        GetFiscalYear = DateIn.Year - FYearOffset
      End If
    End Function

    ''' <summary>
    ''' Counts months from FMonthStart and wraps into 1 to 12. With start 1 July, a March date gives
    ''' 3 - 7 + 1 = -3, then 9. A day earlier than FDayStart counts toward the fiscal month before.
    ''' </summary>
    Private Function GetFiscalMonth(ByVal DateIn As Date) As Integer
      ' get fiscal month for calendar date
      Dim lCount As Integer
      lCount = DateIn.Month - FMonthStart + 1
      If DateIn.Day < FDayStart Then lCount -= 1
      If lCount < 1 Then lCount += 12
      Return lCount
    End Function

    ''' <summary>
    ''' Inverse of GetFiscalMonth, ignoring FDayStart. With FMonthStart 7, fiscal month 9 gives 15,
    ''' then 3 (March). Each wrap adjusts by 12 once, so a MonthIn of 1 to 12 gives a result of 1 to
    ''' 12.
    ''' </summary>
    Private Function GetCalendarMonth(ByVal MonthIn As Integer) As Integer
      ' get calendar month for fiscal month
      Dim lCount As Integer
      lCount = MonthIn + FMonthStart - 1
      If lCount < 1 Then lCount += 12
      If lCount > 12 Then lCount -= 12
      Return lCount
    End Function

#Region "_frmSearchSTRSLoadHistory procedures"

    ''' <summary>
    ''' A cancelled search leaves the history boxes as they were.
    ''' </summary>
    Private Sub _frmSearchSTRSLoadHistory__Cancelled() Handles _frmSearchSTRSLoadHistory._Cancelled
    End Sub

    Private Sub _frmSearchSTRSLoadHistory__ResultsReturned(ByVal LoadHistoryRecords() As String) Handles _frmSearchSTRSLoadHistory._ResultsReturned
      PopulateBoxes(LoadHistoryRecords)
    End Sub

    ''' <summary>
    ''' Element i goes to box i + 1. Entries beyond the 25th are ignored, and Nothing or an empty
    ''' array leaves every box blank because ClearBoxes runs first.
    ''' </summary>
    Private Sub PopulateBoxes(ByVal LoadHistoryRecords() As String)
      'Clear all boxes before populating them.
      ClearBoxes()
      If LoadHistoryRecords IsNot Nothing Then
        If LoadHistoryRecords.Length >= 1 Then qtbPayHist01.Text = LoadHistoryRecords(0)
        If LoadHistoryRecords.Length >= 2 Then qtbPayHist02.Text = LoadHistoryRecords(1)
        If LoadHistoryRecords.Length >= 3 Then qtbPayHist03.Text = LoadHistoryRecords(2)
        If LoadHistoryRecords.Length >= 4 Then qtbPayHist04.Text = LoadHistoryRecords(3)
        If LoadHistoryRecords.Length >= 5 Then qtbPayHist05.Text = LoadHistoryRecords(4)
        If LoadHistoryRecords.Length >= 6 Then qtbPayHist06.Text = LoadHistoryRecords(5)
        If LoadHistoryRecords.Length >= 7 Then qtbPayHist07.Text = LoadHistoryRecords(6)
        If LoadHistoryRecords.Length >= 8 Then qtbPayHist08.Text = LoadHistoryRecords(7)
        If LoadHistoryRecords.Length >= 9 Then qtbPayHist09.Text = LoadHistoryRecords(8)
        If LoadHistoryRecords.Length >= 10 Then qtbPayHist10.Text = LoadHistoryRecords(9)
        If LoadHistoryRecords.Length >= 11 Then qtbPayHist11.Text = LoadHistoryRecords(10)
        If LoadHistoryRecords.Length >= 12 Then qtbPayHist12.Text = LoadHistoryRecords(11)
        If LoadHistoryRecords.Length >= 13 Then qtbPayHist13.Text = LoadHistoryRecords(12)
        If LoadHistoryRecords.Length >= 14 Then qtbPayHist14.Text = LoadHistoryRecords(13)
        If LoadHistoryRecords.Length >= 15 Then qtbPayHist15.Text = LoadHistoryRecords(14)
        If LoadHistoryRecords.Length >= 16 Then qtbPayHist16.Text = LoadHistoryRecords(15)
        If LoadHistoryRecords.Length >= 17 Then qtbPayHist17.Text = LoadHistoryRecords(16)
        If LoadHistoryRecords.Length >= 18 Then qtbPayHist18.Text = LoadHistoryRecords(17)
        If LoadHistoryRecords.Length >= 19 Then qtbPayHist19.Text = LoadHistoryRecords(18)
        If LoadHistoryRecords.Length >= 20 Then qtbPayHist20.Text = LoadHistoryRecords(19)
        If LoadHistoryRecords.Length >= 21 Then qtbPayHist21.Text = LoadHistoryRecords(20)
        If LoadHistoryRecords.Length >= 22 Then qtbPayHist22.Text = LoadHistoryRecords(21)
        If LoadHistoryRecords.Length >= 23 Then qtbPayHist23.Text = LoadHistoryRecords(22)
        If LoadHistoryRecords.Length >= 24 Then qtbPayHist24.Text = LoadHistoryRecords(23)
        If LoadHistoryRecords.Length >= 25 Then qtbPayHist25.Text = LoadHistoryRecords(24)
      End If
    End Sub

    Private Sub ClearBoxes()
      'Clear all boxes before populating them.
      qtbPayHist01.Text = ""
      qtbPayHist02.Text = ""
      qtbPayHist03.Text = ""
      qtbPayHist04.Text = ""
      qtbPayHist05.Text = ""
      qtbPayHist06.Text = ""
      qtbPayHist07.Text = ""
      qtbPayHist08.Text = ""
      qtbPayHist09.Text = ""
      qtbPayHist10.Text = ""
      qtbPayHist11.Text = ""
      qtbPayHist12.Text = ""
      qtbPayHist13.Text = ""
      qtbPayHist14.Text = ""
      qtbPayHist15.Text = ""
      qtbPayHist16.Text = ""
      qtbPayHist17.Text = ""
      qtbPayHist18.Text = ""
      qtbPayHist19.Text = ""
      qtbPayHist20.Text = ""
      qtbPayHist21.Text = ""
      qtbPayHist22.Text = ""
      qtbPayHist23.Text = ""
      qtbPayHist24.Text = ""
      qtbPayHist25.Text = ""
    End Sub

#End Region

#Region "Events"

    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
      'Show the job script form (non-modal).
      Try 'USES GLOBAL FORM
        JobScriptForm.Show()
      Catch ex As Exception
      End Try
    End Sub
    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.DropDownOpening
      ' Menu state is refreshed each time the File menu drops down, before its items are shown.
      SetJobHistoryMenuState(tsmRecentJobs)
    End Sub
    Private Sub tsmRecentJobs_Click(sender As Object, e As EventArgs) Handles tsmRecentJobs.Click
      ' The grid is refreshed before the form is shown, so it lists the current recent jobs.
      frmRecentJobs.UpdateGrid()
      frmRecentJobs.Show()
    End Sub

#End Region

#Region "Generic TELTANOR Meanings"

    Private Function Description() As String
      ' Falls back to _DEFAULTDESC when no link node is attached. A node's description is trimmed.
      If _MyLinkNode Is Nothing Then
        Return _DEFAULTDESC
      Else
        Return Trim(_MyLinkNode.Description)
      End If
    End Function

    Private Sub SetUpStatusStrips()
      _SSManager = New TELTANORStatusStripManager(Me)
      ' Must run before DisplayMode, DisplayStatus or DisplayUsersec can show anything, because
      ' each of them exits or skips while _SSManager is Nothing.
      _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANORStatusStripMode.RegularDataEntry, DATA_FORM_MODE.SEARCH_MODE)
    End Sub

    Public Sub DisplayMode()
      ' Does nothing when the strip, its mode panel, or the panel's visibility is missing.
      If _SSManager Is Nothing OrElse _SSManager.DataAccessModePanel Is Nothing OrElse _SSManager.DataAccessModePanel.Visible = False Then Exit Sub
      _SSManager.DataAccessModePanel.Text = ModeString(Mode)
    End Sub

    ''' <summary>
    ''' Logging and the status-strip update sit in separate Try blocks, so a failure in one still
    ''' lets the other run. Errors are discarded.
    ''' </summary>
    Public Sub DisplayStatus(ByVal message As String)
      'Write the message to the log file.
      Try
        If STATUSLogging Then AppendToSTATUSLog(message, Name)
      Catch ex As Exception
      End Try

      Try
        If _SSManager Is Nothing Then Exit Sub
        _SSManager.setStatusMessage(message)
      Catch ex As Exception
      End Try
    End Sub

    Public Sub DisplayUsersec(ByVal us As String)
      If _SSManager Is Nothing OrElse _SSManager.UsersecPanel Is Nothing OrElse _SSManager.UsersecPanel.Visible = False Then Exit Sub
      _SSManager.setUsersecString(us)
    End Sub

    'handle message sent ot attached form basecontrol (manage transaction control)
    Private Sub _MTransCtl_DisplayStatusMessage(ByVal msg As String) Handles _MTransCtl.DisplayStatusMessage
      DisplayStatus(msg)
    End Sub

#End Region

#End Region

#Region "Custom Events"

    Private Sub qcboMonth_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qcboMonth.KeyUp
      ' This is a substring test: when the typed month text does not appear within qcboMonthID's
      ' text, the month combo's commit handler is called directly with a Nothing sender.
      If Not qcboMonthID.Text.Contains(qcboMonth.Text) Then
        qcboMonth_SelectionChangeCommitted(Nothing, New System.EventArgs)
      End If
    End Sub

    Private Sub qcboMonthID_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcboMonthID.SelectionChangeCommitted
      ' Data reloads only for a numeric year. A year shorter than four characters is expanded in
      ' the text box first, so the box holds the full year before GetData(False) runs.
      If IsNumeric(qtxtYear.Text) Then
        If qtxtYear.Text.Trim.Length < 4 Then qtxtYear.Text = getFullYear(qtxtYear.Text)
        GetData(False)

      End If
    End Sub

#End Region

End Class
