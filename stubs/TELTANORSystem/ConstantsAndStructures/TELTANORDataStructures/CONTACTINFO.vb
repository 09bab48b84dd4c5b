' Stand-in for the framework's contact entry: an address and the home and work e-mail addresses.
Namespace TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

    Public Structure CONTACTINFO
        Public ADDRESS As ADDRESSINFO
        Public HomeEmail As String
        Public WorkEmail As String
    End Structure
End Namespace
