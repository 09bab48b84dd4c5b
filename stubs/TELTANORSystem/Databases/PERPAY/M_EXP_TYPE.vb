' Stand-in for the framework's M_EXP_TYPE record (PERPAY): an experience type of a district.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure M_EXP_TYPE
        Public DiNo As String
        Public Code As String
        Public Name As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_EXP_TYPE), "DiNo 3, Code 2, Name 30")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_EXP_TYPE
            Return _Layout.Parse(Of M_EXP_TYPE)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
