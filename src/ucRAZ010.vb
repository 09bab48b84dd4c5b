' Collects a save id and a purge-prior flag and turns them into a fixed-layout request string.
' Send takes the field data from the frmReport.RAZ010 instance through GetData. It puts a header,
' the user's company, site and year values and a four-character data length in front of that data.
Option Explicit On
Option Strict On

Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass


Public Class ucRAZ010
    Public Shared ReadOnly Property MySize As Size
        Get
            Return New Size(551, 195)
        End Get
    End Property

    Public Sub ClearField()
        qtxtSaveId.Clear()
        qchkPurgePrior.Checked = False

    End Sub
    Public Shared Sub Send(ByRef msgSend As String)

        ' PadLeft only pads short values, so a company value of "5" becomes "05", but a longer
        ' value is kept whole and shifts every later field.
        Dim wCo As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        Dim wYr As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear.PadLeft(2, "0"c)
        Dim wSite As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserSite.PadLeft(4, "0"c)

        Dim wHeader As String = "RAZ010ST.!PJSCH.!PACT         "
        Dim wAccount As String = "USERNAMEPASSWORDACCOUNT1PP"

        ' Get the data string
        Dim wMsgData As String = frmReport.RAZ010.GetData()
        Dim dataLength As String = GetFixedLengthString(wMsgData.Length, 4, "0"c, False)

        ' Now, construct the message
        msgSend = wHeader & Space(8) & wCo & wSite & wYr & wAccount & dataLength & wMsgData

    End Sub
    Private Function GetData() As String
        Dim wbuilder As New System.Text.StringBuilder(2000)

        With frmReport.RAZ010
            wbuilder.Append(GetFixedLengthString(.qtxtSaveId.Text, 8, " "c, True))
            ' The flag always adds exactly one character, Y or N, after the save id field.
            If .qchkPurgePrior.Checked = True Then
                wbuilder.Append("Y")
            Else
                wbuilder.Append("N")
            End If
        End With

        Return wbuilder.ToString
    End Function
    Private Sub ucRAZ010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        qchkPurgePrior.Checked = False
        qtxtSaveId.Text = ""
    End Sub
End Class
