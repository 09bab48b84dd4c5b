' Stand-in for the framework's M_STA_DED_PROFLE record (PERPAY): a statutory-deduction profile.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure M_STA_DED_PROFLE
        Public Code As String
        Public Name As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_STA_DED_PROFLE), "Code 6, Name 30")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_STA_DED_PROFLE
            Return _Layout.Parse(Of M_STA_DED_PROFLE)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
