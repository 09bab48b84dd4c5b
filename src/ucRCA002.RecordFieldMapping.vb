' Copies data both ways between this control's text boxes, hold combo box and check boxes and a
' fixed-width RETSYS.D_MASTER_PERS record wrapped in DMasterPERS. GetItemData reads the controls
' and pads each value to a fixed width. SetItemData slices the record back into the controls by
' character position. Both methods branch on the shared __MPE flag, which selects two-character
' year fields instead of four, so the offsets in SetItemData must stay in step with the layout
' GetItemData builds. Status text is logged when STATUSLogging is on and is then raised as an
' event to the host.
Option Strict Off
Option Explicit On 

Imports TELTANORNetRestClients.GlobalServerCalls
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines

Partial Public Class ucRCA002
    Inherits UserControl

    ''' <summary>
    ''' Builds a fresh record from the current control values. The audit fields are reset to a
    ''' minimum date, blanks and zero, and the SSN is taken from _CurrentEmployee rather than from
    ''' any control.
    ''' </summary>
    Private Function GetItemData() As DMasterPERS
        Dim data As New DMasterPERS
        Dim pers As New RETSYS.D_MASTER_PERS(""), digit As Integer

        ' digit is the width of the year part in the hold and reporting-period strings.
        ' SetItemData reads the month at offset 3 when __MPE is set and at offset 5 otherwise, so
        ' in the non-MPE case it assumes a four-character year.
        If __MPE Then
            digit = 2
        Else
            digit = 4
        End If
        pers.RmpAuditDate = Date.MinValue
        pers.RmpAuditId = "    "
        pers.RmpAuditTime = 0
        If __MPE Then
            pers.RmpDiNo = "00"
        Else
            pers.RmpDiNo = "000"
        End If
        pers.RmpLastName = qtbLastName.Text.Trim
        pers.RmpFirstName = qtbFirstName.Text.Trim
        pers.RmpMid = qtbMid.Text.Trim
        ' Empty or non-numeric text becomes two spaces, so the field keeps its two-character
        ' width.
        If IsNumeric(qtbEffMM.Text) Then
            pers.RmpRepMonth = GetFixedLengthString(qtbEffMM.Text.Trim, 2, "0"c, False)
        Else
            pers.RmpRepMonth = Space(2)
        End If
        If IsNumeric(qtbEffYY.Text) Then
            pers.RmpRepYear = GetFixedLengthString(qtbEffYY.Text.Trim(), 2, "0"c, False)
        Else
            pers.RmpRepYear = Space(2)
        End If
        ' Coverage codes are space-padded to six characters, but SetItemData shows only the first
        ' five when it reads them back.
        pers.RmpRetireeCovCode(0) = GetFixedLengthString(qtbRetireeCoverageCode1.Text.Trim(), 6, " "c, True)
        pers.RmpRetireeCovCode(1) = GetFixedLengthString(qtbRetireeCoverageCode2.Text.Trim(), 6, " "c, True)
        pers.RmpRetireeCovCode(2) = GetFixedLengthString(qtbRetireeCoverageCode3.Text.Trim(), 6, " "c, True)
        pers.RmpRetireeCovCode(3) = GetFixedLengthString(qtbRetireeCoverageCode4.Text.Trim(), 6, " "c, True)

        Dim holdstuff As String = ""
        holdstuff = qcbHold.Text
        ' The array is allocated only if it is still Nothing, which gives 20 slots (0 to 19). Only
        ' slot 0 is filled here, with the hold combo box text.
        If pers.RmpMiscFlag Is Nothing Then
            ReDim pers.RmpMiscFlag(19)
        End If
        pers.RmpMiscFlag(0) = holdstuff
        holdstuff = ""
        ' The hold date is written as the year (digit characters wide) followed by a two-character
        ' month. Blank parts become spaces so the month always starts at the same position; for
        ' example, both boxes empty gives four spaces under __MPE and six otherwise.
        If (qtbHoldYY.Text.Trim <> "") Then
            If digit = 2 Then
                holdstuff &= GetFixedLengthString(qtbHoldYY.Text, 2, "0"c, False)
            Else
                holdstuff &= getFullYear(qtbHoldYY.Text)
            End If
        Else
            holdstuff &= Space(digit)
        End If
        If (qtbHoldMM.Text.Trim <> "") Then
            holdstuff &= GetFixedLengthString(qtbHoldMM.Text, 2, "0"c, False)
        Else
            holdstuff &= "  "
        End If
        pers.RmpRfu = holdstuff

        ' The same year-then-month pattern is repeated for the four reporting periods. Array index
        ' 0 to 3 matches control suffix 1 to 4.
        holdstuff = ""
        If (qtbReportingYear1.Text.Trim <> "") Then
            If digit = 2 Then
                holdstuff &= GetFixedLengthString(qtbReportingYear1.Text, 2, "0"c, False)
            Else
                holdstuff &= getFullYear(qtbReportingYear1.Text)
            End If
        Else
            holdstuff &= Space(digit)
        End If
        If (qtbReportingMonth1.Text.Trim <> "") Then
            holdstuff &= GetFixedLengthString(qtbReportingMonth1.Text, 2, "0"c, False)
        Else
            holdstuff &= "  "
        End If
        pers.RmpRetireeEffRp(0) = holdstuff

        holdstuff = ""
        If (qtbReportingYear2.Text.Trim <> "") Then
            If digit = 2 Then
                holdstuff &= GetFixedLengthString(qtbReportingYear2.Text, 2, "0"c, False)
            Else
                holdstuff &= getFullYear(qtbReportingYear2.Text)
            End If
        Else
            holdstuff &= Space(digit)
        End If
        If (qtbReportingMonth2.Text.Trim <> "") Then
            holdstuff &= GetFixedLengthString(qtbReportingMonth2.Text, 2, "0"c, False)
        Else
            holdstuff &= "  "
        End If
        pers.RmpRetireeEffRp(1) = holdstuff

        holdstuff = ""
        If (qtbReportingYear3.Text.Trim <> "") Then
            If digit = 2 Then
                holdstuff &= GetFixedLengthString(qtbReportingYear3.Text, 2, "0"c, False)
            Else
                holdstuff &= getFullYear(qtbReportingYear3.Text)
            End If
        Else
            holdstuff &= Space(digit)
        End If
        If (qtbReportingMonth3.Text.Trim <> "") Then
            holdstuff &= GetFixedLengthString(qtbReportingMonth3.Text, 2, "0"c, False)
        Else
            holdstuff &= "  "
        End If
        pers.RmpRetireeEffRp(2) = holdstuff

        holdstuff = ""
        If (qtbReportingYear4.Text.Trim <> "") Then
            If digit = 2 Then
                holdstuff &= GetFixedLengthString(qtbReportingYear4.Text, 2, "0"c, False)
            Else
                holdstuff &= getFullYear(qtbReportingYear4.Text)
            End If
        Else
            holdstuff &= Space(digit)
        End If
        If (qtbReportingMonth4.Text.Trim <> "") Then
            holdstuff &= GetFixedLengthString(qtbReportingMonth4.Text, 2, "0"c, False)
        Else
            holdstuff &= "  "
        End If
        pers.RmpRetireeEffRp(3) = holdstuff
        ' IIf returns Object, so ToString turns the result into the "Y" or "N" string stored in
        ' the record.
        pers.RmpRetireeFlag(0) = IIf(qchkRetireeFlag1.Checked, "Y", "N").ToString()
        pers.RmpRetireeFlag(1) = IIf(qchkRetireeFlag2.Checked, "Y", "N").ToString()
        pers.RmpRetireeFlag(2) = IIf(qchkRetireeFlag3.Checked, "Y", "N").ToString()
        pers.RmpRetireeFlag(3) = IIf(qchkRetireeFlag4.Checked, "Y", "N").ToString()

        pers.RmpSsn0 = "0"
        pers.RmpSsn = _CurrentEmployee.SSN

        data.Value = pers
        Return data
    End Function

    ''' <summary>
    ''' Fills the controls from a record. When detail is Nothing, every control keeps its current
    ''' value.
    ''' </summary>
    Private Sub SetItemData(ByVal detail As DMasterPERS, ByVal RowIndex As Integer)

        If detail IsNot Nothing Then
            Dim pers As RETSYS.D_MASTER_PERS = detail.Value

            ' Mid is 1-based and caps each name at 30 characters before trimming.
            qtbFirstName.Text = Mid(pers.RmpFirstName, 1, 30).Trim
            qtbLastName.Text = Mid(pers.RmpLastName, 1, 30).Trim
            qtbMid.Text = Mid(pers.RmpMid, 1, 30).Trim
            qtbEffMM.Text = Mid(pers.RmpRepMonth, 1, 2).Trim
            qtbEffYY.Text = Mid(pers.RmpRepYear, 1, 2).Trim
            qtbRetireeCoverageCode1.Text = Mid(pers.RmpRetireeCovCode(0), 1, 5).Trim
            qtbRetireeCoverageCode2.Text = Mid(pers.RmpRetireeCovCode(1), 1, 5).Trim
            qtbRetireeCoverageCode3.Text = Mid(pers.RmpRetireeCovCode(2), 1, 5).Trim
            qtbRetireeCoverageCode4.Text = Mid(pers.RmpRetireeCovCode(3), 1, 5).Trim

            ' The hold controls are cleared first, so a disabled hold combo box never shows values
            ' left over from the previous record.
            qcbHold.SelectedIndex = 0
            qtbHoldYY.Text = ""
            qtbHoldMM.Text = ""
            If qcbHold.Enabled Then
                ' The offsets mirror GetItemData. Under __MPE the year is at 1-2 and the month at
                ' 3-4; otherwise positions 3-4 hold the last two characters of the four-character
                ' year and the month is at 5-6. Unlike the reporting fields, these values are not
                ' trimmed.
                If __MPE Then
                    qtbHoldYY.Text = Mid(pers.RmpRfu, 1, 2)
                    qtbHoldMM.Text = Mid(pers.RmpRfu, 3, 2)
                Else
                    qtbHoldYY.Text = Mid(pers.RmpRfu, 3, 2)
                    qtbHoldMM.Text = Mid(pers.RmpRfu, 5, 2)
                End If
                ' If the selection is still at index 0 after trying to match the stored flag, and
                ' that flag is numeric, the user is told the stored value is not among the
                ' choices.
                SelectItemByString(qcbHold, pers.RmpMiscFlag(0), True, True, 0, -1)
                If qcbHold.SelectedIndex = 0 AndAlso IsNumeric(pers.RmpMiscFlag(0)) Then
                    DisplayStatus("Hold value (" & pers.RmpMiscFlag(0) & ") is not among the available choices")
                End If
            End If


            ' The reporting periods are split with the same __MPE-dependent offsets as the hold
            ' date.
            If __MPE Then
                qtbReportingYear1.Text = Mid(pers.RmpRetireeEffRp(0), 1, 2).Trim
                qtbReportingYear2.Text = Mid(pers.RmpRetireeEffRp(1), 1, 2).Trim
                qtbReportingYear3.Text = Mid(pers.RmpRetireeEffRp(2), 1, 2).Trim
                qtbReportingYear4.Text = Mid(pers.RmpRetireeEffRp(3), 1, 2).Trim
                qtbReportingMonth1.Text = Mid(pers.RmpRetireeEffRp(0), 3, 2).Trim
                qtbReportingMonth2.Text = Mid(pers.RmpRetireeEffRp(1), 3, 2).Trim
                qtbReportingMonth3.Text = Mid(pers.RmpRetireeEffRp(2), 3, 2).Trim
                qtbReportingMonth4.Text = Mid(pers.RmpRetireeEffRp(3), 3, 2).Trim
            Else
                qtbReportingYear1.Text = Mid(pers.RmpRetireeEffRp(0), 3, 2).Trim
                qtbReportingYear2.Text = Mid(pers.RmpRetireeEffRp(1), 3, 2).Trim
                qtbReportingYear3.Text = Mid(pers.RmpRetireeEffRp(2), 3, 2).Trim
                qtbReportingYear4.Text = Mid(pers.RmpRetireeEffRp(3), 3, 2).Trim
                qtbReportingMonth1.Text = Mid(pers.RmpRetireeEffRp(0), 5, 2).Trim
                qtbReportingMonth2.Text = Mid(pers.RmpRetireeEffRp(1), 5, 2).Trim
                qtbReportingMonth3.Text = Mid(pers.RmpRetireeEffRp(2), 5, 2).Trim
                qtbReportingMonth4.Text = Mid(pers.RmpRetireeEffRp(3), 5, 2).Trim
            End If

            ' Any stored value other than exactly "Y", including blanks or lowercase, leaves the
            ' box unchecked.
            qchkRetireeFlag1.Checked = (pers.RmpRetireeFlag(0) = "Y")
            qchkRetireeFlag2.Checked = (pers.RmpRetireeFlag(1) = "Y")
            qchkRetireeFlag3.Checked = (pers.RmpRetireeFlag(2) = "Y")
            qchkRetireeFlag4.Checked = (pers.RmpRetireeFlag(3) = "Y")

            pers = Nothing
        End If

    End Sub


    ''' <summary>
    ''' Any exception from logging is swallowed, so the DisplayStatusMsg event is raised even when
    ''' writing the log fails.
    ''' </summary>
    Private Sub DisplayStatus(ByVal msg As String)
        Try
            If STATUSLogging Then
                AppendToSTATUSLog(msg, Name)
            End If
        Catch ex As Exception
        End Try
        RaiseEvent DisplayStatusMsg(msg)
    End Sub

    ''' <summary>
    ''' Passes the message straight to listeners of DisplayUsersecMsg, with no logging.
    ''' </summary>
    Public Sub DisplayUsersec(ByVal msg As String)
        RaiseEvent DisplayUsersecMsg(msg)
    End Sub

End Class
