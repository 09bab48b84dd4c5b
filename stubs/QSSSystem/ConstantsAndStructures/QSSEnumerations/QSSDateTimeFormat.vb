' Stand-in for the QSS framework's date formats (MM/dd/yyyy; value as TELTANORDateTimeFormat).
' (QSSEnumerations is a module: its enums are also used unqualified where QSSSystem.ConstantsAndStructures is imported.)
Namespace QSSSystem.ConstantsAndStructures

    Partial Public Module QSSEnumerations

        Public Enum QSSDateTimeFormat
            QssDtMMDDCCYY = 0
            UnitedStates = QssDtMMDDCCYY
            DateString = QssDtMMDDCCYY
        End Enum
    End Module
End Namespace
