' Stand-in for the QSS framework's caption-label positions (left, above, above-left, right; values as TELTANORCaptionlabelPosition where they agree).
' (QSSEnumerations is a module: its enums are also used unqualified where QSSSystem.ConstantsAndStructures is imported.)
Namespace QSSSystem.ConstantsAndStructures

    Partial Public Module QSSEnumerations

        Public Enum QSSCaptionlabelPosition
            Left = 1
            LabelLeft = Left
            LeftOfTextBox = Left
            qLeft = Left
            ccpTOP = 2
            TopLeft = 3
            QssCpRight = 5
        End Enum
    End Module
End Namespace
