' Stand-in for the framework's import column kinds (columns predefined by the import layout).
' (TELTANOREnumerations is a module: its enums are also used unqualified where TELTANORSystem.ConstantsAndStructures is imported.)
Namespace TELTANORSystem.ConstantsAndStructures

    Partial Public Module TELTANOREnumerations

        Public Enum ImportColumnType
            PreDefinedColumns = 0
        End Enum
    End Module
End Namespace
