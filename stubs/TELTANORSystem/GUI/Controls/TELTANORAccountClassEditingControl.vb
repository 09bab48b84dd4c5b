' Stand-in for the maker's TELTANORAccountClassEditingControl: the grid's account-class editing box; the cell gets
' the account with its field delimiters.
Namespace TELTANORSystem.GUI.Controls
    Public Class TELTANORAccountClassEditingControl
        Inherits DataGridViewTextBoxEditingControl

        Private _FldLen() As Integer = {}
        Private _FldDelimiter() As Char = {}
        Private _FldNumeric() As Boolean = {}

        Public Property AcctTitle As String
        Public Property DataName As String
        Public Property AllowLookUp As Boolean

        Public Property FldCount As Integer
            Get
                Return _FldLen.Length
            End Get
            Set(value As Integer)
                ReDim Preserve _FldLen(value - 1), _FldDelimiter(value - 1), _FldNumeric(value - 1)
            End Set
        End Property

        Public ReadOnly Property FldLen As Integer()
            Get
                Return _FldLen
            End Get
        End Property

        Public ReadOnly Property FldDelimiter As Char()
            Get
                Return _FldDelimiter
            End Get
        End Property

        Public ReadOnly Property FldNumeric As Boolean()
            Get
                Return _FldNumeric
            End Get
        End Property

        Public Sub Setup()
            If FldCount > 0 Then MaxLength = TELTANORAccountClass.FormatAccount("", _FldLen, _FldDelimiter, " "c).Length
        End Sub

        Public Overrides Function GetEditingControlFormattedValue(context As DataGridViewDataErrorContexts) As Object
            If FldCount = 0 Then Return Text
            Dim raw As String = Text
            For Each d As Char In _FldDelimiter
                If d <> ControlChars.NullChar Then raw = raw.Replace(d, "")
            Next
            Return TELTANORAccountClass.FormatAccount(raw, _FldLen, _FldDelimiter, " "c).TrimEnd()
        End Function
    End Class
End Namespace
