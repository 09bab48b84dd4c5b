''' <summary>
''' Ctrl+H on a data form: paints its required fields (controls tagged "R") pink, and back.
''' </summary>
Friend Module RequiredFieldsHighlighter

    Private _SavedColors As New Dictionary(Of Control, Color)

    Public Sub HighlightRequiredFields(ByVal frm As Control)
        For Each ctl As Control In RequiredControls(frm)
            If Not _SavedColors.ContainsKey(ctl) Then _SavedColors(ctl) = ctl.BackColor
            ctl.BackColor = Color.Pink
        Next
    End Sub

    Public Sub UnHighlightRequiredFields(ByVal frm As Control)
        For Each ctl As Control In RequiredControls(frm)
            If _SavedColors.ContainsKey(ctl) Then
                ctl.BackColor = _SavedColors(ctl)
                _SavedColors.Remove(ctl)
            End If
        Next
    End Sub

    Private Function RequiredControls(ByVal parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each ctl As Control In parent.Controls
            If TypeOf ctl.Tag Is String AndAlso Trim(CStr(ctl.Tag)) = "R" Then found.Add(ctl)
            found.AddRange(RequiredControls(ctl))
        Next
        Return found
    End Function

End Module
