' Stand-in for the framework's date formats: MM/dd/yyyy, yyyyMMdd, dd/MM/yyyy, the control's custom format; the other names are aliases.
' (TELTANOREnumerations is a module: its enums are also used unqualified where TELTANORSystem.ConstantsAndStructures is imported.)
Namespace TELTANORSystem.ConstantsAndStructures

    Partial Public Module TELTANOREnumerations

        Public Enum TELTANORDateTimeFormat
            MMddyyyy = 0
            AmericanDate = MMddyyyy
            MDYYYY = MMddyyyy
            MMDDCCYY = MMddyyyy
            UsaDateFormat = MMddyyyy
            ShortDateFormat = MMddyyyy
            [Short] = MMddyyyy
            DateOnly = MMddyyyy
            DateFullFourDigit = MMddyyyy
            RegularForm = MMddyyyy
            QSSDTFMonthDefinedFormat = MMddyyyy
            CCYYMMDD = 1
            SINGLE_DATE_DD_MM_YYYY = 2
            UseCustomFormat = 3
        End Enum
    End Module
End Namespace
