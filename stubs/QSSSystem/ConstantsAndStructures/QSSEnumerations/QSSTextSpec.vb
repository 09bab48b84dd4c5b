' Stand-in for the QSS framework's text specs (any text, letters and digits, digits, money, date; values as TELTANORTextSpec).
' (QSSEnumerations is a module: its enums are also used unqualified where QSSSystem.ConstantsAndStructures is imported.)
Namespace QSSSystem.ConstantsAndStructures

    Partial Public Module QSSEnumerations

        Public Enum QSSTextSpec
            All = 0
            None = All
            Normal = All
            sText = All
            [String] = All
            QssTsDefault = All
            Characters_and_numerals = 1
            Numeric = 2
            QssTsNumericOnly = Numeric
            sDIGIT = Numeric
            Num_money = 3
            Num_date = 5
        End Enum
    End Module
End Namespace
