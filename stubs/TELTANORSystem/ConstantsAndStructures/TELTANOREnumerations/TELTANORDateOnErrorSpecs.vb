' Stand-in for the framework's handling of a bad date in a date control: leave it, use today, blank (null) date, the highest date, only report the error; the other names are aliases.
' (TELTANOREnumerations is a module: its enums are also used unqualified where TELTANORSystem.ConstantsAndStructures is imported.)
Namespace TELTANORSystem.ConstantsAndStructures

    Partial Public Module TELTANOREnumerations

        Public Enum TELTANORDateOnErrorSpecs
            LeaveAsIs = 0
            AcceptIt = LeaveAsIs
            None = LeaveAsIs
            TemporarilyAllowBadDate = LeaveAsIs
            QSSDOESNormalBackColor = LeaveAsIs
            CurrentDate = 1
            Now = CurrentDate
            UseCurrentDate = CurrentDate
            UseCurrentDateOnScreen = CurrentDate
            UseToday = CurrentDate
            NullDate = 2
            AllowNullDate = NullDate
            DisplayNothing = NullDate
            [Nothing] = NullDate
            ReturnEmptyDate = NullDate
            MaxDate = 3
            ErrorOnly = 4
        End Enum
    End Module
End Namespace
