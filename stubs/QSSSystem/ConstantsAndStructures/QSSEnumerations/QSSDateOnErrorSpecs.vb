' Stand-in for the QSS framework's handling of a bad date (leave it, today, zero date; values as TELTANORDateOnErrorSpecs).
' (QSSEnumerations is a module: its enums are also used unqualified where QSSSystem.ConstantsAndStructures is imported.)
Namespace QSSSystem.ConstantsAndStructures

    Partial Public Module QSSEnumerations

        Public Enum QSSDateOnErrorSpecs
            non = 0
            QssDeCurrentDate = 1
            ZeroDate = 2
        End Enum
    End Module
End Namespace
