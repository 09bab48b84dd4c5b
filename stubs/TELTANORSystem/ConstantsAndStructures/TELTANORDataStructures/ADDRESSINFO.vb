' Stand-in for the framework's postal address: street line, city and ZIP code.
Namespace TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

    Public Structure ADDRESSINFO
        Public Line1 As String
        Public City As String
        Public ZIP As String
    End Structure
End Namespace
