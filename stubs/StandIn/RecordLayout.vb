Imports System.Reflection

' The one way the record stand-ins read and write their fixed-width fields. A record stub names its
' fields and widths in order ("Ssn 9, Name 30, Amount 9.2, BirthDate 8"): strings are padded, numbers
' zero-filled (".2" implies two decimals, a leading "-" a trailing sign), dates CCYYMMDD. An array field
' "Codes 2*8" takes eight elements of its element type, each as a field of width 2.
Namespace StandIn

    Public Class RecordLayout

        Private Class Field
            Public Info As FieldInfo
            Public Type As Type
            Public Width As Integer
            Public Decimals As Integer
            Public Count As Integer
        End Class

        Private _Fields As New List(Of Field)
        Public ReadOnly Size As Integer

        Public Sub New(ByVal recordType As Type, ByVal spec As String)
            For Each part As String In spec.Split(","c)
                Dim p() As String = part.Trim.Split(" "c)
                Dim f As New Field
                f.Info = recordType.GetField(p(0), BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance)
                If f.Info Is Nothing Then Throw New ArgumentException(recordType.Name & " has no field " & p(0))
                Dim c() As String = p(1).Split("*"c)
                Dim w() As String = c(0).Split("."c)
                f.Width = CInt(w(0))
                f.Decimals = If(w.Length > 1, CInt(w(1)), 0)
                f.Count = If(c.Length > 1, CInt(c(1)), 0)
                f.Type = If(f.Count > 0, f.Info.FieldType.GetElementType, f.Info.FieldType)
                _Fields.Add(f)
                Size += f.Width * Math.Max(f.Count, 1)
            Next
        End Sub

        ''' <summary>Fills the (boxed) record from s; a short s leaves its missing fields blank.</summary>
        Public Function Parse(Of T)(ByVal s As String) As T
            Dim o As ValueType = CType(Activator.CreateInstance(GetType(T)), ValueType)
            Dim text As String = If(s, "").PadRight(Size)
            Dim pos As Integer = 0
            For Each f As Field In _Fields
                Dim a As Array = Array.CreateInstance(f.Type, Math.Max(f.Count, 1))
                For i As Integer = 0 To a.Length - 1
                    a.SetValue(FromText(text.Substring(pos, f.Width), f), i)
                    pos += f.Width
                Next
                f.Info.SetValue(o, If(f.Count > 0, a, a.GetValue(0)))
            Next
            Return CType(CObj(o), T)
        End Function

        Public Function Format(ByVal record As Object) As String
            Dim sb As New System.Text.StringBuilder(Size)
            For Each f As Field In _Fields
                Dim v As Object = f.Info.GetValue(record)
                If f.Count = 0 Then sb.Append(ToText(v, f)) : Continue For
                Dim a As Array = CType(v, Array)
                For i As Integer = 0 To f.Count - 1
                    sb.Append(ToText(If(a IsNot Nothing AndAlso i < a.Length, a.GetValue(i), Nothing), f))
                Next
            Next
            Return sb.ToString
        End Function

        Private Shared Function FromText(ByVal s As String, ByVal f As Field) As Object
            Dim t As Type = f.Type
            If t Is GetType(String) Then Return s
            If t Is GetType(Char) Then Return If(s = "", " "c, s(0))
            If t Is GetType(Date) Then
                Dim d As Date
                If Date.TryParseExact(s.Trim, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
                Return Date.MinValue
            End If
            If t Is GetType(Boolean) Then Return s.Trim = "Y" OrElse s.Trim = "1"
            Dim v As Decimal = 0
            Dim n As String = s.Trim
            Dim negative As Boolean = n.EndsWith("-") OrElse n.StartsWith("-")
            n = n.Trim("-"c, "+"c).Trim
            If n <> "" AndAlso Decimal.TryParse(n, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, v) Then
                If f.Decimals > 0 AndAlso Not n.Contains(".") Then v = v / CDec(10 ^ f.Decimals)
            End If
            If negative Then v = -v
            Return Convert.ChangeType(v, t)
        End Function

        Private Shared Function ToText(ByVal value As Object, ByVal f As Field) As String
            Dim t As Type = f.Type
            If t Is GetType(String) OrElse t Is GetType(Char) Then
                Dim s As String = If(value Is Nothing, "", value.ToString())
                Return s.PadRight(f.Width).Substring(0, f.Width)
            End If
            If t Is GetType(Date) Then
                Dim d As Date = CDate(value)
                Return If(d = Date.MinValue, Space(f.Width), d.ToString("yyyyMMdd").PadRight(f.Width).Substring(0, f.Width))
            End If
            If t Is GetType(Boolean) Then Return If(CBool(value), "Y", "N").PadRight(f.Width)
            Dim v As Decimal = Convert.ToDecimal(value)
            Dim digits As String = Math.Round(Math.Abs(v) * CDec(10 ^ f.Decimals)).ToString("0")
            Dim width As Integer = If(v < 0, f.Width - 1, f.Width)
            digits = digits.PadLeft(width, "0"c)
            digits = digits.Substring(digits.Length - width)
            Return If(v < 0, digits & "-", digits)
        End Function
    End Class
End Namespace
