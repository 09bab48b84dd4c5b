' Stand-in for the framework's grow-to-fit specs of its controls: no growing, grow to the right, grow both ways, grow on tab-in; the other names are aliases.
' (TELTANOREnumerations is a module: its enums are also used unqualified where TELTANORSystem.ConstantsAndStructures is imported.)
Namespace TELTANORSystem.ConstantsAndStructures

    Partial Public Module TELTANOREnumerations

        Public Enum TELTANORControlGrowToFitSpecs
            None = 0
            [Default] = None
            DisableAutoGrowToFit = None
            DoNotGrowToFit = None
            NoGrow = None
            NotSet = None
            qautofitOff = None
            qNone = None
            QSSCGFSNone = None
            Right = 1
            GrowToKeepValueIntact = Right
            AllowExpansionEndOfFormOnly = Right
            Both = 2
            EnumBOTH = Both
            GrowOnTabIn = 3
        End Enum
    End Module
End Namespace
