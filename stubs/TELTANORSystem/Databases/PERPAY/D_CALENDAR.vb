' Stand-in for the framework's D_CALENDAR record (PERPAY): a work calendar of a district and year.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure D_CALENDAR
        Public DiNo As String
        Public YrNo As String
        Public Code As String
        Public Name As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_CALENDAR), "DiNo 3, YrNo 4, Code 4, Name 30")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_CALENDAR
            Return _Layout.Parse(Of D_CALENDAR)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
