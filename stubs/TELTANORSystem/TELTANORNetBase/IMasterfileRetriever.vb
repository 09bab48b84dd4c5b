' Stand-in for the framework's master-file record interface: the type of the values of the program's
' master-file dictionaries (district, retirement system, pay type ... records). The program reads
' nothing through it; it casts each value to its record type.
Namespace TELTANORSystem.TELTANORNetBase

    Public Interface IMasterfileRetriever
    End Interface
End Namespace
