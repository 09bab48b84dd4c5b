' Stand-in for the QSS framework's data-form modes, with the values of TELTANOREnumerations.DATA_FORM_MODE: -1 not set, 0 view only, 1 change, 2 add.
' (QSSEnumerations is a module: its enums are also used unqualified where QSSSystem.ConstantsAndStructures is imported.)
Namespace QSSSystem.ConstantsAndStructures

    Partial Public Module QSSEnumerations

        Public Enum DATA_FORM_MODE
            NONE = -1
            NO_MODE = NONE
            NONE_DATA_FORM = NONE
            VIEW_MODE = 0
            VIEW = VIEW_MODE
            VIEW_ONLY_MODE = VIEW_MODE
            dfmGet = VIEW_MODE
            FORM_MODE_INACTIVE = VIEW_MODE
            CHANGE_MODE = 1
            CHANGE = CHANGE_MODE
            dfmEdit = CHANGE_MODE
            ADD_MODE = 2
            NEW_MODE = ADD_MODE
        End Enum
    End Module
End Namespace
