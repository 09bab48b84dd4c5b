' Holds a save id, fifteen pay-year and period-end pairs and a file option on one screen, and
' turns them into one fixed-width request string. On load, the combo's rows are built first and
' the fields are then reset. Send is shared and does not read the control it sits in: it reads the
' frmReport.RAZ300 instance through GetData. It then prefixes that data with user, site and year
' codes and a four-digit data length.
Option Explicit On
Imports QSSSystem.QSSNetBase.CoreRoutines
Imports QSSSystem.QSSNetBase
Imports QSSSystem.GUI.Controls
Imports System.Text

Public Class ucRAZ300
    ''' <summary>
    ''' Backing rows for qcmbFileOption, keyed "P" and "F", filled by LoadHardCodedDropDowns.
    ''' </summary>
    Private _dtFileOption As New DataTable
    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(551, 195)
        End Get
    End Property
    Public Sub ClearField()

        'This will clear the edits on the screen
        qtxtSaveId.Text = ""
        ' This needs the combo's data source already bound, which is why the load handler fills
        ' the drop-down before it calls this method.
        qcmbFileOption.SelectedValue = "P"

        Dim i As Integer
        Dim sFieldName As String
        For i = 1 To 15
            sFieldName = "qtxtPyYr" & i.ToString
            ' Names are looked up only among this control's direct children, and any missing name
            ' is skipped without error.
            If Me.Controls.ContainsKey(sFieldName) Then
                DirectCast(Me.Controls.Item(sFieldName), QSSTextBox).Text = ""
            End If
            sFieldName = "qdtPeriodEnd" & i.ToString
            If Me.Controls.ContainsKey(sFieldName) Then
                DirectCast(Me.Controls.Item(sFieldName), QSSDateTimePicker2).ClearDate()
            End If

        Next i

    End Sub
    ''' <summary>
    ''' The result goes back through msgSend. The header pieces are joined in a fixed order, so the
    ''' receiver finds each part by its position.
    ''' </summary>
    Public Shared Sub Send(ByRef msgSend As String)

        ' PadLeft only widens the value and never cuts it, so a user value longer than the width
        ' stretches the header.
        Dim sDiNo As String = QSSClass.UserDiNo.PadLeft(2, "0"c)
        Dim sUserYear As String = QSSClass.UserYear.PadLeft(2, "0"c)
        Dim sSite As String = QSSClass.UserSite.PadLeft(4, "0"c)

        Dim sConstant As String = "RAZ300ST.!PJSCH.!PACT         "
        Dim sFixedFixed As String = "USERNAMEPASSWORDACCOUNT1PP"
        Dim sData As String

        'Now we need to get all the fields from the screen:
        sData = frmReport.RAZ300.GetData()

        'THen we get the length of the string so that we can
        'pad with zeros
        Dim sDataLen As String = GetFixedLengthString(sData.Length, 4, "0"c, False)

        'Then we can put it all together.
        msgSend = sConstant & Space(8) & sDiNo & sSite & sUserYear & sFixedFixed & sDataLen & sData

    End Sub
    ''' <summary>
    ''' Reads frmReport.RAZ300 rather than Me, so the fields come from that shared form instance.
    ''' Each pair adds a right-aligned six-character year and then an eight-character date slot.
    ''' </summary>
    Private Function GetData() As String

        Dim strBuilder As New StringBuilder(2000)

        With frmReport.RAZ300

            strBuilder.Append(GetFixedLengthString(.qtxtSaveId.Text, 8, " "c, True))
            ' Text longer than six characters is kept whole by PadLeft, which moves every later
            ' field out of position.
            strBuilder.Append(.qtxtPyYr1.Text.PadLeft(6, " "c))
            ' The first period end has no blank-date check, so its value is always formatted.
            strBuilder.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd1.DateOnScreen))

            strBuilder.Append(.qtxtPyYr2.Text.PadLeft(6, " "c))
            ' When the picker returns this date, the slot is treated as empty and eight spaces
            ' keep the record width.
            If .qdtPeriodEnd2.DateOnScreen <> #12/31/1899# Then
                strBuilder.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd2.DateOnScreen))
            Else
                strBuilder.Append(Space(8))
            End If

            strBuilder.Append(.qtxtPyYr3.Text.PadLeft(6, " "c))
            If .qdtPeriodEnd3.DateOnScreen <> #12/31/1899# Then
                strBuilder.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd3.DateOnScreen))
            Else
                strBuilder.Append(Space(8))
            End If

            strBuilder.Append(.qtxtPyYr4.Text.PadLeft(6, " "c))
            If .qdtPeriodEnd4.DateOnScreen <> #12/31/1899# Then
                strBuilder.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd4.DateOnScreen))
            Else
                strBuilder.Append(Space(8))
            End If

            strBuilder.Append(.qtxtPyYr5.Text.PadLeft(6, " "c))
            If .qdtPeriodEnd5.DateOnScreen <> #12/31/1899# Then
                strBuilder.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd5.DateOnScreen))
            Else
                strBuilder.Append(Space(8))
            End If

            strBuilder.Append(.qtxtPyYr6.Text.PadLeft(6, " "c))
            If .qdtPeriodEnd6.DateOnScreen <> #12/31/1899# Then
                strBuilder.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd6.DateOnScreen))
            Else
                strBuilder.Append(Space(8))
            End If

            strBuilder.Append(.qtxtPyYr7.Text.PadLeft(6, " "c))
            If .qdtPeriodEnd7.DateOnScreen <> #12/31/1899# Then
                strBuilder.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd7.DateOnScreen))
            Else
                strBuilder.Append(Space(8))
            End If

            strBuilder.Append(.qtxtPyYr8.Text.PadLeft(6, " "c))
            If .qdtPeriodEnd8.DateOnScreen <> #12/31/1899# Then
                strBuilder.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd8.DateOnScreen))
            Else
                strBuilder.Append(Space(8))
            End If

            strBuilder.Append(.qtxtPyYr9.Text.PadLeft(6, " "c))
            If .qdtPeriodEnd9.DateOnScreen <> #12/31/1899# Then
                strBuilder.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd9.DateOnScreen))
            Else
                strBuilder.Append(Space(8))
            End If

            strBuilder.Append(.qtxtPyYr10.Text.PadLeft(6, " "c))
            If .qdtPeriodEnd10.DateOnScreen <> #12/31/1899# Then
                strBuilder.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd10.DateOnScreen))
            Else
                strBuilder.Append(Space(8))
            End If

            strBuilder.Append(.qtxtPyYr11.Text.PadLeft(6, " "c))
            If .qdtPeriodEnd11.DateOnScreen <> #12/31/1899# Then
                strBuilder.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd11.DateOnScreen))
            Else
                strBuilder.Append(Space(8))
            End If

            strBuilder.Append(.qtxtPyYr12.Text.PadLeft(6, " "c))
            If .qdtPeriodEnd12.DateOnScreen <> #12/31/1899# Then
                strBuilder.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd12.DateOnScreen))
            Else
                strBuilder.Append(Space(8))
            End If

            strBuilder.Append(.qtxtPyYr13.Text.PadLeft(6, " "c))
            If .qdtPeriodEnd13.DateOnScreen <> #12/31/1899# Then
                strBuilder.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd13.DateOnScreen))
            Else
                strBuilder.Append(Space(8))
            End If

            strBuilder.Append(.qtxtPyYr14.Text.PadLeft(6, " "c))
            If .qdtPeriodEnd14.DateOnScreen <> #12/31/1899# Then
                strBuilder.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd14.DateOnScreen))
            Else
                strBuilder.Append(Space(8))
            End If

            strBuilder.Append(.qtxtPyYr15.Text.PadLeft(6, " "c))
            If .qdtPeriodEnd15.DateOnScreen <> #12/31/1899# Then
                strBuilder.Append(getCCYYMMDDStringFromDate(.qdtPeriodEnd15.DateOnScreen))
            Else
                strBuilder.Append(Space(8))
            End If

            ' The combo's key goes last, "P" or "F" from _dtFileOption.
            strBuilder.Append(.qcmbFileOption.SelectedValue.ToString)

        End With

        Return strBuilder.ToString

    End Function
    Private Sub ucRAZ010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The drop-down is bound first so that ClearField can select "P".
        LoadHardCodedDropDowns()
        Me.ClearField()
    End Sub
    ''' <summary>
    ''' Always returns an empty string.
    ''' </summary>
    Private Function LoadHardCodedDropDowns() As String

        With _dtFileOption
            ' Clear removes rows but keeps columns. A second call would then add "Key" again to
            ' the same table, so this runs once for each control instance.
            .Clear()
            .Columns.Add("Key", Type.GetType("System.String"))
            .Columns.Add("Description", Type.GetType("System.String"))
            Dim dr As DataRow
            dr = .NewRow
            dr.Item("Key") = "P"
            dr.Item("Description") = "Prelist Only"
            .Rows.Add(dr)
            dr = .NewRow
            dr.Item("Key") = "F"
            dr.Item("Description") = "Final Report/File"
            .Rows.Add(dr)
        End With

        'Filling the Combo Box for selecting FileOption
        qcmbFileOption.DataSource = _dtFileOption
        qcmbFileOption.ValueMember = "Key"
        qcmbFileOption.DisplayMember = "Description"
        qcmbFileOption.SelectedValue = "P"

        Return ""
    End Function
End Class
