' Turns the personnel transaction grid into D_PERS_TRANS records for saving, and picks the
' reporting period shown in the month combo and year box. GetSaveData reads each qgRetTrans row
' and builds a fresh record with NewDpt. It compares that record with the one held in the row's
' Tag using DPTDirty, checks it with ValidateData, and puts the changed records into
' _TempPERSTransData. SetupPresetDate and ValidateMonthYear call GetMTRANSCTL and then
' ShowMTRANSCTLStatus, which reads _MTransCtlRec.MtcStatus to set the form Mode and the status
' label. Month() turns the combo's position into month text, and both the record building and the
' period logic use it, so the combo must be set before records are built.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

Partial Class frmPERSData_Developer
  Inherits System.Windows.Forms.Form

  ' ******************************************************************************************
  '   frmPERSData
  '
  '   Form handler for the Personnel Transactions form launched from the mnuPERSTransaction
  '   menu item. 
  '
  '   This form is used to enter personnel transaction data (record changes and/or 
  '   employee actions)
  ' 
  '   Entries in the Modified column:
  '     "N"ew record entered, either added or changed from with the form
  '     "Y" record loaded from the database and modifed
  '     <blank> means record on form was not part of the original record set loaded
  '             and is not modified
  '
  '   Entries in the Status column (colStatus):
  '     M(odify)
  '     I(nactivate)
  '     A(dd)
  '
  '   NOTE:  The record is the a single database entry and a row is a 
  '          view of that record
  '
  ' ******************************************************************************************

  Private Sub SetGridColumnWidths() '
    ' These fixed widths are the defaults; saved settings below replace them when any exist.
    With Me.qgRetTrans
      .Columns("colSeqNo").Width = 35
      .Columns("colStatus").Width = 47
      .Columns("colPersCoverageCode").Width = 42
      .Columns("colUnits").Width = 38
      .Columns("colRetBaseSalary").Width = 58
      .Columns("colRetPayCode").Width = 36
      .Columns("colRetGross").Width = 57
      .Columns("colRetRate").Width = 72
      .Columns("colRetContCode").Width = 71
      .Columns("colRetContAmt").Width = 71
      .Columns("colSurvBen").Width = 48
      .Columns("colBoContCode").Width = 55
      .Columns("colBoContAmt").Width = 62
      .Columns("colWorkSched").Width = 55
      .Columns("colServYear").Width = 34
      .Columns("colServMonth").Width = 43
      .Columns("colWrNo").Width = 62
      .Columns("colWrNo2").Width = 62
      .Columns("colAuditID").Width = 77
      .Columns("colAuditDate").Width = 68
      .Columns("colAuditTime").Width = 70
    End With

    ' Saved widths are matched to columns by position, and an entry that is not numeric keeps its
    ' default. With no saved count, the defaults just applied are stored so a later load finds
    ' them.
    If SettingsPERSFormColCount > 0 Then
      With Me.qgRetTrans
        For idxColumn As Integer = 0 To .Columns.Count - 1
          If (idxColumn <= (.Columns.Count - 1)) Then
            If IsNumeric(SettingsPERSFormColWidths(idxColumn)) Then
              .Columns(idxColumn).Width = SettingsPERSFormColWidths(idxColumn)
            End If
          End If
        Next
      End With
    Else
      'Save default widths
      SaveColumnWidths()
    End If

  End Sub 'SetGridColumnWidths


  ''' <summary>
  ''' Fails and sets Mode to None when the control record cannot be read or has no status. Otherwise
  ''' ShowMTRANSCTLStatus sets the mode from the status. The status bar is cleared on every path.
  ''' </summary>
  Private Function ValidateMonthYear() As Boolean
    'Open MTRANSCTL table
    DisplayStatus("Validating reporting period ...")
    If GetMTRANSCTL() = False Then
      Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.None
      Me.qlRTStatus.Text = ""
      DisplayStatus("")
      Return False
    Else
      ' A control record that loads but has no status counts as a period that was never set up.
      If _MTransCtlRec.MtcStatus Is Nothing Then
        Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.None
        Me.qlRTStatus.Text = "Reporting Period control not established"
        DisplayStatus("")
        Return False
      Else
        ShowMTRANSCTLStatus()
        DisplayStatus("")
        Return True
      End If
    End If

  End Function 'ValidateMonthYear


  ''' <summary>
  ''' Returns True only when at least one new, changed or inactivated record was collected, and
  ''' leaves those records in _TempPERSTransData. An empty grid returns False with no message, and
  ''' an error returns False after moving focus to the cell at fault.
  ''' </summary>
  Private Function GetSaveData() As Boolean
    'Converts the data from the form entries to a D_PERS_TRANS structure 

    If (Me.qgRetTrans.Rows.Count = 0) Then
      Return False
    End If

    Dim Msg As String = ""
    Dim ValidateMsg As String = ""
    Dim InvalidField As String = ""

    Dim idxArray As Integer

    'Array of updated personnel transaction information
    Dim arrDptRecord() As D_PERS_TRANS = New D_PERS_TRANS(0) {}
    Dim dpt As D_PERS_TRANS
    Dim dptNew As D_PERS_TRANS

    Dim cel As DataGridViewCell = Nothing

    Dim rowError As Integer = -1

    ' Reset first so that a False result leaves only one empty element here, not records from an
    ' earlier call.
    _TempPERSTransData = New D_PERS_TRANS(0) {}

    With Me.qgRetTrans
      Dim sValue As String
      ' Commits the cell being edited so its value is part of the values read below.
      .EndEdit()

      For Each row As DataGridViewRow In .Rows

        ' Empty cells are set to "" so the many Value.ToString calls below never meet Nothing.
        For Each cel In row.Cells
          If (cel.Value Is Nothing) Then
            sValue = cel.OwningColumn.Name
            cel.Value = ""
          End If
        Next
        ' Remembers the row being processed so a validation error can put focus on a cell in it.
        rowError = row.Index
        ' The Tag record is the baseline for DPTDirty and the source of the SSN fields below.
        dpt = row.Tag
        ' Rows whose baseline status is already "I", and rows with nothing entered in any data
        ' column, produce no record.
        If (dpt.DptStatus <> "I") AndAlso (RowHasValue(row.Index) = True) Then
          'Not Inactive and not Blank
          dptNew = NewDpt()
          dptNew.Tag = "temp"
          Dim x As Integer = 0

          'colSeqNo 
          cel = row.Cells("colSeqNo")
          ' A sequence number that will not parse keeps the value NewDpt gave it, which is 0.
          If Integer.TryParse(cel.Value.ToString, x) Then
            dptNew.DptSeqNo = x
          Else
          End If '(Integer.TryParse(cel.Value.ToString, x))
          'colStatus 
          If row.Cells("colStatus").Value.ToString = "new" Then
            dptNew.DptStatus = "A" ' "Add"
          Else
            dptNew.DptStatus = row.Cells("colStatus").Value.ToString.ToUpper
          End If

          ' An inactivated row is built from the baseline record, skipping the field reads and the
          ' dirty and validation checks, so it is always collected.
          If dptNew.DptStatus = "I" Then
            FillDptFromOrig(dpt, dptNew, True)
          Else
            'colPersCoverageCode 
            dptNew.DptPersCoverageCode = row.Cells("colPersCoverageCode").Value.ToString.Trim
            'colUnits 
            Dim xD As Double = 0
            cel = row.Cells("colUnits")
            ' In each numeric column an entry that will not parse leaves the field as NewDpt left
            ' it.
            If Double.TryParse(cel.Value.ToString, xD) Then
              dptNew.DptUnits = xD
            Else
            End If '(Double.TryParse(cel.Value.ToString, xD))
            'colRetBaseSalary 
            xD = 0
            cel = row.Cells("colRetBaseSalary")
            If Double.TryParse(cel.Value.ToString, xD) Then
              dptNew.DptRetBaseSalary = xD
            Else

            End If '(Double.TryParse(cel.Value.ToString, xD))
            'colRetPayCode 
            dptNew.DptRetPayCode = row.Cells("colRetPayCode").Value.ToString
            'colRetGross 
            xD = 0
            cel = row.Cells("colRetGross")
            If Double.TryParse(cel.Value.ToString, xD) Then
              dptNew.DptRetGross = xD
            Else

            End If '(Double.TryParse(cel.Value.ToString, xD))
            'colRetRate 
            xD = 0
            cel = row.Cells("colRetRate")
            If Double.TryParse(cel.Value.ToString, xD) Then
              dptNew.DptRetRate = xD
            Else
            End If '(Double.TryParse(cel.Value.ToString, xD))
            'colRetContCode 
            x = 0
            cel = row.Cells("colRetContCode")
            ' Text that IsNumeric accepts but Integer.TryParse rejects still ends as 0. For
            ' example, "5.5" fails the integer parse and gives "00".
            If IsNumeric(cel.Value) Then
              If Integer.TryParse(cel.Value.ToString, x) Then
              End If
            End If
            ' A blank or non-numeric entry becomes 0. For example, 5 gives "05", 0 gives "00" and
            ' 12 gives "12".
            dptNew.DptRetContCode = x.ToString.PadLeft(2, "0"c)
            'colRetContAmt 
            xD = 0
            cel = row.Cells("colRetContAmt")
            If Double.TryParse(cel.Value.ToString, xD) Then
              dptNew.DptRetContAmt = xD
            Else
            End If '(Double.TryParse(cel.Value.ToString, xD))
            'colSurvBen 
            xD = 0
            cel = row.Cells("colSurvBen")
            If Double.TryParse(cel.Value.ToString, xD) Then
              dptNew.DptSurvBen = xD
            Else
            End If '(Double.TryParse(cel.Value.ToString, xD))
            'colBoContCode 
            dptNew.DptBoContCode = row.Cells("colBoContCode").Value.ToString
            'colBoContAmt 
            xD = 0
            cel = row.Cells("colBoContAmt")
            If Double.TryParse(cel.Value.ToString, xD) Then
              dptNew.DptBoContAmt = xD
            Else

            End If '(Double.TryParse(cel.Value.ToString, xD))
            'colWorkSched 
            dptNew.DptWorkSched = row.Cells("colWorkSched").Value.ToString
            'colServYear 
            dptNew.DptServYear = row.Cells("colServYear").Value.ToString.Trim
            'colServMonth 
            dptNew.DptServMonth = row.Cells("colServMonth").Value.ToString.Trim
            'colWrNo 
            dptNew.DptWrNo = row.Cells("colWrNo").Value.ToString
            'colWrNo2 
            dptNew.DptWrNo2 = row.Cells("colWrNo2").Value.ToString
            'colAuditID 
            dptNew.DptAuditId = ""
            'colAuditDate 
            dptNew.DptAuditDate = TELTANORDateTimePicker.ZERO_DATE
            'colAuditTime 
            dptNew.DptAuditTime = 0
            '# Fill the fields not on the form
            '#  District number
            dptNew.DptDiNo = _CurrentEmployee.District
            '#  REPORTING PERIODMonth
            dptNew.DptRepMonth = Month()
            '#  REPORTING PERIODYear
            x = 0
            ' The year box must hold an integer. If it does not, the error path shows the message
            ' with focus on the last cell read above.
            If Not Integer.TryParse(qtxtYear.Text, x) Then
              Msg = "Service Period Year required."
              GoTo SaveDataError
            End If
            ' Only the last two digits of the year are kept: 2024 gives "24".
            dptNew.DptRepYear = CoreRoutines.GetFixedLengthString(Strings.Right(x.ToString, 2), 2, "0"c, False)
            '#  SSN(9)
            dptNew.DptSsn = dpt.DptSsn
            '#  SSN Content Code for SSC1SSN8=0
            dptNew.DptSsn0 = dpt.DptSsn0
            '#  SSN Content Code for SSC3SSN8=0
            dptNew.DptSsn02 = dpt.DptSsn02
            '#  SSN Content Code for SSC2SSN8=SSN
            dptNew.DptSsn2 = dpt.DptSsn2

            ' Only records that differ from their baseline are validated and saved; unchanged rows
            ' are skipped.
            If DPTDirty(dptNew, dpt) Then

              If Not ValidateData(dptNew, ValidateMsg, InvalidField) Then
                'get the index of the column requested the check

                Dim col As Integer = ColumnIndex(InvalidField)
                If col >= 0 Then
                  cel = qgRetTrans.Rows(rowError).Cells(col)
                Else
                  'Just land on it.
                  cel = qgRetTrans.Rows(rowError).Cells("colStatus")
                End If
                Msg = ValidateMsg
                GoTo SaveDataError
              End If
            Else
              'Unchanged record
              Continue For
            End If
          End If

          ' The array grows one slot at a time once the element that already exists is used.
          If Not (arrDptRecord.Length > idxArray) Then
            ReDim Preserve arrDptRecord(idxArray)
          End If
          arrDptRecord(idxArray) = dptNew
          idxArray = idxArray + 1
        Else
          'Record has Blank entries
          Continue For
        End If
      Next
    End With

    ' Every collected record has a non-Nothing status ("A" or the upper-cased cell text), so a
    ' Nothing status in element 0 means nothing was collected.
    If (arrDptRecord(0).DptStatus Is Nothing) Then
      MessageBox.Show("No changes to save", "Preparing Data", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
      Return False
    Else
      _TempPERSTransData = arrDptRecord
      Return True
    End If

' Error path: the message goes to the status bar, and the dialog breaks it into lines at each ".
' ". Focus then moves to the offending cell, and the function falls through, returning False.
SaveDataError:
    DisplayStatus(Msg)
    MessageBox.Show(Msg.Replace(".  ", "." & vbCrLf), "Preparing Data", MessageBoxButtons.OK, MessageBoxIcon.Error)
    qgRetTrans.CurrentCell = cel


  End Function 'GetSaveData


  ''' <summary>
  ''' Always 0, so every record from NewDpt and InitNewRow starts with sequence number 0.
  ''' </summary>
  Private Function GetNewSeqNo() As Integer
    Return 0
  End Function 'GetNewSeqNo


  ''' <summary>
  ''' Builds a blank record for the current employee, district, selected month and two-digit year.
  ''' Its status is "new", which GetSaveData saves as "A". A year box that will not parse leaves idx
  ''' at 0.
  ''' </summary>
  Private Function NewDpt() As D_PERS_TRANS
    '------------------------------------------------------------------------------
    '  Purpose: Create a Dpt record basic structure
    '------------------------------------------------------------------------------
    Dim idx As Integer = GetNewSeqNo()
    Dim Dpt As D_PERS_TRANS

    Dpt.Tag = "New"
    Dpt.DptSeqNo = idx
    Dpt.DptAuditDate = TELTANORDateTimePicker.ZERO_DATE
    Dpt.DptAuditId = ""
    Dpt.DptBoContCode = ""
    Dpt.DptDiNo = _CurrentEmployee.District
    Dpt.DptPersCoverageCode = ""
    Dpt.DptRepMonth = Month()
    idx = 0
    Integer.TryParse(qtxtYear.Text, idx)
    Dpt.DptRepYear = CoreRoutines.GetFixedLengthString(Strings.Right(idx.ToString, 2), 2, "0"c, False)
    Dpt.DptRetContCode = ""
    Dpt.DptRetPayCode = ""
    Dpt.DptServMonth = ""
    Dpt.DptServYear = ""
    Dpt.DptSsn = _CurrentEmployee.SSN
    Dpt.DptSsn0 = "0"
    Dpt.DptSsn02 = "0"
    Dpt.DptSsn2 = _CurrentEmployee.SSN
    Dpt.DptStatus = "new"
    Dpt.DptWorkSched = ""
    Dpt.DptWrNo = ""
    Dpt.DptWrNo2 = ""

    Return Dpt

  End Function 'NewDpt


  ''' <summary>
  ''' Fields are compared one at a time, and the function returns at the first difference. Tag and
  ''' the audit fields are never compared. With VB string comparison, a Nothing field on one side
  ''' equals "" on the other.
  ''' </summary>
  Private Function DPTDirty(ByVal dpt As D_PERS_TRANS, ByVal DptOriginal As D_PERS_TRANS) As Boolean
    'Returns true if ANY fields are different

    If dpt.DptBoContAmt <> DptOriginal.DptBoContAmt Then
      Return True
    ElseIf dpt.DptBoContCode <> DptOriginal.DptBoContCode Then
      Return True
    ElseIf dpt.DptDiNo <> DptOriginal.DptDiNo Then
      Return True
    ElseIf dpt.DptPersCoverageCode <> DptOriginal.DptPersCoverageCode Then
      Return True
    ElseIf dpt.DptRepMonth <> DptOriginal.DptRepMonth Then
      Return True
    ElseIf dpt.DptRepYear <> DptOriginal.DptRepYear Then
      Return True
    ElseIf dpt.DptRetBaseSalary <> DptOriginal.DptRetBaseSalary Then
      Return True
    ElseIf dpt.DptRetContAmt <> DptOriginal.DptRetContAmt Then
      Return True
    ElseIf dpt.DptRetContCode <> DptOriginal.DptRetContCode Then
      Return True
    ElseIf dpt.DptRetGross <> DptOriginal.DptRetGross Then
      Return True
    ElseIf dpt.DptRetPayCode <> DptOriginal.DptRetPayCode Then
      Return True
    ElseIf dpt.DptRetRate <> DptOriginal.DptRetRate Then
      Return True
    ElseIf dpt.DptSeqNo <> DptOriginal.DptSeqNo Then
      Return True
    ElseIf dpt.DptServMonth <> DptOriginal.DptServMonth Then
      Return True
    ElseIf dpt.DptServYear <> DptOriginal.DptServYear Then
      Return True
    ElseIf dpt.DptSsn <> DptOriginal.DptSsn Then
      Return True
    ElseIf dpt.DptSsn0 <> DptOriginal.DptSsn0 Then
      Return True
    ElseIf dpt.DptSsn02 <> DptOriginal.DptSsn02 Then
      Return True
    ElseIf dpt.DptSsn2 <> DptOriginal.DptSsn2 Then
      Return True
    ElseIf dpt.DptStatus <> DptOriginal.DptStatus Then
      Return True
    ElseIf dpt.DptSurvBen <> DptOriginal.DptSurvBen Then
      Return True
    ElseIf dpt.DptUnits <> DptOriginal.DptUnits Then
      Return True
    ElseIf dpt.DptWorkSched <> DptOriginal.DptWorkSched Then
      Return True
    ElseIf dpt.DptWrNo <> DptOriginal.DptWrNo Then
      Return True
    ElseIf dpt.DptWrNo2 <> DptOriginal.DptWrNo2 Then
      Return True
    Else
      Return False
    End If

  End Function 'DPTDirty


  ''' <summary>
  ''' True as soon as any listed data column holds non-blank text after trimming. The sequence
  ''' number and audit columns are ignored, so a row with only those filled counts as blank.
  ''' </summary>
  Private Function RowHasValue(ByVal row As Integer) As Boolean
    Dim cel As DataGridViewCell

    With Me.qgRetTrans
      cel = .Rows(row).Cells("colBoContAmt")
      If cel.Value Is Nothing = False Then
        If cel.Value.ToString.Trim <> "" Then
          Return True
        End If
      End If
      cel = .Rows(row).Cells("colRetBaseSalary")
      If cel.Value Is Nothing = False Then
        If cel.Value.ToString.Trim <> "" Then
          Return True
        End If
      End If
      cel = .Rows(row).Cells("colRetContAmt")
      If cel.Value Is Nothing = False Then
        If cel.Value.ToString.Trim <> "" Then
          Return True
        End If
      End If
      cel = .Rows(row).Cells("colRetGross")
      If cel.Value Is Nothing = False Then
        If cel.Value.ToString.Trim <> "" Then
          Return True
        End If
      End If
      cel = .Rows(row).Cells("colRetRate")
      If cel.Value Is Nothing = False Then
        If cel.Value.ToString.Trim <> "" Then
          Return True
        End If
      End If
      cel = .Rows(row).Cells("colSurvBen")
      If cel.Value Is Nothing = False Then
        If cel.Value.ToString.Trim <> "" Then
          Return True
        End If
      End If
      cel = .Rows(row).Cells("colUnits")
      If cel.Value Is Nothing = False Then
        If cel.Value.ToString.Trim <> "" Then
          Return True
        End If
      End If
      cel = .Rows(row).Cells("colBoContCode")
      If cel.Value Is Nothing = False Then
        If cel.Value.ToString.Trim <> "" Then
          Return True
        End If
      End If
      cel = .Rows(row).Cells("colPersCoverageCode")
      If cel.Value Is Nothing = False Then
        If cel.Value.ToString.Trim <> "" Then
          Return True
        End If
      End If
      cel = .Rows(row).Cells("colRetContCode")
      If cel.Value Is Nothing = False Then
        If cel.Value.ToString.Trim <> "" Then
          Return True
        End If
      End If
      cel = .Rows(row).Cells("colRetPayCode")
      If cel.Value Is Nothing = False Then
        If cel.Value.ToString.Trim <> "" Then
          Return True
        End If
      End If
      cel = .Rows(row).Cells("colServMonth")
      If cel.Value Is Nothing = False Then
        If cel.Value.ToString.Trim <> "" Then
          Return True
        End If
      End If
      cel = .Rows(row).Cells("colServYear")
      If cel.Value Is Nothing = False Then
        If cel.Value.ToString.Trim <> "" Then
          Return True
        End If
      End If
      ' Status counts only when its cell can be edited and holds exactly "I". A read-only status
      ' cell never makes a row non-blank.
      cel = .Rows(row).Cells("colStatus")
      If cel.ReadOnly = False Then
        'Status is disabled for new records
        If cel.Value Is Nothing = False Then
          If cel.Value.ToString.Trim = "I" Then
            Return True
          End If
        End If
      End If
      cel = .Rows(row).Cells("colWorkSched")
      If cel.Value Is Nothing = False Then
        If cel.Value.ToString.Trim <> "" Then
          Return True
        End If
      End If
      cel = .Rows(row).Cells("colWrNo")
      If cel.Value Is Nothing = False Then
        If cel.Value.ToString.Trim <> "" Then
          Return True
        End If
      End If
      cel = .Rows(row).Cells("colWrNo2")
      If cel.Value Is Nothing = False Then
        If cel.Value.ToString.Trim <> "" Then
          Return True
        End If
      End If
    End With
    Return False
  End Function 'RowHasValue


  ''' <summary>
  ''' Loads a blank NewDpt record into the given grid row through LoadPersTransField. The sequence
  ''' number is set again from GetNewSeqNo, which gives the same 0.
  ''' </summary>
  Private Sub InitNewRow(ByVal row As Integer)
    Dim dpt As D_PERS_TRANS = NewDpt()
    dpt.DptSeqNo = GetNewSeqNo()
    LoadPersTransField(row, dpt, True)
  End Sub 'InitNewRow


  Private Sub SortGrid()
    With Me.qgRetTrans
      ' Orders rows by the hidden colSort column, smallest value first.
      .Sort(.Columns("colSort"), System.ComponentModel.ListSortDirection.Ascending)
    End With


  End Sub 'SortGrid


  ''' <summary>
  ''' Accepts either a grid column name or a record field name. A "dpt" prefix in any case is
  ''' swapped for "col", so "DptRetRate" becomes "colRetRate". Returns -1 for an empty name or a
  ''' column that does not exist.
  ''' </summary>
  Private Function ColumnIndex(ByVal FieldName As String) As Integer
    'Returns the column index value for the given name 

    'There are two names for the columns on the grid


    If FieldName = "" Then
      Return -1
    ElseIf FieldName.ToLower.StartsWith("dpt") Then
      FieldName = "col" & FieldName.Substring(3)
    End If


    If (Me.qgRetTrans.Columns(FieldName) Is Nothing) Then
      Return -1
    Else
      Return Me.qgRetTrans.Columns(FieldName).Index
    End If

  End Function 'ColumnIndex


  ''' <summary>
  ''' Chooses the reporting period from one of three starting points: the month before the user's
  ''' entry, the stored _PERSPresetDate, or today. While _IsRegressing is set, it then steps back
  ''' one month at a time until the control status is "O" or "R". A stored preset date returns early
  ''' without stepping back.
  ''' </summary>
  Private Sub SetupPresetDate(Optional ByVal StartFromUserEntry As Boolean = False)


    Dim dtPreset As Date = modGlobal._PERSPresetDate
    Dim Year As Integer = dtPreset.Year
    Dim Month As Integer = dtPreset.Month
    Dim dtLimit As Date
    Dim dtTest As Date

    If StartFromUserEntry = True AndAlso IsNumeric(Me.qtxtYear.Text) Then
      'Setting up to IsRegressing
      Year = modGlobal.getFullYear(Me.qtxtYear.Text)
      ' Starts one month before the selected month, so January 2024 becomes December 2023. On this
      ' path dtTest keeps its default Date value, so the loop below has no lower date bound.
      Month = CInt(Me.Month()) - 1
      If Month < 1 Then
        Month = 12
        Year -= 1
      ElseIf Month > 12 Then
        Month = 12
      End If
      Me.qtxtYear.Text = Year.ToString
      Me.qcboMonth.SelectedIndex = Month - 1
    Else
      ' A stored preset is shown as it is and never stepped back.
      If modGlobal.isZeroDate(dtPreset) = False Then
        'Have a date
        Me.qtxtYear.Text = Year.ToString
        Me.qcboMonth.SelectedIndex = Month - 1
        GetMTRANSCTL()
        ShowMTRANSCTLStatus()
        Return
      Else
        'No Date defined yet
        'Give it one.
        dtPreset = Today
        Year = dtPreset.Year
        Month = dtPreset.Month
        Me.qtxtYear.Text = Year.ToString
        Me.qcboMonth.SelectedIndex = Month - 1

        '1 Current Calendar Month and Year
        '2 Regress to previous Month and Year where Status is NOT closed

        dtLimit = TELTANORDateTimePicker.ZERO_DATE
        dtTest = dtPreset
        ' The lowest month to check is two months before today. For example, today in March 2024
        ' gives 1 January 2024, and January 2024 gives 1 November 2023. The loop test is
        ' inclusive, so up to three months are checked.
        If dtPreset.Month >= 3 Then
          dtTest = DateSerial(dtPreset.Year, dtPreset.Month - 2, 1)
        ElseIf dtPreset.Month = 2 Then
          dtTest = DateSerial(dtPreset.Year - 1, 12, 1)
        ElseIf dtPreset.Month = 1 Then
          dtTest = DateSerial(dtPreset.Year - 1, 11, 1)
        End If
      End If
    End If

    GetMTRANSCTL()
    ShowMTRANSCTLStatus()
    ' Stepping continues while _IsRegressing is set, the month is not earlier than dtTest, and the
    ' period is missing or is neither "O" nor "R".
    While (_IsRegressing _
    AndAlso (DateSerial(Year, Month, 1) >= dtTest) _
    AndAlso ((_MTransCtlRec.MtcStatus Is Nothing) OrElse ("OR".Contains(_MTransCtlRec.MtcStatus) = False)))

      ' dtLimit keeps the first month checked that has any control status, such as a closed one.
      ' It is used as the fallback below.
      If (_MTransCtlRec.MtcStatus Is Nothing = False) _
      AndAlso modGlobal.isZeroDate(dtLimit) Then
        dtLimit = DateSerial(Year, Month, 1)
      End If
      If Month > 1 Then
        Month -= 1
      Else
        Month = 12
        Year -= 1
      End If
      Me.qtxtYear.Text = Year.ToString
      Me.qcboMonth.SelectedIndex = Month - 1
      ' Lets the form repaint and handle pending input between lookups. _IsRegressing is checked
      ' again before the next lookup.
      Application.DoEvents()
      If _IsRegressing = True Then
        GetMTRANSCTL()
        ShowMTRANSCTLStatus()
      End If
    End While

    ' If the search stopped on a missing or closed period while stepping back, the form returns to
    ' dtLimit, or to today's month when none was found, and looks it up again. An open or reopened
    ' period becomes the stored preset.
    Select Case _MTransCtlRec.MtcStatus
      Case Nothing, "C"
        If _IsRegressing = True Then
          If modGlobal.isZeroDate(dtLimit) = True Then
            Year = Date.Today.Year
            Month = Date.Today.Month
            Me.qtxtYear.Text = Year.ToString
            Me.qcboMonth.SelectedIndex = Month - 1
          Else
            'Use stopper date
            Year = dtLimit.Year
            Month = dtLimit.Month
            Me.qtxtYear.Text = Year.ToString
            Me.qcboMonth.SelectedIndex = Month - 1
          End If
          Application.DoEvents()
          GetMTRANSCTL()
          ShowMTRANSCTLStatus()
        End If

      Case "O", "R"
        ShowMTRANSCTLStatus()
        _PERSPresetDate = DateSerial(Year, Month, 1)
    End Select

  End Sub 'SetupPresetDate


  ''' <summary>
  ''' Only "O" and "R" put the form in Update mode, and any other status code leaves the mode and
  ''' label as they were. The cancelled-search message is shown once and its flag is cleared.
  ''' </summary>
  Private Sub ShowMTRANSCTLStatus()
    'Displays the status of the reporting period and sets the form mode

    Select Case _MTransCtlRec.MtcStatus
      Case Nothing
        Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.None
        If _StopSearching_Clicked = True Then
          Me.qlRTStatus.Text = "the search was cancelled"
          _StopSearching_Clicked = False
        Else
          Me.qlRTStatus.Text = "Reporting Period control not established"
        End If
      Case "C"
        Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.None
        Me.qlRTStatus.Text = "Closed"
      Case "O"
        Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.Update
        Me.qlRTStatus.Text = "Open"
      Case "R"
        Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.Update
        Me.qlRTStatus.Text = "Reopened"
    End Select

  End Sub 'ShowMTRANSCTLStatus


  ''' <summary>
  ''' Builds two-character month text from the combo's zero-based position, so position 2 gives
  ''' month 3.
  ''' </summary>
  Private Function Month() As String

    Return CoreRoutines.GetFixedLengthString((1 + Me.qcboMonth.SelectedIndex).ToString, 2, "0"c, False)

  End Function 'Month


  ''' <summary>
  ''' Resets the bar to blocks at 0 before switching to marquee, so it starts moving from empty.
  ''' </summary>
  Private Sub StartProgress()
    Me.tspProgress.Style = ProgressBarStyle.Blocks
    Me.tspProgress.Value = 0
    Me.tspProgress.Style = ProgressBarStyle.Marquee
    Me.tspProgress.Visible = True
  End Sub 'StartProgress


  ''' <summary>
  ''' Puts the bar back in blocks mode, optionally full, and enables tmrCloseProgress. If that
  ''' throws, the bar is hidden and the timer turned off at once.
  ''' </summary>
  Private Sub CloseProgress(Optional ByVal Peg As Boolean = True)
    Try
      Me.tspProgress.Style = ProgressBarStyle.Blocks
      If Peg = True Then
        Me.tspProgress.Value = 100
      End If
      Me.tmrCloseProgress.Enabled = True
    Catch ex As Exception
      Me.tspProgress.Visible = False
      Me.tmrCloseProgress.Enabled = False
    End Try
  End Sub 'CloseProgress


  ''' <summary>
  ''' Converts the pool entry at IDX with Employee.ToStructure; IDX must be a valid index into
  ''' EmployeeLoader.EmployeePoolArray.
  ''' </summary>
  Private Function EDFromEmployeePoolArray(ByVal IDX As Integer) As Employee.EMP_DATA
    Dim emp As Employee = New Employee(EmployeeLoader.EmployeePoolArray(IDX).District, EmployeeLoader.EmployeePoolArray(IDX).SSN)
    Return Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))
  End Function

End Class
