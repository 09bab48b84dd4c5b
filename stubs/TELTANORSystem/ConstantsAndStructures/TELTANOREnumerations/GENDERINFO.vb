' Stand-in for the framework's gender values. The two name sets of modGlobal are aliases by sex code: X nonbinary, N not specified, B report as male, G report as female.
' (TELTANOREnumerations is a module: its enums are also used unqualified where TELTANORSystem.ConstantsAndStructures is imported.)
Namespace TELTANORSystem.ConstantsAndStructures

    Partial Public Module TELTANOREnumerations

        Public Enum GENDERINFO
            NOTPROVIDED = 0
            UNKNOWN = NOTPROVIDED
            MALE = 1
            FEMALE = 2
            NONBINARY = 3
            MALE_TO_FEMALE = NONBINARY
            NOTSPECIFIED = 4
            FEMALE_TO_MALE = NOTSPECIFIED
            NOTSPECIFIEDREPORTASMALE = 5
            BOTH = NOTSPECIFIEDREPORTASMALE
            NOTSPECIFIEDREPORTASFEMALE = 6
            NO_DISTINCTION = NOTSPECIFIEDREPORTASFEMALE
        End Enum
    End Module
End Namespace
