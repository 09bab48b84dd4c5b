' Stand-in for the maker's QSSInstaPrint: the QSS framework's text viewer, the same as TELTANORInstaPrint.
Namespace QSSSystem
    Public Class QSSInstaPrint
        Inherits TELTANORSystem.TELTANORInstaPrint
    End Class
End Namespace
