' Builds a selection form whose caption and list contents depend on the selection kind in
' strMFType. On load, the form sets up the status strip and icons, then picks a caption for that
' kind. It resets the 20 preset entry slots, fills the lists through the matching populate
' routine, sorts them, and may narrow the window. The pay code routine lists every code in the
' From list and marks which preset entries match a code. It then sends those entries to the other
' side through AddTo and FillTo. Status messages go to the log and to the strip manager created
' during load.
Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.SYSDATA
Imports TELTANORSystem.Databases.PERPAY

Partial Public Class frmMasterFileSelectOrig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The status strip is set up first so that DisplayStatus calls made later during load have a
    ''' manager to write to. The "deductions" and "deduction range" kinds have no caption case, so
    ''' they keep the existing caption but are still populated below.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpStatusStrips()
        SetupIcons()
        Select Case strMFType
            Case "ret account"
                Me.Text = "Retirement Account Selection"
            Case "pay type", "pay type2"
                Me.Text = "Pay Type Selection"
            Case "pay code"
                Me.Text = "Pay Code Selection"
            Case "pay schedule", "pay schedule2"
                Me.Text = "Pay Schedule Selection"
            Case "sta ded", "sta ded2"
                Me.Text = "Sta Ded Selection"
            Case "field"
                Me.Text = "Field Selection"
            Case "bargaining unit"
                Me.Text = "Bargaining Unit Selection"
            Case "emp type"
                Me.Text = "Employee Type Selection"
            Case "control group"
                Me.Text = "Control Group Selection"
            Case "pay location"
                Me.Text = "Pay Location Selection"
            Case "ret system"
                Me.Text = "Ret System Selection"
            Case "comment type"
                Me.Text = "Comment Type Selection"
            Case "leave group"
                Me.Text = "Leave Group Selection"
            Case "report code"
                Me.Text = "Report Code Selection"
            Case "package code"
                Me.Text = "Package Code Selection"
            Case "benefit status"
                Me.Text = "Benefit Status Selection"
            Case "plan code"
                Me.Text = "Plan Code Selection"
            Case "level code", "package level code"
                Me.Text = "Level Code Selection"
            Case "plan range"
                Me.Text = "Plan Range Selection"
            Case "dependent code"
                Me.Text = "Dependent Code Selection"
            Case "plan code from"
                Me.Text = "Plan Code From Selection"
            Case "plan code new"
                Me.Text = "Plan Code New Selection"
            Case "plan code add"
                Me.Text = "Plan Code Add Selection"
            Case "paf actions"
                Me.Text = "PAF Action Code Selection"
            Case "job code"
                Me.Text = "Job Code Selection"
            Case "salary schedule"
                Me.Text = "Salary Schedule Selection"
            Case "pay line 1"
                Me.Text = "Pay Line 1 Selection"
            Case "pay line 2"
                Me.Text = "Pay Line 2 Selection"
            Case "pay line 3"
                Me.Text = "Pay Line 3 Selection"
            Case "selections"
                Me.Text = "Selections Selection"
            Case "contract type"
                Me.Text = "Contract Type Selection"
            Case "work calendar"
                Me.Text = "Work Calendar Selection"
            Case "sort"
                Me.Text = "Sort Sequence Selection"
            Case "field mnemonics"
                Me.Text = "Field Mnemonics"
            Case "columns"
                Me.Text = "Columns"
        End Select

        ' Every slot is cleared before populating, so slots 0 to 19 must exist in both arrays. A
        ' value of a single space trims to empty, so the populate routines treat that slot as
        ' unused. Values that SetValues supplies during populate are applied after this reset, so
        ' they survive it.
        For intCount As Integer = 0 To 19
            arrayEntryFound(intCount) = False
            arrayEntryValue(intCount) = " "
        Next

        Select Case strMFType
            Case "ret account"
                PopulateRetAccount(_RetSysCodes)
            Case "pay type", "pay type2"
                PopulatePayType()
            Case "pay code"
                PopulatePayCode()
            Case "pay schedule", "pay schedule2"
                PopulatePaySched()
            Case "sta ded", "sta ded2"
                PopulateStaDed()
            Case "field", "sort"
                PopulateField()
            Case "bargaining unit"
                PopulateBargainingUnit()
            Case "emp type"
                PopulateEmpType()
            Case "control group"
                PopulateCtrlGp()
            Case "pay location"
                PopulatePayLocation()
            Case "ret system"
                PopulateRetSystem()
            Case "comment type"
                PopulateCommentTypes()
            Case "leave group"
                PopulateLeaveGroup()
            Case "report code"
                PopulateReportCode()
            Case "package code"
                PopulatePackageCode()
            Case "benefit status"
                PopulateBenefitStatus()
            Case "plan code", "plan range", "plan code from", "plan code new", "plan code add"
                PopulatePlanCode()
            Case "level code", "package level code"
                PopulateLevelCode()
            Case "dependent code"
                PopulateDependentCode()
            Case "deductions", "deduction range"
                PopulateVolDed()
            Case "paf actions"
                PopulatePAFActionCode()
            Case "job code"
                PopulateJobCode()
            Case "salary schedule"
                PopulateSalarySchedule()
            Case "pay line 1", "pay line 2", "pay line 3", "selections"
                PopulatePayLine()
            Case "contract type"
                PopulateContractType()
            Case "work calendar"
                PopulateWorkCalendar()
            Case "field mnemonics"
                PopulateFieldMnemonics()
            Case "columns"
                PopulateColumns()
        End Select

        ' Sorting runs once, after whichever populate routine was chosen has filled the lists.
        SortByAlpha()
        ' When the second column heading is hidden, the width is fitted to the first list. For
        ' example, with qlstbx0 at Left 300 and Width 200, and qlstBxFrom at Left 12, the width
        ' becomes 300 + 200 + 12 + 8 = 520. The width is only set in the Normal window state.
        If qlblColHeading2.Visible = False Then
            If Me.WindowState = FormWindowState.Normal Then
                Me.Width = qlstbx0.Left + qlstbx0.Width + qlstBxFrom.Left + 8
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any exception is swallowed so that a missing icon cannot stop the form from loading. After a
    ''' failure, the remaining menu and button pairs in this block are left without icons.
    ''' </summary>
    Private Sub SetupIcons()
        Try
            Me.Icon = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")
            Call SetupMenuAndButton(tlStrpMnItmReturn, tlStrpBttnReturn, "icoGO2LEFTRETURN_24", Nothing)
            Call SetupMenuAndButton(tlStrpMnItmClose, tlStrpBttnCancel, "icoCANCEL24", Nothing)
            Call SetupMenuAndButton(tlStrpMnItmClear, tlStrpBttnClear, "icoERASE24", Nothing)
            Call SetupMenuAndButton(tlStrpMnItmSortByAlpha, tlStrpBttnSortByAlpha, "icoORDERAS24", Nothing)
            Call SetupMenuAndButton(tlStrpMnItmSortByDesc, tlStrpBttnSortbyDesc, "icoFONTSML24", Nothing)
            Call SetupMenuAndButton(tlStrpMnItmPrtScreen, tlStrpBttnPrtScreen, "icoPRINTSCREEN24", Nothing)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The manager is bound to this form and kept in _SSManager, which DisplayStatus depends on.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORNetBase.TELTANORStatusStripManager(Me)
        With _SSManager
            .SetUpStatusStrips(True, True, True, False, False, True, True, True, True, ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.Details, ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.FormModeBrowse)
        End With
    End Sub

    ''' <summary>
    ''' The two Try blocks are independent, so a logging failure does not prevent the status strip
    ''' update. The message is only shown once the manager exists.
    ''' </summary>
    Protected Friend Overloads Sub DisplayStatus(ByVal message As String)
        Try
            If STATUSLogging Then AppendToSTATUSLog(message, Name)
        Catch

        End Try
        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)
        Catch

        End Try
    End Sub

#Region "Populate Data "

    ''' <summary>
    ''' Always returns an empty string; the useful result is the filled From list and the selections
    ''' added to the other side.
    ''' </summary>
    Private Function PopulatePayCode() As String
        Dim ctr As Integer
        Dim strID As String
        HidePlanCodes()
        ' The comparison ignores case. For "useevents", the SetupData event is raised and the
        ' resulting array and _itemCount are handed on. An item count of either 5 or 10 hides the
        ' same set of list boxes.
        Select Case strCallingForm.ToLower
            Case "useevents"
                Dim arrayValues(0) As String
                RaiseEvent SetupData(arrayValues, _itemCount)
                SetValues(arrayValues)
                If _itemCount = 5 Then
                    HideListBoxes5()
                ElseIf _itemCount = 10 Then
                    HideListBoxes5()
                End If
        End Select

        With qlstBxFrom
            ' Holds the display text for each preset slot that matched a code, indexed the same
            ' way as arrayEntryValue.
            Dim arrayHoldCodeView(arrayEntryValue.Length - 1) As String

            For Each kvp As KeyValuePair(Of String, IMasterfileRetriever) In _PayCodesDictionary
                Dim pc As M_PAY_CODE = DirectCast(kvp.Value, M_PAY_CODE)
                strID = pc.No
                ' The code number is padded to at least two characters. For example, No "7" with
                ' Name "Regular" becomes "7  - Regular".
                .Items.Add(strID.ToString.PadRight(2, " ") & " - " & pc.Name)
                ' Only the first slot whose trimmed value equals this code is marked. The Exit For
                ' stops the search, so a duplicate value in a later slot stays unmarked for this
                ' code.
                For ctr = 0 To arrayEntryValue.Length - 1
                    If Trim(arrayEntryValue(ctr)) <> "" Then
                        If arrayEntryValue(ctr).ToString.Trim = strID.ToString.Trim Then
                            arrayEntryFound(ctr) = True
                            arrayHoldCodeView(ctr) = strID.ToString.PadRight(2, " ") & " - " & pc.Name
                            Exit For
                        End If
                    End If
                Next
            Next

            ' This second pass works through the slots in order, so selections are added in preset
            ' order rather than dictionary order.
            For ctr = 0 To arrayEntryValue.Length - 1
                If Trim(Format(arrayEntryValue(ctr), "")) <> "" Then
                    ' When booUseOnlyExistingCodes is True, a preset value with no matching pay
                    ' code is dropped instead of being added as raw text.
                    If booUseOnlyExistingCodes = True Then
                        If arrayEntryFound(ctr) = False Then
                            Continue For
                        End If
                    End If
                    ' A length above five means the full "code - name" text was captured for this
                    ' slot. Otherwise only the padded raw value is used, for example "7 " for an
                    ' unmatched value of "7".
                    If Format(arrayHoldCodeView(ctr), "").length > 5 Then
                        strID = arrayHoldCodeView(ctr)
                    Else
                        strID = arrayEntryValue(ctr).ToString.PadRight(2, " ")
                    End If
                    AddTo(strID)
                End If
            Next
        End With

        ' FillTo runs only after all AddTo calls have been made, once the full set of selections
        ' is known.
        FillTo()

        Return ""

    End Function

#End Region

End Class
