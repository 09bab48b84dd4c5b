Imports TELTANORSystem.Databases.RETSYS

''' <summary>
''' Quick peeks: a read-only look at one kind of record for the selected employees, shown by
''' frmQuickPeeksGridView. A quick peek (QUICK_PEEK) is known by its ID; its detail (QUICKPEEK_DETAIL)
''' holds the column descriptors and the rows (one row a record, one column a field).
''' </summary>
Public Class QuickPeekManager

    Public Structure QUICK_PEEK
        Public ID As String
        Public Description As String
    End Structure

    Public Structure QUICKPEEK_COLUMN_DESCRIPTOR
        Public FormalColumnIdentifier As String
        Public ColumnHeader As String
        Public ColumnDataType As String         'D = CCYYMMDD date
        Public ColumnJustification As String    'L, C or R
        Public ColumnHideFlag As String         'Y = not shown
        Public SequenceFlag As String           'Y = the sequence column an audit detail sorts on

        Public Sub New(ByVal id As String, ByVal header As String, Optional ByVal dataType As String = "A", Optional ByVal justification As String = "L", Optional ByVal hideFlag As String = "N")
            FormalColumnIdentifier = id
            ColumnHeader = header
            ColumnDataType = dataType
            ColumnJustification = justification
            ColumnHideFlag = hideFlag
            SequenceFlag = "N"
        End Sub
    End Structure

    Public Structure QUICKPEEK_DETAIL
        Public ColumnDescriptors() As QUICKPEEK_COLUMN_DESCRIPTOR
        Public TwoDArrayOfRecords(,) As String
    End Structure

    ''' <summary>The retirement names (D_RET_MASTER) of the employees.</summary>
    Public Shared ReadOnly RetirementNames As New QUICK_PEEK With {.ID = "RETMAST", .Description = "Quick Peek - Retirement Names"}

    ''' <summary>The employees of the main window's search results, or else its selected employee.</summary>
    Public Shared Function SelectedEmployees() As Employee.EMP_DATA()
        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then Return EmployeeLoader.EmployeePoolArray.Select(Function(e) Employee.ToStructure(e)).ToArray()
        Return {EntryPoint._mainForm.SelectedEmployee}
    End Function

    Private WithEvents _RetMaster As New RetMaster
    Private _IsSearching As Boolean

    ''' <summary>
    ''' Reads the retirement names of each employee (RetMaster) and shows them in a quick peek grid;
    ''' with none on file it says so in the main window's status strip and returns Nothing.
    ''' </summary>
    Public Function ShowRetirementNames(ByVal emps As IEnumerable(Of Employee.EMP_DATA)) As frmQuickPeeksGridView
        Dim recs As New List(Of D_RET_MASTER)
        For Each emp As Employee.EMP_DATA In emps.Where(Function(e) Trim(e.SSN) <> "")
            _RetMaster.SearchParms = New RetMaster.RetMasterSearchParms With {.SSN = emp.SSN, .District = emp.District, .Status = ""}
            _IsSearching = True
            _RetMaster.GetRecords(EntryPoint._MySocketProxy)
            Do While _IsSearching
                Application.DoEvents()
            Loop
            For Each s As String In _RetMaster.Requested_RetMaster
                recs.Add(New D_RET_MASTER(Nothing).FromString(s, EntryPoint._MySocketProxy.ServerDataType))
            Next
        Next
        If recs.Count = 0 Then
            EntryPoint._mainForm.DisplayStatus("No retirement names on file for the selected employees")
            Return Nothing
        End If

        Dim detail As New QUICKPEEK_DETAIL
        detail.ColumnDescriptors = {New QUICKPEEK_COLUMN_DESCRIPTOR("DrmDiNo", "Dist"), New QUICKPEEK_COLUMN_DESCRIPTOR("DrmSsn", "SSN", , , "Y"),
            New QUICKPEEK_COLUMN_DESCRIPTOR("DrmLastName", "Last Name"), New QUICKPEEK_COLUMN_DESCRIPTOR("DrmFirstName", "First Name"),
            New QUICKPEEK_COLUMN_DESCRIPTOR("DrmMidInit", "MI"), New QUICKPEEK_COLUMN_DESCRIPTOR("DrmStatus", "Status", , "C"),
            New QUICKPEEK_COLUMN_DESCRIPTOR("DrmAuditDate", "Audit Date", "D"), New QUICKPEEK_COLUMN_DESCRIPTOR("DrmAuditId", "Audit ID")}
        ReDim detail.TwoDArrayOfRecords(recs.Count - 1, detail.ColumnDescriptors.Length - 1)
        For i As Integer = 0 To recs.Count - 1
            With recs(i)
                Dim values() As String = {.DrmDiNo, .DrmSsn, .DrmLastName, .DrmFirstName, .DrmMidInit, .DrmStatus, .DrmAuditDate.ToString("yyyyMMdd"), .DrmAuditId}
                For c As Integer = 0 To values.Length - 1
                    detail.TwoDArrayOfRecords(i, c) = values(c)
                Next
            End With
        Next

        Dim frm As New frmQuickPeeksGridView(RetirementNames, detail)
        frm.Text = RetirementNames.Description
        frm.Show()
        frm.DisplayQPDetail(detail)
        Return frm
    End Function

    Private Sub _RetMaster_NotifyGetRecordsDone() Handles _RetMaster.NotifyGetRecordsDone
        _IsSearching = False
    End Sub
End Class
