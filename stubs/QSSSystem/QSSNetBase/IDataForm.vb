' Stand-in for the QSS framework's data-form interface. The program only takes it as a parameter type
' (modGlobal.SetFormDisplayStatus) and calls nothing through it; no form of the program implements it.
Namespace QSSSystem.QSSNetBase

    Public Interface IDataForm
    End Interface
End Namespace
