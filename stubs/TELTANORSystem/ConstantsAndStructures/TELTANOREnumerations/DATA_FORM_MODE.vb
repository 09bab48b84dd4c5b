' Stand-in for the framework's data-form modes. The forms name the same few modes many ways; each name here is an alias of one of them: -1 not set, 0 inspect (view only), 1 change, 2 add, 3 extend (the values frmCARTCTLEdit and frmXPIREditC rely on), 4 query only (frmPERSLoad tells it from browsing).
' (TELTANOREnumerations is a module: its enums are also used unqualified where TELTANORSystem.ConstantsAndStructures is imported.)
Namespace TELTANORSystem.ConstantsAndStructures

    Partial Public Module TELTANOREnumerations

        Public Enum DATA_FORM_MODE
            NONE = -1
            NONE_MODE = NONE
            NO_MODE = NONE
            NONE_DATA_FORM = NONE
            NO_ACTION = NONE
            ModeNotSet = NONE
            QNONE = NONE
            Unknown = NONE
            dfNONE = NONE
            defaultMODE = NONE
            RESET_MODE = NONE
            Initial = NONE
            INSPECT_RECORD = 0
            VIEW = INSPECT_RECORD
            VIEW_MODE = INSPECT_RECORD
            VIEWMODE = INSPECT_RECORD
            VIEW_ONLY = INSPECT_RECORD
            VIEW_ONLY_MODE = INSPECT_RECORD
            ViewOnlyMode = INSPECT_RECORD
            DFM_VIEW = INSPECT_RECORD
            DisplayMode = INSPECT_RECORD
            DisplayOnly = INSPECT_RECORD
            INQUIRY_ACCESS_MODE = INSPECT_RECORD
            Inquire = INSPECT_RECORD
            dfINQUIRE = INSPECT_RECORD
            PURE_INQUIRY_MODE = INSPECT_RECORD
            READ_ONLY = INSPECT_RECORD
            READ_ONLY_MODE = INSPECT_RECORD
            ReadMode = INSPECT_RECORD
            ReadOnlyMode = INSPECT_RECORD
            NOEDIT = INSPECT_RECORD
            BROWSE = INSPECT_RECORD
            BROWSE_MODE = INSPECT_RECORD
            FormModeBrowse = INSPECT_RECORD
            SEARCH = INSPECT_RECORD
            SEARCH_MODE = INSPECT_RECORD
            NOSEARCH = INSPECT_RECORD
            dfmGet = INSPECT_RECORD
            NoData = INSPECT_RECORD
            RecallMode = INSPECT_RECORD
            FORM_MODE_INACTIVE = INSPECT_RECORD
            CHANGE_RECORD = 1
            CHANGE = CHANGE_RECORD
            CHANGE_MODE = CHANGE_RECORD
            CHANGEMODE = CHANGE_RECORD
            CHANG_MODE = CHANGE_RECORD
            DATA_FORM_MODE_CHANGE = CHANGE_RECORD
            EDIT = CHANGE_RECORD
            EDIT_MODE = CHANGE_RECORD
            EditMode = CHANGE_RECORD
            dfmEdit = CHANGE_RECORD
            UPDATE = CHANGE_RECORD
            UPDATE_MODE = CHANGE_RECORD
            UpdateMode = CHANGE_RECORD
            UPDATEABLE = CHANGE_RECORD
            FOR_UPDATE = CHANGE_RECORD
            ModifyExistingRecord = CHANGE_RECORD
            READ_WRITE = CHANGE_RECORD
            ENTRY_DATA_ACCESS_MODE = CHANGE_RECORD
            DATA_MODE = CHANGE_RECORD
            Normal = CHANGE_RECORD
            INIT_MODE = CHANGE_RECORD
            ADD_RECORD = 2
            ADD = ADD_RECORD
            ADD_MODE = ADD_RECORD
            ADDMODE = ADD_RECORD
            ADD_REC = ADD_RECORD
            APPEND_MODE = ADD_RECORD
            CREATE = ADD_RECORD
            NEW_MODE = ADD_RECORD
            DATA_ENTRY_MODE = ADD_RECORD
            DataEntryMode = ADD_RECORD
            ADVANCED_DATA_ACCESS_MODE = ADD_RECORD
            EXTEND_RECORD = 3
            QUERY = 4
        End Enum
    End Module
End Namespace
