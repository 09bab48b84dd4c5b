' Stand-in for the framework's M_JOB_CODE record (PERPAY): a job code of a district.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure M_JOB_CODE
        Public DiNo As String
        Public Code As String
        Public Name As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_JOB_CODE), "DiNo 2, Code 6, Name 30")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_JOB_CODE
            Return _Layout.Parse(Of M_JOB_CODE)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
