''' <summary>
''' A person known to the HR system by social security number. Employee builds on it; persons are
''' compared and matched by SSN (see Employee.Compare and Employee.Equals).
''' </summary>
Public MustInherit Class Person

#Region "Properties"
    ''' <summary>
    ''' Nine-character SSN, zero-filled on the left.
    ''' </summary>
    Public Property SSN As String
#End Region

End Class
