' Stand-in for the framework's ZIP code: five digits and the optional four-digit extension.
Namespace TELTANORSystem

    Public Class ZipCode
        Public ReadOnly Zip5 As String
        Public ReadOnly Plus4 As String

        ''' <summary>Takes "12345", "123456789" or "12345-6789"; characters other than digits are dropped.</summary>
        Public Sub New(ByVal value As String)
            Dim digits As String = New String(If(value, "").Where(Function(c) Char.IsDigit(c)).ToArray())
            Zip5 = Left(digits, 5)
            Plus4 = If(digits.Length > 5, Mid(digits, 6, 4), "")
        End Sub

        ''' <summary>"12345-6789", or "12345" without an extension.</summary>
        Public Overrides Function ToString() As String
            Return If(Plus4 = "", Zip5, Zip5 & "-" & Plus4)
        End Function
    End Class
End Namespace
