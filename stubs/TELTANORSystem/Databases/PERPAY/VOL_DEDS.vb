' Stand-in for the framework's VOL_DEDS record (PERPAY): a voluntary deduction.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure VOL_DEDS
        Public Code As String
        Public Name As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(VOL_DEDS), "Code 4, Name 30")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As VOL_DEDS
            Return _Layout.Parse(Of VOL_DEDS)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
