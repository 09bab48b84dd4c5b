' Stand-in for the framework's LOCATION record (PERPAY): a location of a district.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure LOCATION
        Public DiNo As String
        Public Code As String
        Public Name As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(LOCATION), "DiNo 2, Code 4, Name 30")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As LOCATION
            Return _Layout.Parse(Of LOCATION)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
