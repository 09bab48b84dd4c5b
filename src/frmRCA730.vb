''' <summary>Host of ucRCA730: purges the reported transactions of a date range.</summary>
Public Class frmRCA730
    Inherits frmRCAHost

    Friend RCA730 As New ucRCA730

    Public Shared Sub LoadSelection(ByVal selectTree As String)
        EntryPoint._RCA730form.ReportSelection = selectTree
    End Sub

    Protected Overrides ReadOnly Property Panel() As UserControl
        Get
            Return RCA730
        End Get
    End Property

    Protected Overrides ReadOnly Property Title() As String
        Get
            Return "Purge Reported Transactions (RCA730)"
        End Get
    End Property

    Protected Overrides Sub Send(ByRef msg As String)
        ' Send is called on the ucRCA730 type rather than the RCA730 field, so the request comes
        ' from the panel's Shared Send and not from this instance.
        ucRCA730.Send(msg)
    End Sub

    Protected Overrides Function Check() As String
        With RCA730
            ' A refusal is returned here if either picker has no date. CheckDates therefore only
            ' ever receives two set dates here, and it refuses when To is earlier than From; equal
            ' dates pass.
            If isZeroDate(.qdpRangeFrom.DateOnScreen) OrElse isZeroDate(.qdpRangeTo.DateOnScreen) Then Return "You must enter the date range."
            Return CheckDates(.qdpRangeFrom.DateOnScreen, .qdpRangeTo.DateOnScreen)
        End With
    End Function
End Class
