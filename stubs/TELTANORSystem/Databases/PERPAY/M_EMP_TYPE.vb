' Stand-in for the framework's M_EMP_TYPE record (PERPAY): an employee type.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure M_EMP_TYPE
        Public Code As String
        Public Name As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_EMP_TYPE), "Code 2, Name 30")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_EMP_TYPE
            Return _Layout.Parse(Of M_EMP_TYPE)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
