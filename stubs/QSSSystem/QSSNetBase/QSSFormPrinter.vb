' Stand-in for the maker's QSSFormPrinter: the QSS framework's form printer, the same as TELTANORFormPrinter.
Namespace QSSSystem.QSSNetBase
    Public Class QSSFormPrinter
        Inherits TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter
    End Class
End Namespace
