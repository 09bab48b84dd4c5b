' Stand-in for the framework's caption-label positions of its controls: none, left, above, above-left, automatic; the other names are aliases.
' (TELTANOREnumerations is a module: its enums are also used unqualified where TELTANORSystem.ConstantsAndStructures is imported.)
Namespace TELTANORSystem.ConstantsAndStructures

    Partial Public Module TELTANOREnumerations

        Public Enum TELTANORCaptionlabelPosition
            None = 0
            CaptionNothing = None
            CPNone = None
            EnumNONE = None
            NotSet = None
            Left = 1
            LabelLeft = Left
            Left_Side = Left
            MiddleLeft = Left
            qcpLeft = Left
            qLabelLeftCenter = Left
            qLeft = Left
            QSSCLPLeft = Left
            Teltanor_cap_lbl_pos_left = Left
            West = Left
            WestQtr = Left
            Before = Left
            BaselineLeftOfControl = Left
            Top = 2
            ABOVE = Top
            AboveTop = Top
            qsslabelTOP = Top
            TopLeft = 3
            AboveLeft = TopLeft
            CaptionTopLeft = TopLeft
            CaptionToTopLeft = TopLeft
            LeftTopCorner = TopLeft
            Left_Top = TopLeft
            Auto = 4
            WrapperDefined = Auto
        End Enum
    End Module
End Namespace
