''' <summary>Host of ucRCA680: transactions by TR code, status and reported date.</summary>
Public Class frmRCA680
    Inherits frmRCAHost

    Friend RCA680 As New ucRCA680

    ''' <summary>
    ''' Shared, so the selection tree goes to the form instance held in EntryPoint._RCA680form.
    ''' </summary>
    Public Shared Sub LoadSelection(ByVal selectTree As String)
        EntryPoint._RCA680form.ReportSelection = selectTree
    End Sub

    Protected Overrides ReadOnly Property Panel() As UserControl
        Get
            Return RCA680
        End Get
    End Property

    Protected Overrides ReadOnly Property Title() As String
        Get
            Return "Transaction List (RCA680)"
        End Get
    End Property

    ''' <summary>
    ''' Forwards to the shared ucRCA680.Send, passing msg by reference.
    ''' </summary>
    Protected Overrides Sub Send(ByRef msg As String)
        ucRCA680.Send(msg)
    End Sub

    Protected Overrides Function Check() As String
        With RCA680
            ' The reported-date range is checked first, and any non-empty refusal from it is
            ' returned before the five SSN boxes are checked.
            Dim refusal As String = CheckDates(.qdpReportedDateFrom.DateOnScreen, .qdpReportedDateTo.DateOnScreen)
            If refusal <> "" Then Return refusal
            Return CheckSSNs(.mskSSN1, .mskSSN2, .mskSSN3, .mskSSN4, .mskSSN5)
        End With
    End Function
End Class
