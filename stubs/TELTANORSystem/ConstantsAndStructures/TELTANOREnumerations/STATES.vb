' Stand-in for the framework's state codes: the two-letter codes of the states and territories the program's country/state table (modGlobal) names, in code order.
' (TELTANOREnumerations is a module: its enums are also used unqualified where TELTANORSystem.ConstantsAndStructures is imported.)
Namespace TELTANORSystem.ConstantsAndStructures

    Partial Public Module TELTANOREnumerations

        Public Enum STATES
            AK = 0
            AL = 1
            AP = 2
            AR = 3
            [AS] = 4
            AZ = 5
            CA = 6
            CO = 7
            CT = 8
            DC = 9
            DE = 10
            FL = 11
            GA = 12
            GU = 13
            HI = 14
            IA = 15
            ID = 16
            IL = 17
            [IN] = 18
            KS = 19
            KY = 20
            LA = 21
            MA = 22
            MD = 23
            [ME] = 24
            MF = 25
            MI = 26
            MN = 27
            MO = 28
            MS = 29
            MT = 30
            NC = 31
            ND = 32
            NE = 33
            NH = 34
            NJ = 35
            NM = 36
            NV = 37
            NY = 38
            OH = 39
            OK = 40
            [OR] = 41
            PA = 42
            PR = 43
            RI = 44
            SC = 45
            SD = 46
            TL = 47
            TN = 48
            TT = 49
            TX = 50
            UT = 51
            VA = 52
            VI = 53
            VT = 54
            WA = 55
            WI = 56
            WV = 57
            WY = 58
            XX = 59
        End Enum
    End Module
End Namespace
