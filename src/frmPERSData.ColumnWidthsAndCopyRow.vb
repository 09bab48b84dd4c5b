' Gives each grid column a preset width and copies rows of the qgRetTrans grid into new rows.
' DefaultColumnWidth maps a column name to a width. The copy handler adds grid rows, calls
' InitNewRow on them and then copies the source cells into them. Column 2 is set to "new" and
' column 1 to 0.
Imports TELTANOREvent
Imports TELTANORTypes
Imports System.Data.SqlClient
Imports TELTANORSystem.Tools
Imports TELTANORSystem.Utilities
Imports TELTANORSystem.DataObjects.Base
Imports TELTANORSystem.DataObjects.Entities
Imports TELTANORSystem.DataSources
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Dialogs
Imports System.Windows.Forms

Partial Friend Class frmPERSData
    Inherits System.Windows.Forms.Form

    'used for preset widths for each column based on column name
    Private Function DefaultColumnWidth(colname As String) As Integer
        ' Names that are Nothing, empty or not in the list get 100.
        Dim n As Integer = 100
        If colname Is Nothing OrElse colname = "" Then
            Return n
        End If

        ' Matching is case-insensitive, so "colRetRate" and "COLRETRATE" both give 91.
        Select Case colname.ToLower
            Case "colrownumber"
                n = 41
            Case "colseqno"
                n = 35
            Case "colstatus"
                n = 47
            Case "colperscoveragecode"
                n = 42
            Case "colunits"
                n = 38
            Case "colretbasesalary"
                n = 58
            Case "colretpaycode"
                n = 36
            Case "colretgross"
                n = 57
            Case "colretcontcode"
                n = 71
            Case "colretrate"
                n = 91
            Case "colretcontamt"
                n = 87
            Case "colsurvben"
                n = 48
            Case "colbocontcode"
                n = 92
            Case "colbocontamt"
                n = 88
            Case "colworksched"
                n = 55
            Case "colservyear"
                n = 34
            Case "colservmonth"
                n = 43
            Case "colwrno"
                n = 62
            Case "colwrno2"
                n = 62
            Case "colauditid"
                n = 77
            Case "colauditdate"
                n = 68
            Case "colaudittime"
                n = 70
            Case "colsort"
                n = 40
            Case "colextvalidflag"
                n = 30
            Case "colservbegdate"
                n = 70
            Case "colservenddate"
                n = 70
            Case "colpucontamt"
                n = 88
            Case "colsctype"
                n = 61
            Case "colsccat"
                n = 61
            Case "colapptid"
                n = 88
            Case "colmiscflags"
                n = 40
            Case "colorgsctype"
                n = 40
        End Select

        Return n
    End Function

    Private Sub tsbCopyRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCopyRow.Click
        Dim i As Integer
        Dim r As Integer

        ' With no selected rows, the current row (RowIndex) is the source; a RowIndex of -1 falls
        ' through to the selection loop, which then copies nothing.
        If qgRetTrans.SelectedRows Is Nothing OrElse qgRetTrans.SelectedRows.Count = 0 Then
            If qgRetTrans.RowIndex <> -1 Then
                qgRetTrans.AddRow()
                InitNewRow(qgRetTrans.RowCount - 1)
                ' Both the added row and the row before it are initialized, and the copy goes into
                ' the second-to-last row.
                InitNewRow(qgRetTrans.RowCount - 2)
                For i = 0 To qgRetTrans.ColumnCount - 1
                    If i = 2 Then
                        qgRetTrans(i, qgRetTrans.RowCount - 2).Value = "new"
                    Else
                        qgRetTrans(i, qgRetTrans.RowCount - 2).Value = qgRetTrans(i, qgRetTrans.RowIndex).Value
                    End If
                Next
                qgRetTrans(1, qgRetTrans.RowCount - 2).Value = 0
                Exit Sub
            End If
        End If

        ' r starts at the old last index, so after each AddRow the copy lands in the
        ' second-to-last row, matching the branch above.
        r = qgRetTrans.RowCount - 1

        ' A VB For reads its end bound once, so rows added here are not revisited; with 5 rows and
        ' rows 1 and 3 selected, copies go to indexes 4 then 5.
        For row As Integer = 0 To qgRetTrans.RowCount - 1
            If qgRetTrans.Rows(row).Selected Then
                qgRetTrans.AddRow()

                InitNewRow(r)

                For i = 0 To qgRetTrans.ColumnCount - 1
                    If i = 2 Then
                        qgRetTrans(i, r).Value = "new"
                    Else
                        qgRetTrans(i, r).Value = qgRetTrans(i, row).Value
                    End If
                Next

                ' Column 1 of each copy is reset to 0 after the copy loop.
                qgRetTrans(1, r).Value = 0

                r = r + 1
            End If
        Next
    End Sub
End Class
