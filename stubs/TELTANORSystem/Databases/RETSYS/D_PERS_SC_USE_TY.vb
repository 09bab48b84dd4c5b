' Stand-in for the framework's D_PERS_SC_USE_TY record (RETSYS): a district's use of a PERS service-credit
' type.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure D_PERS_SC_USE_TY
        Public PscuDiNo As String
        Public PscuType As String
        Public PscuDtkDiNo As String
        Public PscuDtkType As String
        Public PscuAccessFlag As String
        Public PscuMiscFlag02 As String
        Public PscuMiscFlag03 As String
        Public PscuMiscFlag04 As String
        Public PscuMiscFlag05 As String
        Public PscuMiscFlag06 As String
        Public PscuMiscFlag07 As String
        Public PscuMiscFlag08 As String
        Public PscuMiscFlag09 As String
        Public PscuMiscFlag10 As String
        Public PscuAuditId As String
        Public PscuAuditDate As Date
        Public PscuAuditTime As Integer

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_PERS_SC_USE_TY), "PscuDiNo 3, PscuType 4, PscuDtkDiNo 3, PscuDtkType 4, PscuAccessFlag 1, PscuMiscFlag02 1, PscuMiscFlag03 1, PscuMiscFlag04 1, PscuMiscFlag05 1, PscuMiscFlag06 1, PscuMiscFlag07 1, PscuMiscFlag08 1, PscuMiscFlag09 1, PscuMiscFlag10 1, PscuAuditId 4, PscuAuditDate 8, PscuAuditTime 8")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_PERS_SC_USE_TY
            Return _Layout.Parse(Of D_PERS_SC_USE_TY)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
