' Stand-in for the QSS framework's status-strip layouts, one value per name the forms pass to QSSStatusStripManager.
' (QSSEnumerations is a module: its enums are also used unqualified where QSSSystem.ConstantsAndStructures is imported.)
Namespace QSSSystem.ConstantsAndStructures

    Partial Public Module QSSEnumerations

        Public Enum QSSStatusStripMode
            ShowStatusBar = 0
            DataForm = 1
            ENABLE_CHANGED_EVENTS = 2
            HorizontalFill = 3
            Image_Text = 4
            smCHANGE = 5
            smEMPTY = 6
        End Enum
    End Module
End Namespace
