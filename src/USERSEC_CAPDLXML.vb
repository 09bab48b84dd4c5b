''' <summary>
''' Record CAPDLXML of the user's security, "Y" flags: 1 select Live files, 2 select Test files,
''' 3 Pre-Payroll files, 4 change the district.
''' </summary>
Public Class USERSEC_CAPDLXML
    Public ReadOnly Property Buffer() As String
        Get
            Return GetUserSecRecord("CAPDLXML")
        End Get
    End Property

    Public ReadOnly Property CanSelectLive() As Boolean
        Get
            Return UCase(Mid(Buffer, 1, 1)) = "Y"
        End Get
    End Property

    Public ReadOnly Property CanSelectTest() As Boolean
        Get
            Return UCase(Mid(Buffer, 2, 1)) = "Y"
        End Get
    End Property

    Public ReadOnly Property CanAccessPrePayroll() As Boolean
        Get
            Return UCase(Mid(Buffer, 3, 1)) = "Y"
        End Get
    End Property

    Public ReadOnly Property CanChangeDistrict() As Boolean
        Get
            Return UCase(Mid(Buffer, 4, 1)) = "Y"
        End Get
    End Property
End Class
