' Stand-in for the framework's phone number: area code, seven-digit number and extension.
Namespace TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

    Public Structure PHONENUMBER
        Public AreaCode As String
        Public Number As String
        Public Extension As String

        ''' <summary>"(805) 555-1234 x12"; parts left blank are left out.</summary>
        Public Overrides Function ToString() As String
            Dim n As String = Trim(Number)
            If n.Length = 7 Then n = n.Substring(0, 3) & "-" & n.Substring(3)
            If Trim(AreaCode) <> "" Then n = "(" & Trim(AreaCode) & ") " & n
            If Trim(Extension) <> "" Then n &= " x" & Trim(Extension)
            Return n.Trim
        End Function
    End Structure
End Namespace
