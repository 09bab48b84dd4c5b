' Stand-in for the framework's M_PAY_NAME record (PERPAY): a pay name.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure M_PAY_NAME
        Public Code As String
        Public Name As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_PAY_NAME), "Code 4, Name 30")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_PAY_NAME
            Return _Layout.Parse(Of M_PAY_NAME)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
