' Stand-in for the framework's text specs: what a text box accepts (any text, letters and digits, digits, money, signed money, date, time, nothing); the other names are aliases.
' (TELTANOREnumerations is a module: its enums are also used unqualified where TELTANORSystem.ConstantsAndStructures is imported.)
Namespace TELTANORSystem.ConstantsAndStructures

    Partial Public Module TELTANOREnumerations

        Public Enum TELTANORTextSpec
            AnyText = 0
            All = AnyText
            AllCharacters = AnyText
            Any = AnyText
            AnyCharacter = AnyText
            AnyCharacterAccepted = AnyText
            Character = AnyText
            [Default] = AnyText
            DOESNOTMATTER = AnyText
            EnumALL = AnyText
            Free = AnyText
            General = AnyText
            None = AnyText
            Normal = AnyText
            NormalCase = AnyText
            NormalOrAny = AnyText
            qAnything = AnyText
            QSSTEXTBOX_ALLOW_ALL = AnyText
            qtsNormal = AnyText
            StandardText = AnyText
            TELTANORAsIs = AnyText
            TELTANORTextAnyContent = AnyText
            text = AnyText
            MakeNoChange = AnyText
            Custom = AnyText
            LettersNumbersSpecialCharacters = AnyText
            AlphaNumeric = 1
            AlphaNumeric_All = AlphaNumeric
            AlphaNumericsAndBasicPunctuation = AlphaNumeric
            Teltanor_NoIllegalChrs = AlphaNumeric
            Numeric = 2
            [Integer] = Numeric
            IntegerText = Numeric
            MakeNumeric = Numeric
            Numbers = Numeric
            NumbersOnly = Numeric
            Numerical = Numeric
            NumericOnly = Numeric
            NumericString = Numeric
            qNumerical = Numeric
            TELTANORNumericOnly = Numeric
            TELTANORTextNumericOnly = Numeric
            Money = 3
            Money_Signed = 4
            [Date] = 5
            Time = 6
            IntTime = Time
            NoEdit = 7
        End Enum
    End Module
End Namespace
