' Stand-in for the framework's M_BARG_UNIT record (PERPAY): a bargaining unit.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure M_BARG_UNIT
        Public Code As String
        Public Name As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_BARG_UNIT), "Code 2, Name 30")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_BARG_UNIT
            Return _Layout.Parse(Of M_BARG_UNIT)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
