' Stand-in for the framework's M_PAF_CODES record (PERPAY): a personnel-action code.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure M_PAF_CODES
        Public Code As String
        Public Name As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_PAF_CODES), "Code 4, Name 30")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_PAF_CODES
            Return _Layout.Parse(Of M_PAF_CODES)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
