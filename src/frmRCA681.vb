''' <summary>Host of ucRCA681: the MR87 final report and tape of a batch.</summary>
Public Class frmRCA681
    Inherits frmRCAHost

    Friend RCA681 As New ucRCA681

    ''' <summary>
    ''' LoadSelection is Shared and writes to the form held in EntryPoint._RCA681form, not to the
    ''' form it is called through. The host's ReportSelection setter stores the value in upper case.
    ''' </summary>
    Public Shared Sub LoadSelection(ByVal selectTree As String)
        EntryPoint._RCA681form.ReportSelection = selectTree
    End Sub

    Protected Overrides ReadOnly Property Panel() As UserControl
        Get
            Return RCA681
        End Get
    End Property

    Protected Overrides ReadOnly Property Title() As String
        Get
            Return "MR87 Final Report and Tape (RCA681)"
        End Get
    End Property

    Protected Overrides Sub Send(ByRef msg As String)
        ucRCA681.Send(msg)
    End Sub

    Protected Overrides Function Check() As String
        With RCA681
            ' A Batch # of only spaces counts as empty. Any other text passes, and the "" returned
            ' lets Submit go on.
            If Trim(.qtbBatchNo.Text) = "" Then Return "You must enter the Batch #."
            Return ""
        End With
    End Function
End Class
