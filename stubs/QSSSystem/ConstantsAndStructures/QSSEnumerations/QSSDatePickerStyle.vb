' Stand-in for the QSS framework's date-picker styles (standard, text only; values as TELTANORDatePickerStyle).
' (QSSEnumerations is a module: its enums are also used unqualified where QSSSystem.ConstantsAndStructures is imported.)
Namespace QSSSystem.ConstantsAndStructures

    Partial Public Module QSSEnumerations

        Public Enum QSSDatePickerStyle
            QssDpDefault = 0
            Regular = QssDpDefault
            FullDateStyle = QssDpDefault
            CustomFormatBlank = 3
        End Enum
    End Module
End Namespace
