' Stand-in for the framework's date-picker styles: standard, drop-down calendar, up-down, text box only; the other names are aliases.
' (TELTANOREnumerations is a module: its enums are also used unqualified where TELTANORSystem.ConstantsAndStructures is imported.)
Namespace TELTANORSystem.ConstantsAndStructures

    Partial Public Module TELTANOREnumerations

        Public Enum TELTANORDatePickerStyle
            Standard = 0
            [Default] = Standard
            Normal = Standard
            QSSDPSStandard = Standard
            DateOnly = Standard
            Free = Standard
            Modern = Standard
            TELTANORCalendar = Standard
            teltanorIndependent = Standard
            TELTANORDateUIStyle = Standard
            Annual = Standard
            DropDown = 1
            DatePickerWithDropdown = DropDown
            FieldWithArrow = DropDown
            Popup = DropDown
            UpDown = 2
            AllowingOnlyTimeWithinRange = UpDown
            OnlyTextBoxIsEditable = 3
            TextChangedOrPickerSelection = OnlyTextBoxIsEditable
        End Enum
    End Module
End Namespace
