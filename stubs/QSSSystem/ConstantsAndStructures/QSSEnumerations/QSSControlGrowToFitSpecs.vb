' Stand-in for the QSS framework's grow-to-fit specs (none, both ways; values as TELTANORControlGrowToFitSpecs).
' (QSSEnumerations is a module: its enums are also used unqualified where QSSSystem.ConstantsAndStructures is imported.)
Namespace QSSSystem.ConstantsAndStructures

    Partial Public Module QSSEnumerations

        Public Enum QSSControlGrowToFitSpecs
            None = 0
            GrowNone = None
            QssCfBoth = 2
        End Enum
    End Module
End Namespace
