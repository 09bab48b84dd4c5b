' Stand-in for the maker's TELTANORComboBox: a ComboBox of tagged list items that the user can lock.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls.SharedClasses

Namespace TELTANORSystem.GUI.Controls
    Public Class TELTANORComboBox
        Inherits ComboBox

        Private _Editable As Boolean = True
        Private _EditableBackColor As Color

        Public Property BackColorOnUnEditable As Color = Color.LemonChiffon
        Public Property GrowOnGotFocus As Boolean
        Public Property GrowToFit As TELTANORControlGrowToFitSpecs
        Public Property IsMasterFile As Boolean
        Public Property HasAssociateLabel As Boolean
        Public Property AssociateLabel As Label
        Public Property AssociateLabelText As String
        Public Property AssociateLabelAutoSize As Boolean
        Public Property AssociateLabelHighlightOnFocus As Boolean
        Public Property AssociateLabelPadding As Integer
        Public Property AssociateLabelPosition As TELTANORCaptionlabelPosition

        ' False keeps the selection: keys, the wheel and the drop-down are ignored.
        Public Property Editable As Boolean
            Get
                Return _Editable
            End Get
            Set(value As Boolean)
                If value = _Editable Then Return
                If Not value Then _EditableBackColor = BackColor
                _Editable = value
                BackColor = If(value, _EditableBackColor, BackColorOnUnEditable)
            End Set
        End Property

        Public Sub AddItem(item As Object)
            Items.Add(item)
        End Sub

        Public Sub AddItem(text As String, tag As Object)
            Items.Add(New TELTANORListItem(text, tag))
        End Sub

        Public Sub Clear()
            Items.Clear()
        End Sub

        Public ReadOnly Property List(index As Integer) As Object
            Get
                Return Items(index)
            End Get
        End Property

        Public Function ListItemHasTag(index As Integer) As Boolean
            Dim li As TELTANORListItem = TryCast(Items(index), TELTANORListItem)
            Return li IsNot Nothing AndAlso li.ListItemTag IsNot Nothing
        End Function

        Public ReadOnly Property ListItemTag(index As Integer) As Object
            Get
                Return CType(Items(index), TELTANORListItem).ListItemTag
            End Get
        End Property

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If Not _Editable AndAlso e.KeyCode <> Keys.Tab Then e.SuppressKeyPress = True : e.Handled = True
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            Dim h As HandledMouseEventArgs = TryCast(e, HandledMouseEventArgs)
            If Not _Editable AndAlso h IsNot Nothing Then h.Handled = True Else MyBase.OnMouseWheel(e)
        End Sub

        Protected Overrides Sub OnDropDown(e As EventArgs)
            If Not _Editable Then BeginInvoke(New MethodInvoker(Sub() DroppedDown = False))
            MyBase.OnDropDown(e)
        End Sub

        ' GrowOnGotFocus widens the drop-down list to its longest entry.
        Protected Overrides Sub OnEnter(e As EventArgs)
            If GrowOnGotFocus Then
                Dim w As Integer = Width
                For Each o As Object In Items
                    w = Math.Max(w, TextRenderer.MeasureText(GetItemText(o), Font).Width + SystemInformation.VerticalScrollBarWidth)
                Next
                DropDownWidth = w
            End If
            MyBase.OnEnter(e)
        End Sub
    End Class
End Namespace
