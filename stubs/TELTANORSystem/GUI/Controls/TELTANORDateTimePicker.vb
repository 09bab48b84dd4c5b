' Stand-in for the maker's TELTANORDateTimePicker: a DateTimePicker that can show no date (DateOnScreen is then ZERO_DATE).
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Namespace TELTANORSystem.GUI.Controls
    Public Class TELTANORDateTimePicker
        Inherits DateTimePicker

        Public Const ZERO_DATE As Date = #12/31/1899#

        Private _Blank As Boolean
        Private _Format As DateTimePickerFormat
        Private _CustomFormat As String
        Private _Style As TELTANORDatePickerStyle

        Public Property DateTimeFormat As TELTANORDateTimeFormat
        Public Property DateOnError As TELTANORDateOnErrorSpecs
        Public Property BackColorOnUnEditable As Color = Color.LemonChiffon
        Public Property HasAssociateLabel As Boolean
        Public Property AssociateLabel As Label
        Public Property AssociateLabelText As String
        Public Property AssociateLabelAutoSize As Boolean
        Public Property AssociateLabelHighlightOnFocus As Boolean
        Public Property AssociateLabelPadding As Integer
        Public Property AssociateLabelPosition As TELTANORCaptionlabelPosition

        ' UpDown shows spin buttons instead of the drop-down calendar.
        Public Property Style As TELTANORDatePickerStyle
            Get
                Return _Style
            End Get
            Set(value As TELTANORDatePickerStyle)
                _Style = value
                ShowUpDown = value = TELTANORDatePickerStyle.UpDown
            End Set
        End Property

        Public Property Editable As Boolean
            Get
                Return Enabled
            End Get
            Set(value As Boolean)
                Enabled = value
            End Set
        End Property

        ' The text part of the picker.
        Public ReadOnly Property MaskedTB As Control
            Get
                Return Me
            End Get
        End Property

        ' Blanks the picker until a date is picked or set.
        Public Sub ClearDate()
            If _Blank Then Return
            _Format = Format
            _CustomFormat = CustomFormat
            _Blank = True
            Format = DateTimePickerFormat.Custom
            CustomFormat = " "
        End Sub

        Private Sub ShowDate()
            If Not _Blank Then Return
            _Blank = False
            Format = _Format
            CustomFormat = _CustomFormat
        End Sub

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            ShowDate()
            MyBase.OnValueChanged(e)
        End Sub

        ' The date shown, or ZERO_DATE when blank; setting ZERO_DATE (or earlier) blanks it.
        Public Property DateOnScreen As Date
            Get
                Return If(_Blank, ZERO_DATE, Value.Date)
            End Get
            Set(value As Date)
                If value <= ZERO_DATE Then
                    ClearDate()
                Else
                    Me.Value = value
                    ShowDate()
                End If
            End Set
        End Property

        ' The text of the date shown (in DateTimeFormat), or Nothing when blank.
        Public ReadOnly Property ValueOnScreen As String
            Get
                If _Blank Then Return Nothing
                Return Value.ToString(If(DateTimeFormat = TELTANORDateTimeFormat.UseCustomFormat, CustomFormat, {"MM/dd/yyyy", "yyyyMMdd", "dd/MM/yyyy"}(DateTimeFormat)), Globalization.CultureInfo.InvariantCulture)
            End Get
        End Property
    End Class
End Namespace
