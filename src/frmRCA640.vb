''' <summary>Host of ucRCA640: employees over the days or hours thresholds.</summary>
Public Class frmRCA640
    Inherits frmRCAHost

    Friend RCA640 As New ucRCA640

    ''' <summary>
    ''' Shared, so the selection tree is stored on the form instance held in EntryPoint._RCA640form,
    ''' not on the caller.
    ''' </summary>
    Public Shared Sub LoadSelection(ByVal selectTree As String)
        EntryPoint._RCA640form.ReportSelection = selectTree
    End Sub

    Protected Overrides ReadOnly Property Panel() As UserControl
        Get
            Return RCA640
        End Get
    End Property

    Protected Overrides ReadOnly Property Title() As String
        Get
            Return "Employee list over Days/Hours thresholds (RCA640)"
        End Get
    End Property

    ''' <summary>
    ''' Forwards to the shared ucRCA640.Send, passing msg by reference.
    ''' </summary>
    Protected Overrides Sub Send(ByRef msg As String)
        ucRCA640.Send(msg)
    End Sub

    ''' <summary>
    ''' Returns the first refusal message: an empty sort option stops the check before the five SSN
    ''' boxes are checked.
    ''' </summary>
    Protected Overrides Function Check() As String
        With RCA640
            If .qcboSortBy.Text = "" Then Return "You must select the Sort Option."
            Return CheckSSNs(.mskSSN1, .mskSSN2, .mskSSN3, .mskSSN4, .mskSSN5)
        End With
    End Function
End Class
