' Collects the user's picks from twenty pick list boxes into a fixed-width string array, returns
' it through the ReturnData event, and sorts master-file rows by the text after a code prefix.
' Submit reads each box through GetListBoxValue, choosing width and fill from the lowercase
' strMFType, then closes the form. Double-click or Enter on a pick box passes that box to
' RemoveOne, while the same gestures on qlstBxFrom click btnAdd. SetValues and Submit both act
' only when strCallingForm is "useevents".
Option Strict Off
Option Explicit On

Imports TELTANORSystem.TELTANORNetBase.CoreUtilities
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.CoreTypes


Partial Public Class frmMasterFileSelectOrig
    Inherits System.Windows.Forms.Form

#Region "Events"
    ''' <summary>
    ''' Signature matching the String array that Submit raises through ReturnData.
    ''' </summary>
    Delegate Sub ReturnDataEventHandler(ByVal s() As String)
    ''' <summary>
    ''' The parameters are ByRef, so a handler can replace the array and the count, and the caller
    ''' sees the new values.
    ''' </summary>
    Delegate Sub SetupDataEventHandler(ByRef s() As String, ByRef itemCount As Integer)
    ''' <summary>
    ''' Same as SetupDataEventHandler, with a third ByRef string that a handler can also set.
    ''' </summary>
    Delegate Sub SetupDataEXEventHandler(ByRef s() As String, ByRef itemCount As Integer, ByRef RetSysCodes As String)
#End Region

#Region "Private Vars"
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Builds one fixed-width entry per pick box, in box order, and closes the form whether or not
    ''' an event was raised.
    ''' </summary>
    Private Sub Submit()
        Dim result As String = strCallingForm.ToLower
        Select Case result
            Case "useevents"
                Select Case strMFType
                    Case "comment type"
                        ' The array has _itemCount slots, so box i fills slot i; a count of 0
                        ' gives an empty array and still raises ReturnData.
                        Dim s(_itemCount - 1) As String
                        For i As Integer = 0 To s.Length - 1
                            s(i) = GetListBoxValue(i, False, 2)
                        Next
                        RaiseEvent ReturnData(s)
                    ' Pay codes ask for zero fill, so a code is returned at a fixed two-character
                    ' width with "0" as the fill character, not spaces.
                    Case "pay code"
                        Dim s(_itemCount - 1) As String
                        For i As Integer = 0 To s.Length - 1
                            s(i) = GetListBoxValue(i, True, 2)
                        Next
                        RaiseEvent ReturnData(s)
                    Case "pay type"
                        Dim s(_itemCount - 1) As String
                        For i As Integer = 0 To s.Length - 1
                            s(i) = GetListBoxValue(i, False, 4)
                        Next
                        RaiseEvent ReturnData(s)
                    Case "pay schedule"
                        Dim s(_itemCount - 1) As String
                        For i As Integer = 0 To s.Length - 1
                            s(i) = GetListBoxValue(i, False, 6)
                        Next
                        RaiseEvent ReturnData(s)
                    ' Both labels share one branch, so either type yields two-character
                    ' zero-filled entries.
                    Case "ret system", "ret account"
                        Dim s(_itemCount - 1) As String
                        For i As Integer = 0 To s.Length - 1
                            s(i) = GetListBoxValue(i, True, 2)
                        Next
                        RaiseEvent ReturnData(s)
                    Case "field mnemonics"
                        Dim s(_itemCount - 1) As String
                        For i As Integer = 0 To s.Length - 1
                            s(i) = GetListBoxValue(i, False, 2)
                        Next
                        RaiseEvent ReturnData(s)
                    Case "columns"
                        Dim s(_itemCount - 1) As String
                        For i As Integer = 0 To s.Length - 1
                            s(i) = GetListBoxValue(i, False, 2)
                        Next
                        RaiseEvent ReturnData(s)
                End Select
            ' A calling form other than "useevents" raises nothing, and the form closes below.
            Case Else
        End Select
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns a string of exactly length characters taken from the first item of the chosen pick
    ''' box. An empty, missing or blank item gives length spaces.
    ''' </summary>
    Private Function GetListBoxValue(ByVal index As Integer, ByVal zeroes As Boolean, ByVal length As Integer) As String
        Dim retString As String = Space(length) 'base init value
        Dim qls As ListBox = qlstbx0
        ' An index outside 0 to 19 matches no case, so qls stays on qlstbx0 from its initial
        ' value.
        Select Case index
            Case 0 : qls = qlstbx0
            Case 1 : qls = qlstbx1
            Case 2 : qls = qlstbx2
            Case 3 : qls = qlstbx3
            Case 4 : qls = qlstbx4
            Case 5 : qls = qlstbx5
            Case 6 : qls = qlstbx6
            Case 7 : qls = qlstbx7
            Case 8 : qls = qlstbx8
            Case 9 : qls = qlstbx9
            Case 10 : qls = qlstbx10
            Case 11 : qls = qlstbx11
            Case 12 : qls = qlstbx12
            Case 13 : qls = qlstbx13
            Case 14 : qls = qlstbx14
            Case 15 : qls = qlstbx15
            Case 16 : qls = qlstbx16
            Case 17 : qls = qlstbx17
            Case 18 : qls = qlstbx18
            Case 19 : qls = qlstbx19
        End Select
        ' These three checks run in order, so a box with no item, a Nothing item or an all-blank
        ' item gives the same blank result.
        If qls.Items.Count = 0 Then Return retString
        If qls.Items(0) Is Nothing Then Return retString
        If Trim(qls.Items(0).ToString) = "" Then Return retString
        ' Only the first length characters are kept and trimmed before padding; with length 2 and
        ' item "05 Overtime", "05" goes to GetFixedLengthString with fill "0"c and False,
        ' otherwise with " "c and True.
        If zeroes Then
            retString = GetFixedLengthString(Trim(qls.Items(0).ToString.Substring(0, length)), length, "0"c, False)
        Else
            retString = GetFixedLengthString(Trim(qls.Items(0).ToString.Substring(0, length)), length, " "c, True)
        End If
        Return retString
    End Function
    ''' <summary>
    ''' Copies incoming values into arrayEntryValue by position. Nothing, or a calling form other
    ''' than "useevents", leaves it unchanged.
    ''' </summary>
    Public Sub SetValues(ByVal values As String())
        If values IsNot Nothing AndAlso strCallingForm.ToLower = "useevents" Then
            For i As Integer = 0 To values.Length - 1
                ' Values past the end of arrayEntryValue are ignored, so a longer input array
                ' cannot resize it.
                If arrayEntryValue.Length > i Then
                    arrayEntryValue(i) = values(i)
                End If
            Next
        End If
    End Sub
#End Region

#Region "Event Methods"
    ''' <summary>
    ''' One handler serves all twenty pick boxes, and the sender tells it which box to pass to
    ''' RemoveOne.
    ''' </summary>
    Private Sub qlstbx0_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles qlstbx0.DoubleClick _
        , qlstbx1.DoubleClick, qlstbx2.DoubleClick, qlstbx3.DoubleClick, qlstbx4.DoubleClick _
        , qlstbx5.DoubleClick, qlstbx6.DoubleClick, qlstbx7.DoubleClick, qlstbx8.DoubleClick _
        , qlstbx9.DoubleClick, qlstbx10.DoubleClick, qlstbx11.DoubleClick, qlstbx12.DoubleClick _
        , qlstbx13.DoubleClick, qlstbx14.DoubleClick, qlstbx15.DoubleClick, qlstbx16.DoubleClick _
        , qlstbx17.DoubleClick, qlstbx18.DoubleClick, qlstbx19.DoubleClick
        Dim qls As ListBox = TryCast(sender, ListBox)
        If qls Is Nothing Then Exit Sub
        RemoveOne(qls)
    End Sub
    Private Sub qlstbx0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qlstbx0.KeyPress _
        , qlstbx1.KeyPress, qlstbx2.KeyPress, qlstbx3.KeyPress, qlstbx4.KeyPress _
        , qlstbx5.KeyPress, qlstbx6.KeyPress, qlstbx7.KeyPress, qlstbx8.KeyPress _
        , qlstbx9.KeyPress, qlstbx10.KeyPress, qlstbx11.KeyPress, qlstbx12.KeyPress _
        , qlstbx13.KeyPress, qlstbx14.KeyPress, qlstbx15.KeyPress, qlstbx16.KeyPress _
        , qlstbx17.KeyPress, qlstbx18.KeyPress, qlstbx19.KeyPress
        Try
            ' Keys.Enter has the value 13, the character code the Enter key produces, so only
            ' Enter reaches RemoveOne. Any exception is swallowed.
            If (Asc(e.KeyChar) = Keys.Enter) Then
                Dim qls As ListBox = TryCast(sender, ListBox)
                If qls Is Nothing Then Exit Sub
                RemoveOne(qls)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub qlstBxFrom_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qlstBxFrom.DoubleClick
        ' With no row selected, a double-click does nothing, so btnAdd is not clicked on an empty
        ' selection.
        If qlstBxFrom.SelectedIndex < 0 Then
            Exit Sub
        End If
        btnAdd.PerformClick()
    End Sub
    Private Sub qlstBxFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qlstBxFrom.KeyPress
        Try
            ' Unlike the double-click handler, this does not check SelectedIndex before clicking
            ' btnAdd.
            If (Asc(e.KeyChar) = Keys.Enter) Then
                btnAdd.PerformClick()
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Sort Classes"
    ''' <summary>
    ''' Orders row strings by the text after a fixed-length prefix whose width depends on strMFType,
    ''' so rows sort by what follows the code.
    ''' </summary>
    Public Class MasterFileDescComparer
        Implements System.Collections.IComparer
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim retVal As Integer
            Dim offset As Integer = 0
            ' strMFType is Shared, so every comparer follows the type set most recently on any
            ' instance. The type is stored in lowercase, so the labels are lowercase, and a type not
            ' listed gets offset 0 and compares the whole string.
            Select Case strMFType
                Case "pay type", "control group", "pay location", "leave group", "plan code", "level code", "plan range", "package level code", "plan code from", "plan code new", "plan code add", "paf actions", "work calendar", "pay type2"
                    offset = 7
                Case "field", "sort"
                    offset = 3
                Case "pay code", "emp type", "bargaining unit", "ret system", "ret account", "comment type", "report code", "package code", "benefit status", "dependent code", "salary schedule", "pay line 1", "pay line 2", "pay line 3", "selections", "contract type"
                    offset = 5
                Case "pay schedule", "sta ded", "job code", "pay schedule2", "sta ded2"
                    offset = 9
            End Select
            ' VB's < and > compare strings binary by default when no Option Compare is given. For
            ' "pay code" the offset is 5, so "01   Regular" and "02   Bonus" compare as "Regular"
            ' and "Bonus", which puts the second row first.
            If CType(x, String).ToString.Substring(offset, CType(x, String).ToString.Length - offset) < CType(y, String).ToString.Substring(offset, CType(y, String).ToString.Length - offset) Then
                retVal = -1
            ElseIf CType(x, String).ToString.Substring(offset, CType(x, String).ToString.Length - offset) > CType(y, String).ToString.Substring(offset, CType(y, String).ToString.Length - offset) Then
                retVal = 1
            Else
                ' Equal remainders return 0 even when the prefixes differ.
                retVal = 0
            End If
            Return retVal
        End Function
    End Class
#End Region
End Class
