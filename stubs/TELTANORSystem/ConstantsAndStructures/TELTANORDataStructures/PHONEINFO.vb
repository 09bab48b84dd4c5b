' Stand-in for the framework's phone entry: the number and its phone type code.
Namespace TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

    Public Structure PHONEINFO
        Public Number As PHONENUMBER
        Public PhoneType As String
    End Structure
End Namespace
