' Stand-in for the framework's status-strip layouts, one value per name the forms pass to TELTANORStatusStripManager.
' (TELTANOREnumerations is a module: its enums are also used unqualified where TELTANORSystem.ConstantsAndStructures is imported.)
Namespace TELTANORSystem.ConstantsAndStructures

    Partial Public Module TELTANOREnumerations

        Public Enum TELTANORStatusStripMode
            Standard = 0
            Normal = 1
            NormalMode = 2
            qStandard = 3
            Main = 4
            Application = 5
            TELTANORApplicationMode = 6
            TELTANOR = 7
            Advanced = 8
            BasicText = 9
            Display = 10
            DataDisplay = 11
            Details = 12
            Employee = 13
            Field = 14
            Findout = 15
            FormLoad = 16
            Panel = 17
            Panels = 18
            Process = 19
            ReportMode = 20
            ECUADOR = 21
            NONE = 22
            UseLabels = 23
            UnifiedStatus = 24
            ShowAllPanels = 25
            LargerBars = 26
            NarrowStyle = 27
            DualStrip = 28
            LowerStatusStrip = 29
            VerticalWithLowerProgressBar = 30
            StatusAndProgress = 31
            NoFunctionToolStrip = 32
            FULLMODE = 33
            DataForm = 34
            DataFormMode = 35
            DATA_ENTRY = 36
            ENTRY = 37
            RegularDataEntry = 38
            ChangeMode = 39
            MODE_CHANGE = 40
            MessageBar = 41
            NORMAL_MESSAGING_ONLY = 42
            DisplayMessagesUsingStatusBar = 43
            MessagesWithProgressBarOnly = 44
            JUSTPROGRESSBAR = 45
        End Enum
    End Module
End Namespace
