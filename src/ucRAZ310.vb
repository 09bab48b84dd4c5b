' Builds a fixed-width request message from a form holding a save id, fifteen year-text and
' period-end-date pairs, and a file-option choice. On Load the file-option combo is filled from
' two hard-coded rows, then every field is reset through ClearField. Send reads the UserDiNo,
' UserYear and UserSite values and calls GetData on the instance held by frmReport.RAZ310. It
' prefixes the data with a header and its length. GetData reads its controls from frmReport.RAZ310
' rather than from Me, so the message reflects that shared instance.
Imports System.Text
Imports SolteZa.modGlobal
Imports TELTANORSystem.TELTANORNetBase

Public Class ucRAZ310
    ''' <summary>
    ''' Backing table for qcmbFileOption, given its columns and two rows by LoadHardCodedDropDowns
    ''' during Load.
    ''' </summary>
    Private _dtFileOption As New DataTable

    Public Shared ReadOnly Property MySize() As Size
        Get
            ' Fixed layout size of 551 by 195, readable without creating an instance.
            Return New System.Drawing.Size(551, 195)
        End Get
    End Property

    Public Sub ClearField()
        qtxtSaveId.Text = ""
        ' "P" matches the first row's key, so it selects the prelist option once the combo has
        ' been bound, which Load does before calling this.
        qcmbFileOption.SelectedValue = "P"

        ' Controls are looked up by name, so any numbered year or date control that is absent from
        ' this control's collection is skipped instead of raising an error.
        For i As Integer = 1 To 15

            Dim txtControlName As String = "qtxtPyYr" & i.ToString
            If Controls.ContainsKey(txtControlName) Then
                CType(Controls.Item(txtControlName), TELTANORSystem.GUI.Controls.TELTANORTextBox).Text = ""
            End If

            Dim dtpControlName As String = "qdtPeriodEnd" & i.ToString
            If Controls.ContainsKey(dtpControlName) Then
                CType(Controls.Item(dtpControlName), TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2).ClearDate()
            End If

        Next
    End Sub

    ''' <summary>
    ''' The result comes back through msgSend. The layout is a 30-character header, 8 spaces,
    ''' 2-character UserDiNo, 4-character site, 2-character year, a 26-character signature, the
    ''' length field, then the data. PadLeft never truncates, so a longer user value shifts every
    ''' later field.
    ''' </summary>
    Public Shared Sub Send(ByRef msgSend As String)
        Dim lDiNo As String = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        Dim lYear As String = TELTANORClass.UserYear.PadLeft(2, "0"c)
        Dim lSite As String = TELTANORClass.UserSite.PadLeft(4, "0"c)

        Dim msgHeader As String = "RAZ310ST.!PJSCH.!PACT         "
        Dim msgSignature As String = "USERNAMEPASSWORDACCOUNT1PP"
        Dim DataSend As String = frmReport.RAZ310.GetData
        ' The length is passed with width 4 and pad '0'. For example, a one-character file option
        ' gives 8 + 15 × (6 + 8) + 1 = 219 characters of data.
        Dim strDataLength As String = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(DataSend.Length, 4, "0"c, False)
        msgSend = msgHeader & Space(8) & lDiNo & lSite & lYear & msgSignature & strDataLength & DataSend
    End Sub

    Private Function GetData() As String
        Dim sbData As New System.Text.StringBuilder(2000)

        With frmReport.RAZ310
            ' The save id is the first field, sized to 8 characters with spaces as padding.
            sbData.Append(CoreRoutines.GetFixedLengthString(.qtxtSaveId.Text, 8, " "c, True))

            ' Each year text is right-aligned in 6 characters; text longer than 6 is kept whole
            ' and moves every following field.
            sbData.Append(.qtxtPyYr1.Text.PadLeft(6, " "c))
            ' The first period end is formatted without the blank-date test applied to pairs 2
            ' through 15.
            sbData.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd1.DateOnScreen))

            sbData.Append(.qtxtPyYr2.Text.PadLeft(6, " "c))

            ' A date equal to 12/31/1899 counts as empty and is written as eight spaces, keeping
            ' each pair at 14 characters so later positions stay fixed.
            If Not .qdtPeriodEnd2.DateOnScreen = #12/31/1899# Then
                sbData.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd2.DateOnScreen))
            Else
                sbData.Append(Space(8))
            End If

            sbData.Append(.qtxtPyYr3.Text.PadLeft(6, " "c))

            If Not .qdtPeriodEnd3.DateOnScreen = #12/31/1899# Then
                sbData.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd3.DateOnScreen))
            Else
                sbData.Append(Space(8))
            End If

            sbData.Append(.qtxtPyYr4.Text.PadLeft(6, " "c))

            If Not .qdtPeriodEnd4.DateOnScreen = #12/31/1899# Then
                sbData.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd4.DateOnScreen))
            Else
                sbData.Append(Space(8))
            End If

            sbData.Append(.qtxtPyYr5.Text.PadLeft(6, " "c))

            If Not .qdtPeriodEnd5.DateOnScreen = #12/31/1899# Then
                sbData.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd5.DateOnScreen))
            Else
                sbData.Append(Space(8))
            End If

            sbData.Append(.qtxtPyYr6.Text.PadLeft(6, " "c))

            If Not .qdtPeriodEnd6.DateOnScreen = #12/31/1899# Then
                sbData.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd6.DateOnScreen))
            Else
                sbData.Append(Space(8))
            End If

            sbData.Append(.qtxtPyYr7.Text.PadLeft(6, " "c))

            If Not .qdtPeriodEnd7.DateOnScreen = #12/31/1899# Then
                sbData.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd7.DateOnScreen))
            Else
                sbData.Append(Space(8))
            End If

            sbData.Append(.qtxtPyYr8.Text.PadLeft(6, " "c))

            If Not .qdtPeriodEnd8.DateOnScreen = #12/31/1899# Then
                sbData.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd8.DateOnScreen))
            Else
                sbData.Append(Space(8))
            End If

            sbData.Append(.qtxtPyYr9.Text.PadLeft(6, " "c))

            If Not .qdtPeriodEnd9.DateOnScreen = #12/31/1899# Then
                sbData.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd9.DateOnScreen))
            Else
                sbData.Append(Space(8))
            End If

            sbData.Append(.qtxtPyYr10.Text.PadLeft(6, " "c))

            If Not .qdtPeriodEnd10.DateOnScreen = #12/31/1899# Then
                sbData.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd10.DateOnScreen))
            Else
                sbData.Append(Space(8))
            End If

            sbData.Append(.qtxtPyYr11.Text.PadLeft(6, " "c))

            If Not .qdtPeriodEnd11.DateOnScreen = #12/31/1899# Then
                sbData.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd11.DateOnScreen))
            Else
                sbData.Append(Space(8))
            End If

            sbData.Append(.qtxtPyYr12.Text.PadLeft(6, " "c))

            If Not .qdtPeriodEnd12.DateOnScreen = #12/31/1899# Then
                sbData.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd12.DateOnScreen))
            Else
                sbData.Append(Space(8))
            End If

            sbData.Append(.qtxtPyYr13.Text.PadLeft(6, " "c))

            If Not .qdtPeriodEnd13.DateOnScreen = #12/31/1899# Then
                sbData.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd13.DateOnScreen))
            Else
                sbData.Append(Space(8))
            End If

            sbData.Append(.qtxtPyYr14.Text.PadLeft(6, " "c))

            If Not .qdtPeriodEnd14.DateOnScreen = #12/31/1899# Then
                sbData.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd14.DateOnScreen))
            Else
                sbData.Append(Space(8))
            End If

            sbData.Append(.qtxtPyYr15.Text.PadLeft(6, " "c))

            If Not .qdtPeriodEnd15.DateOnScreen = #12/31/1899# Then
                sbData.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd15.DateOnScreen))
            Else
                sbData.Append(Space(8))
            End If

            ' The record ends with the combo's key, "P" or "F" from _dtFileOption.
            sbData.Append(.qcmbFileOption.SelectedValue.ToString)
        End With
        Return sbData.ToString
    End Function

    Private Sub ucRAZ010_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Binding must come first so ClearField's SelectedValue of "P" finds a matching row.
        LoadHardCodedDropDowns()
        ClearField()
    End Sub

    ''' <summary>
    ''' Always returns an empty string, and Load ignores the result.
    ''' </summary>
    Private Function LoadHardCodedDropDowns() As String

        With _dtFileOption
            .Clear()
            .Columns.Add("Key", System.Type.GetType("System.String"))
            .Columns.Add("Description", System.Type.GetType("System.String"))
            Dim drN As DataRow = .NewRow

            drN.Item("Key") = "P"
            drN.Item("Description") = "Prelist Only"
            .Rows.Add(drN)

            drN = .NewRow
            drN.Item("Key") = "F"
            drN.Item("Description") = "Final Report/File"
            .Rows.Add(drN)

            ' The combo displays the Description column and reports the Key column as
            ' SelectedValue.
            qcmbFileOption.DataSource = _dtFileOption
            qcmbFileOption.ValueMember = "Key"
            qcmbFileOption.DisplayMember = "Description"
            qcmbFileOption.SelectedValue = "P"
        End With

        Return ""

    End Function
End Class
