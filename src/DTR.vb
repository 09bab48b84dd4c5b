' Holds one process-wide set of lookup tables, one shared DataTable per reference table, and hands
' them out through shared properties. Every getter except Jobcodecdt returns a DataTable.Copy of
' the cached table, so callers can edit, filter or bind the result without changing what other
' callers see. Every setter stores a copy, so the caller's own table can change afterwards without
' touching the cache. Until a setter runs, each table is empty, has no columns and carries only
' its initial name.
Imports System.Data
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI

Public Class DTR
    ''' <summary>
    ''' Each table starts empty and is named with the record type's class name from
    ''' GetType(...).Name. A setter replaces the whole instance, and the new name is whatever the
    ''' assigned table carried, since Copy keeps the source's TableName.
    ''' </summary>
    Private Shared _districtdt As New DataTable(GetType(TELTANORSystem.Databases.PERPAY.DISTRICT).Name)
    Private Shared _retsysdt As New DataTable(GetType(TELTANORSystem.Databases.PERPAY.M_RET_SYSTEM).Name)
    Private Shared _paycodedt As New DataTable(GetType(TELTANORSystem.Databases.PERPAY.M_PAY_CODE).Name)
    Private Shared _ethnicdt As New DataTable(GetType(TELTANORSystem.Databases.PERPAY.M_ETHNIC).Name)
    Private Shared _leavegroupdt As New DataTable(GetType(TELTANORSystem.Databases.PERPAY.M_ABT_LV_GROUP).Name)
    Private Shared _emptypedt As New DataTable(GetType(TELTANORSystem.Databases.PERPAY.M_EMP_TYPE).Name)
    Private Shared _jobcatdt As New DataTable(GetType(TELTANORSystem.Databases.PERPAY.M_JOB_CAT).Name)
    Private Shared _paylocdt As New DataTable(GetType(TELTANORSystem.Databases.PERPAY.LOCATION).Name)
    Private Shared _controlgrpdt As New DataTable(GetType(TELTANORSystem.Databases.PERPAY.M_CONTROL_GROUP).Name)
    Private Shared _reportcodedt As New DataTable(GetType(TELTANORSystem.Databases.PERPAY.M_REPORT_CODE).Name)
    Private Shared _bargunitdt As New DataTable(GetType(TELTANORSystem.Databases.PERPAY.M_BARG_UNIT).Name)
    Private Shared _termcodedt As New DataTable(GetType(TELTANORSystem.Databases.PERPAY.M_TERM_CODE).Name)
    ''' <summary>
    ''' The job-code table's name gets an "_c" suffix, so it differs from the bare type-name pattern
    ''' the other tables follow.
    ''' </summary>
    Private Shared _jobcodecdt As New DataTable(GetType(TELTANORSystem.Databases.PERPAY.M_JOB_CODE).Name & "_c")
    Private Shared _workcalendardt As New DataTable(GetType(TELTANORSystem.Databases.PERPAY.D_CALENDAR).Name)
    Private Shared _salaryscheduledt As New DataTable(GetType(TELTANORSystem.Databases.PERPAY.D_SCHEDULE).Name)
    Private Shared _payscheduledt As New DataTable(GetType(TELTANORSystem.Databases.PERPAY.M_PAY_SCHEDULE).Name)
    Private Shared _statdedprofiledt As New DataTable(GetType(TELTANORSystem.Databases.PERPAY.M_STA_DED_PROFLE).Name)
    Private Shared _paynamedt As New DataTable(GetType(TELTANORSystem.Databases.PERPAY.M_PAY_NAME).Name)
    Private Shared _pafcodedt As New DataTable(GetType(TELTANORSystem.Databases.PERPAY.M_PAF_CODES).Name)
    Private Shared _pafcategorydt As New DataTable(GetType(TELTANORSystem.Databases.PERPAY.M_PAF_CATEGORIES).Name)
    Private Shared _voldeddt As New DataTable(GetType(TELTANORSystem.Databases.PERPAY.VOL_DEDS).Name)

    ''' <summary>
    ''' The constructor does nothing; all state is shared, so every instance and every caller going
    ''' through the class name sees the same tables.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Getter and setter both copy, so a Bargunitdt result is a snapshot. Rows added to it are not
    ''' seen by later reads, and a later set does not change a table already handed out.
    ''' </summary>
    Public Shared Property Bargunitdt() As DataTable
        Get
            Return _bargunitdt.Copy()
        End Get
        Set(ByVal value As DataTable)
            ' Passing Nothing throws NullReferenceException here, because Copy is called on the
            ' value before anything is stored; the cached table then stays as it was. The same
            ' holds for every setter below.
            _bargunitdt = value.Copy()
        End Set
    End Property

    Public Shared Property Controlgrpdt() As DataTable
        Get
            Return _controlgrpdt.Copy()
        End Get
        Set(ByVal value As DataTable)
            _controlgrpdt = value.Copy()
        End Set
    End Property

    Public Shared Property Districtdt() As DataTable
        Get
            Return _districtdt.Copy()
        End Get
        Set(ByVal value As DataTable)
            _districtdt = value.Copy()
        End Set
    End Property

    Public Shared Property Emptypedt() As DataTable
        Get
            Return _emptypedt.Copy()
        End Get
        Set(ByVal value As DataTable)
            _emptypedt = value.Copy()
        End Set
    End Property

    Public Shared Property Ethnicdt() As DataTable
        Get
            Return _ethnicdt.Copy()
        End Get
        Set(ByVal value As DataTable)
            _ethnicdt = value.Copy()
        End Set
    End Property

    Public Shared Property Jobcatdt() As DataTable
        Get
            Return _jobcatdt.Copy()
        End Get
        Set(ByVal value As DataTable)
            _jobcatdt = value.Copy()
        End Set
    End Property

    Public Shared Property Jobcodecdt() As DataTable
        Get
            ' Unlike the other getters, this returns the cached table itself, not a copy. Changes
            ' a caller makes to its rows or columns are seen by all later readers, and a caller
            ' holding the reference keeps the old table after a set replaces it.
            Return _jobcodecdt
        End Get
        Set(ByVal value As DataTable)
            ' The setter still copies, so a table handed in and then changed by its owner does not
            ' alter the cache.
            _jobcodecdt = value.Copy()
        End Set
    End Property

    Public Shared Property Leavegroupdt() As DataTable
        Get
            Return _leavegroupdt.Copy()
        End Get
        Set(ByVal value As DataTable)
            _leavegroupdt = value.Copy()
        End Set
    End Property

    Public Shared Property Paycodedt() As DataTable
        Get
            Return _paycodedt.Copy()
        End Get
        Set(ByVal value As DataTable)
            _paycodedt = value.Copy()
        End Set
    End Property

    Public Shared Property Paylocdt() As DataTable
        Get
            Return _paylocdt.Copy()
        End Get
        Set(ByVal value As DataTable)
            _paylocdt = value.Copy()
        End Set
    End Property

    Public Shared Property Paynamedt() As DataTable
        Get
            Return _paynamedt.Copy()
        End Get
        Set(ByVal value As DataTable)
            _paynamedt = value.Copy()
        End Set
    End Property

    Public Shared Property Payscheduledt() As DataTable
        Get
            Return _payscheduledt.Copy()
        End Get
        Set(ByVal value As DataTable)
            _payscheduledt = value.Copy()
        End Set
    End Property

    Public Shared Property Reportcodedt() As DataTable
        Get
            Return _reportcodedt.Copy()
        End Get
        Set(ByVal value As DataTable)
            _reportcodedt = value.Copy()
        End Set
    End Property

    Public Shared Property Retsysdt() As DataTable
        Get
            Return _retsysdt.Copy()
        End Get
        Set(ByVal value As DataTable)
            _retsysdt = value.Copy()
        End Set
    End Property

    Public Shared Property Salaryscheduledt() As DataTable
        Get
            Return _salaryscheduledt.Copy()
        End Get
        Set(ByVal value As DataTable)
            _salaryscheduledt = value.Copy()
        End Set
    End Property

    Public Shared Property Statdedprofiledt() As DataTable
        Get
            Return _statdedprofiledt.Copy()
        End Get
        Set(ByVal value As DataTable)
            _statdedprofiledt = value.Copy()
        End Set
    End Property

    Public Shared Property Termcodedt() As DataTable
        Get
            Return _termcodedt.Copy()
        End Get
        Set(ByVal value As DataTable)
            _termcodedt = value.Copy()
        End Set
    End Property

    Public Shared Property Workcalendardt() As DataTable
        Get
            Return _workcalendardt.Copy()
        End Get
        Set(ByVal value As DataTable)
            _workcalendardt = value.Copy()
        End Set
    End Property

    Public Shared Property PAFCodedt() As DataTable
        Get
            Return _pafcodedt.Copy()
        End Get
        Set(ByVal value As DataTable)
            _pafcodedt = value.Copy()
        End Set
    End Property

    Public Shared Property PAFCategorydt() As DataTable
        Get
            Return _pafcategorydt.Copy()
        End Get
        Set(ByVal value As DataTable)
            _pafcategorydt = value.Copy()
        End Set
    End Property

    ''' <summary>
    ''' Voldeddt follows the same copy-in, copy-out rule. Copy duplicates both structure and rows,
    ''' so every read of any of these properties on a large table costs a full duplicate.
    ''' </summary>
    Public Shared Property Voldeddt() As DataTable
        Get
            Return _voldeddt.Copy()
        End Get
        Set(ByVal value As DataTable)
            _voldeddt = value.Copy()
        End Set
    End Property

End Class
