' Shows a dialog for choosing a start and end date, seeded from two date strings given to the
' constructor. If those strings don't parse, it falls back to the default dates. Load copies the
' stored dates into the two pickers and registers the window with WindowMenu_Add. FormClosed calls
' WindowMenu_Add again with an empty description and True. OK saves the range to the two Settings
' values only when it passes validation; Cancel closes without saving.
Imports TELTANORSystem
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase

Public Class frmPYHDATERange

    Private _startDate As Date
    Private _endDate As Date

    Public Sub New(ByVal startDate As String, ByVal endDate As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            ' If either string fails to parse, the catch replaces both dates with the defaults,
            ' even a start date that parsed.
            _startDate = Date.Parse(startDate)
            _endDate = Date.Parse(endDate)
        Catch ex As Exception
            'default correctly if kernel cannot
            _startDate = getDefaultStartDate()
            _endDate = getDefaultEndDate()
        End Try

    End Sub

    Private Sub frmPYHDATERange_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call WindowMenu_Add(Me, String.Empty, True)
    End Sub

    Private Sub frmPYHDATERange_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        dtpFrom.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.teltanorIndependent
        dtpFrom.Value = _startDate
        dtpTo.Style = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.teltanorIndependent
        dtpTo.Value = _endDate

        Call WindowMenu_Add(Me, Me.Description, False)
    End Sub

    Friend Shared Function getDefaultStartDate() As Date
        'returns July 1st of this year, or July 1
        'of last year
        Dim thisYear As Integer = Date.Today.Year

        Dim defStartDate As Date = New Date(thisYear, 7, 1)

        ' The comparison is strict, so on July 1 itself the start falls back a year; called in
        ' March it gives July 1 of the previous year, and called in August July 1 of this year.
        If Date.Compare(Date.Today, defStartDate) > 0 Then
            Return defStartDate
        Else
            Return New Date(thisYear - 1, 7, 1)
        End If

    End Function

    Friend Shared Function getDefaultEndDate() As Date
        Return Date.Today
    End Function

    Private Shared Function ValidateDates(ByVal startDate As Date, ByVal endDate As Date) As Boolean

        ' A start or end date in the year 1899 is rejected outright.
        If startDate.Year = 1899 Then
            Return False
        End If

        If endDate.Year = 1899 Then
            Return False
        End If

        ' Equal start and end dates fail, so the range must span at least two distinct moments.
        Return Date.Compare(startDate, endDate) < 0

    End Function

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Call Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' An empty on-screen value in either picker gets the same message as an invalid range.
        If (Not dtpFrom.ValueOnScreen Is Nothing) AndAlso Not dtpTo.ValueOnScreen Is Nothing Then
            'check to see if the date range fits kernel
            Dim startDate As Date = dtpFrom.Value
            Dim endDate As Date = dtpTo.Value
            If ValidateDates(startDate, endDate) Then
                'valid date range
                SettingsPYHDATEStartDate = startDate.ToShortDateString
                SettingsPYHDATEEndDate = endDate.ToShortDateString
                Call Me.Close()
            Else
                MsgBox("Please enter a valid date range", MsgBoxStyle.Exclamation, "PYHDATE Range Selector")
            End If
        Else
            MsgBox("Please enter a valid date range", MsgBoxStyle.Exclamation, "PYHDATE Range Selector")
        End If
    End Sub

    ''' <summary>
    ''' Supplies the form's caption as the window-menu description.
    ''' </summary>
    Private Function Description() As String
        Return Text
    End Function

End Class
