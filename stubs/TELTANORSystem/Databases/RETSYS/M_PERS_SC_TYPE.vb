' Stand-in for the framework's M_PERS_SC_TYPE record (RETSYS): a PERS service-credit type.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure M_PERS_SC_TYPE
        Public PsctType As String
        Public PsctDesc As String
        Public PsctAbbr As String
        Public PsctCategory As String
        Public PsctTypeActual As String
        Public PsctUseFlag As String
        Public PsctMiscFlag02 As String
        Public PsctMiscFlag03 As String
        Public PsctMiscFlag04 As String
        Public PsctMiscFlag05 As String
        Public PsctMiscFlag06 As String
        Public PsctMiscFlag07 As String
        Public PsctMiscFlag08 As String
        Public PsctMiscFlag09 As String
        Public PsctMiscFlag10 As String
        Public PsctAuditId As String
        Public PsctAuditDate As Date
        Public PsctAuditTime As Integer

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_PERS_SC_TYPE), "PsctType 4, PsctDesc 60, PsctAbbr 16, PsctCategory 4, PsctTypeActual 4, PsctUseFlag 1, PsctMiscFlag02 1, PsctMiscFlag03 1, PsctMiscFlag04 1, PsctMiscFlag05 1, PsctMiscFlag06 1, PsctMiscFlag07 1, PsctMiscFlag08 1, PsctMiscFlag09 1, PsctMiscFlag10 1, PsctAuditId 4, PsctAuditDate 8, PsctAuditTime 8")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_PERS_SC_TYPE
            Return _Layout.Parse(Of M_PERS_SC_TYPE)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
