' Stand-in for the framework's core routines (a module: its members are also used unqualified): fixed-width
' field text, form captions, blank tests, two-digit years, HHMMSS times and the debug message box.
Namespace TELTANORSystem.TELTANORNetBase

    Public Module CoreRoutines

        ''' <summary>
        ''' value made exactly length characters wide: zero-filled on the left when padChar is "0"
        ''' (numbers, longer ones keep their rightmost digits), else padded on the right with padChar
        ''' (longer text keeps its leftmost characters). With TruncateOK False a longer value is returned whole.
        ''' </summary>
        Public Function GetFixedLengthString(ByVal value As Object, ByVal length As Integer, Optional ByVal padChar As Char = " "c, Optional ByVal TruncateOK As Boolean = True) As String
            Dim s As String = If(value Is Nothing, "", CStr(value))
            Dim zeroFill As Boolean = (padChar = "0"c)
            If length <= 0 Then Return ""
            If s.Length > length Then
                If Not TruncateOK Then Return s
                Return If(zeroFill, s.Substring(s.Length - length), s.Substring(0, length))
            End If
            Return If(zeroFill, s.PadLeft(length, padChar), s.PadRight(length, padChar))
        End Function

        ''' <summary>Caption "description - district [system]", set only when it changes (callers run it on every paint).</summary>
        Public Sub SetupFormCaption(ByVal form As Form, ByVal description As String, ByVal district As String, ByVal system As String)
            Dim caption As String = Trim(description) & " - " & Trim(district) & " [" & Trim(system) & "]"
            If form.Text <> caption Then form.Text = caption
        End Sub

        ''' <summary>True for Nothing, "" or a string of blanks.</summary>
        Public Function BlankStringValue(ByVal value As String) As Boolean
            Return Len(RTrim(value)) < 1
        End Function

        ''' <summary>A date from eight characters CCYYMMDD; a blank or bad value gives Date.MinValue.</summary>
        Public Function DateFromYrMoDyStr(ByVal value As String) As Date
            Dim d As Date
            If Date.TryParseExact(Trim(value), "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
            Return Date.MinValue
        End Function

        ''' <summary>
        ''' A one- or two-digit year widened to four digits (up to 20 years ahead is this century,
        ''' the rest the last); any other value is returned as given.
        ''' </summary>
        Public Function getFullYear(ByVal value As String) As String
            Dim s As String = Trim(value)
            If s = "" OrElse s.Length > 2 OrElse Not IsNumeric(s) Then Return value
            Dim yy As Integer = CInt(s)
            Dim century As Integer = (Date.Today.Year \ 100) * 100
            If yy > (Date.Today.Year Mod 100) + 20 Then century -= 100
            Return (century + yy).ToString("0000")
        End Function

        ''' <summary>Shows an error text in a message box, only while a debugger is attached.</summary>
        Public Sub DebuggerDotNetBox(ByVal text As String)
            If Diagnostics.Debugger.IsAttached Then MessageBox.Show(text, "Debug")
        End Sub

        ''' <summary>An HHMMSS (or HHMMSSFF) time as "2:30:05 PM", or "2:30 PM" without seconds; 0 gives "".</summary>
        Public Function HPTimetoStr(ByVal time As Integer, Optional ByVal includeSeconds As Boolean = True) As String
            If time <= 0 Then Return ""
            If time >= 1000000 Then time \= 100
            Dim t As New Date(1, 1, 1, (time \ 10000) Mod 24, (time \ 100) Mod 100 Mod 60, time Mod 100 Mod 60)
            Return t.ToString(If(includeSeconds, "h:mm:ss tt", "h:mm tt"), Globalization.CultureInfo.InvariantCulture)
        End Function
    End Module
End Namespace
