' Stand-in for the QSS framework's global helpers (a module: its members are also used unqualified):
' the TELTANOR user data folder, progress display and icon store under the QSS names.
Namespace QSSSystem.QSSNetBase

    Public Module QSSGlobal

        Public ReadOnly Property QSSPathDataQCCUser() As String
            Get
                Return TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser
            End Get
        End Property

        Public Sub CloseProgress()
            TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CloseProgress()
        End Sub

        Public Function GetQSSIcon(ByVal name As String) As Icon
            Return TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon(name)
        End Function
    End Module
End Namespace
