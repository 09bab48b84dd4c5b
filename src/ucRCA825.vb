' Builds one report request: the user enters a title, a district, a year and a month, and Send
' wraps them in a fixed-layout message. The message holds a fixed header, the user's district,
' site and year, an account field, the body length and the body. Send takes the body from GetData
' on the instance held by EntryPoint._RCA825form, so that form must exist first. Load fills the
' district list and shows the chosen district's name.
Imports TELTANORSystem.TELTANORNetBase
Imports System.Windows.Forms
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Data

Public Class ucRCA825

    Public Shared ReadOnly Property MySize() As System.Drawing.Size
        Get
            Return New Size(486, 200)
        End Get
    End Property

    ''' <summary>
    ''' Parts are joined with no separators, so each width fixes where the next part starts;
    ''' district is zero-padded to 2, site to 4 and year to 2, e.g. district "7" becomes "07".
    ''' </summary>
    Public Shared Sub Send(ByRef msgSend As String)
        Dim sDiNo As String = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        Dim sYear As String = TELTANORClass.UserYear.PadLeft(2, "0"c)
        Dim sSite As String = TELTANORClass.UserSite.PadLeft(4, "0"c)
        Dim msgHeader As String = "RCA825ST.!PJSCH.!PACT         "
        Dim msgUserAccount As String = "USERNAMEPASSWORDACCOUNT1PP"
        Dim msgBody As String = EntryPoint._RCA825form.RCA825.GetData
        ' The length counts only the body and is written as a four-character field padded with
        ' "0".
        Dim msgLength As String = CoreRoutines.GetFixedLengthString(msgBody.Length, 4, "0"c, False)

        msgSend = msgHeader & Space(8) & sDiNo & sSite & sYear & msgUserAccount & msgLength & msgBody
        EntryPoint.__LastStreamFile = msgHeader
    End Sub

    Private Sub ucRCA825_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        qlDiName.Text = ""
        LoadDistrictDropdown(qcbDistricts, False, False)
        ' Called directly with Nothing arguments so the name label matches whatever district is
        ' selected once the list is filled; it must come after LoadDistrictDropdown.
        qcbDistricts_SelectionChangeCommitted(Nothing, Nothing)
        ClearField()
    End Sub

    ''' <summary>
    ''' Returns Nothing, not an empty array, when no visible non-label control placed directly in
    ''' the group box has a Tag that trims to "R".
    ''' </summary>
    Friend Function GetRequiredFields() As Control()
        Dim ctrlList As Control() = Nothing
        Dim ctrlIndex As Integer = 0
        For Each ctrl As Control In grpGroupBox.Controls
            With ctrl
                If .Tag IsNot Nothing AndAlso Not .GetType Is GetType(TELTANORLabel) AndAlso .Visible AndAlso
                                .Tag.GetType Is GetType(String) AndAlso Trim(DirectCast(.Tag, String)) = "R" Then
                    ReDim Preserve ctrlList(ctrlIndex)
                    ctrlList(ctrlIndex) = ctrl
                    ctrlIndex += 1
                End If
            End With
        Next ctrl
        Return ctrlList
    End Function

    Public Sub ClearField()
        DirectCast(qtbReportTitle, TextBox).Clear()
        DirectCast(qtbYear, TextBox).Clear()
        DirectCast(qtbMonth, TextBox).Clear()
    End Sub

    Private Function GetData() As String
        Dim strBData As New Text.StringBuilder(2000)

        'code the details that you want to send to SAM
        strBData.Append(CoreRoutines.GetFixedLengthString(Trim(DirectCast(qtbReportTitle, TextBox).Text), 30, " "c, True))
        ' The district text is appended unpadded, so its length moves where the year and month
        ' fields start.
        strBData.Append(DirectCast(qcbDistricts, ComboBox).Text)
        strBData.Append(FormatNumericTextBox(qtbYear))
        strBData.Append(FormatNumericTextBox(qtbMonth))

        Return strBData.ToString
    End Function

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        qtbReportTitle.Enter, qtbYear.Enter, qtbMonth.Enter

        Dim txtBox As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If txtBox IsNot Nothing Then
            txtBox.SelectAll()
        End If
    End Sub

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        qtbYear.KeyPress, qtbMonth.KeyPress

        ' Codes 48 to 57 are "0" to "9"; any other key, e.g. "a" (97), is discarded, and backspace
        ' (8) is then allowed again.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 8 Then ' non numeric (but backspace allowed)
            e.Handled = False
        End If
    End Sub

    Private Sub NumericTELTANORTextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
        qtbYear.Validating, qtbMonth.Validating

        Dim txtBox As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If txtBox IsNot Nothing Then
            ' Only reformats the text; the event is never cancelled, so focus can leave with any
            ' value.
            FormatNumericTextBox(txtBox)
        End If
    End Sub

    Private Sub qcbDistricts_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        qlDiName.Text = ""
        qlDiName.Text = GetDistrictName(qcbDistricts.Text)
    End Sub

End Class
