' Collects a batch number and a run mode on a user control and packs them into a fixed-layout
' request string. The shared Send method reads the form's RCA682 instance through GetData, so that
' control must be loaded and filled before Send is called. Load binds the mode list and then
' resets the fields, and the key handler keeps the batch box to digits.
Imports System.Windows.Forms
Imports TELTANORSystem.TELTANORNetBase

Public Class ucRCA682
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Backs the mode combo box; its Key column supplies the one-character value that GetData
    ''' sends.
    ''' </summary>
    Dim dtMode As New DataTable("Mode")

    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(485, 244)
        End Get
    End Property

    Public Sub ClearField()
        qtbBatchNo.Clear()

        qcmbMode.SelectedValue = "1"
    End Sub

    ''' <summary>
    ''' Returns the message through msgSend in this order: header, eight spaces, DI, site, year,
    ''' working line, four-character data length, then the data; for example batch 7 with mode 2
    ''' gives a three-character batch field followed by 2.
    ''' </summary>
    Public Shared Sub Send(ByRef msgSend As String)
        Dim sDi As String = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        Dim sYear As String = TELTANORClass.UserYear.PadLeft(2, "0"c)
        Dim sSiteCode As String = TELTANORClass.UserSite.PadLeft(4, "0"c)
        Dim sMsgHead As String = ""

        sMsgHead = "RCA682ST.!PJSCH.!PACT         " 'The MsgCode is pre-define and the length must be 32 chars long.
        Dim sMsgWorkingLine As String = "USERNAMEPASSWORDACCOUNT1PP" 'fixed for HR JCL

        Dim msgData As String = frmReport.RCA682.GetData
        Dim msgDataLen As String = CoreRoutines.GetFixedLengthString(msgData.Length, 4, "0"c, False) 'MsgDataLen [+ MsgData]
        msgSend = sMsgHead & Space(8) & sDi & sSiteCode & sYear & sMsgWorkingLine & msgDataLen & msgData
    End Sub

    Private Function GetData() As String
        Dim myStr As New System.Text.StringBuilder(2000)

        'Batch #
        myStr.Append(CoreRoutines.GetFixedLengthString(Trim(frmReport.RCA682.qtbBatchNo.Text), 3, " "c, True))

        myStr.Append(frmReport.RCA682.qcmbMode.SelectedValue.ToString)

        Return myStr.ToString
    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbBatchNo.KeyPress
        ' Blocks every key outside 0 to 9, then lets backspace (code 8) through again so the user
        ' can still delete.
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False

        End If
    End Sub

    Private Sub ucRCA682_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The mode table must be bound before ClearField sets SelectedValue to "1".
        LoadHardCodedDropDowns()
        ClearField()
    End Sub

    Private Function LoadHardCodedDropDowns() As String
        With dtMode
            ' Clearing the columns and rows first means a repeat load adds no duplicate columns or
            ' rows.
            .Columns.Clear()
            .Rows.Clear()
            .Columns.Add("Key", Type.GetType("System.String"))
            .Columns.Add("Description", Type.GetType("System.String"))
            Dim r As DataRow
            r = .NewRow
            r("Key") = "1"
            r("Description") = "Report Only"
            .Rows.Add(r)
            r = .NewRow
            r("Key") = "2"
            r("Description") = "Report and Update"
            .Rows.Add(r)
        End With

        With qcmbMode
            .DataSource = dtMode
            .ValueMember = "Key"
            .DisplayMember = "Description"
            .SelectedValue = "1"
        End With

        Return Nothing
    End Function

    Private Sub TextBox_Enter(sender As Object, e As EventArgs) Handles qtbBatchNo.Enter
        Dim myTextBox As TELTANORSystem.GUI.Controls.TELTANORTextBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)

        If myTextBox IsNot Nothing Then
            myTextBox.SelectAll()
        End If
    End Sub
End Class
