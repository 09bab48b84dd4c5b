Imports T = TELTANORSystem.TELTANORNetBase.CoreRoutines

' Stand-in for the QSS framework's core routines (a module: its members are also used unqualified):
' the TELTANOR ones under the QSS name, and the QSS date text.
Namespace QSSSystem.QSSNetBase

    Public Module CoreRoutines

        Public Function GetFixedLengthString(ByVal value As Object, ByVal length As Integer, Optional ByVal padChar As Char = " "c, Optional ByVal TruncateOK As Boolean = True) As String
            Return T.GetFixedLengthString(value, length, padChar, TruncateOK)
        End Function

        Public Sub SetupFormCaption(ByVal form As Form, ByVal description As String, ByVal district As String, ByVal system As String)
            T.SetupFormCaption(form, description, district, system)
        End Sub

        Public Function BlankStringValue(ByVal value As String) As Boolean
            Return T.BlankStringValue(value)
        End Function

        Public Function getFullYear(ByVal value As String) As String
            Return T.getFullYear(value)
        End Function

        ''' <summary>A date as "MM/dd/yyyy" (with " HH:mm:ss" when includeTime); an unset date (1900 or before) gives "".</summary>
        Public Function FormatQSSDateString(ByVal value As Date, Optional ByVal includeTime As Boolean = False) As String
            If value <= #1/1/1900# Then Return ""
            Return value.ToString(If(includeTime, "MM/dd/yyyy HH:mm:ss", "MM/dd/yyyy"), Globalization.CultureInfo.InvariantCulture)
        End Function
    End Module
End Namespace
