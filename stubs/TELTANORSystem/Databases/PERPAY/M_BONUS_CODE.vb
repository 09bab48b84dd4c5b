' Stand-in for the framework's M_BONUS_CODE record (PERPAY): a bonus code of a district and year.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure M_BONUS_CODE
        Public DiNo As String
        Public YrNo As String
        Public Code As String
        Public Name As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_BONUS_CODE), "DiNo 2, YrNo 2, Code 6, Name 30")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_BONUS_CODE
            Return _Layout.Parse(Of M_BONUS_CODE)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
