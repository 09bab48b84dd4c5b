''' <summary>
''' The district choice the RCA report panels allow, from the user's security records.
''' </summary>
Partial Public Module UserSecurityManager

    ''' <summary>
    ''' Records RCA640, RCA645, RCA650, RCA660 and RCA670, byte 1: A all districts only, B all or a
    ''' selected district, S a selected district; else the login district only.
    ''' </summary>
    Public Class USERSEC_RCADISTRICT
        Private _RecordName As String

        Public Sub New(ByVal recordName As String)
            _RecordName = recordName
        End Sub

        Public ReadOnly Property AllDistrictsOnly() As Boolean
            Get
                Return GetFlag(_RecordName, 1) = "A"
            End Get
        End Property

        Public ReadOnly Property AllOrSelectedDistrict() As Boolean
            Get
                Return GetFlag(_RecordName, 1) = "B"
            End Get
        End Property

        Public ReadOnly Property SelectedDistrict() As Boolean
            Get
                Return GetFlag(_RecordName, 1) = "S"
            End Get
        End Property
    End Class

End Module
