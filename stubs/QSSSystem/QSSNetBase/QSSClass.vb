' Stand-in for the QSS framework's sign-in values (a module: its members are also used unqualified):
' the TELTANOR sign-in values under the QSS name.
Namespace QSSSystem.QSSNetBase

    Public Module QSSClass

        Public ReadOnly Property UserDiNo() As String
            Get
                Return TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo
            End Get
        End Property

        Public ReadOnly Property UserYear() As String
            Get
                Return TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear
            End Get
        End Property

        Public ReadOnly Property UserSite() As String
            Get
                Return TELTANORSystem.TELTANORNetBase.TELTANORClass.UserSite
            End Get
        End Property

        Public ReadOnly Property UserDiName() As String
            Get
                Return TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiName
            End Get
        End Property
    End Module
End Namespace
