''' <summary>Constants of the PERS screens.</summary>
Public Class clsPERSConstants
    ''' <summary>The product name in the form captions.</summary>
    Public Const PROD_NAME As String = "TELTANOR/OASIS"
End Class
