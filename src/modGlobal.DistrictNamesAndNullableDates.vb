Option Strict Off
Option Explicit On

' District names for the district pickers, the field-mnemonic table the master-file picker reads,
' and the zero-date check of the web API's nullable dates.
Partial Module modGlobal

    ''' <summary>
    ''' Field mnemonics for the "field mnemonics" picker; Nothing until a screen builds it.
    ''' </summary>
    Friend _dtM_Field_Master As DataTable

    ''' <summary>
    ''' Returns the name of district di ("7", "07" or "007") from _DistrictsDictionary, or "" if unknown.
    ''' </summary>
    Friend Function GetDistrictName(ByVal di As String) As String
        Dim key As String = Trim(di)
        If IsNumeric(key) Then key = CInt(key).ToString.PadLeft(2, "0"c)
        If Not _DistrictsDictionary.ContainsKey(key) Then Return ""
        Return CType(_DistrictsDictionary(key), TELTANORSystem.Databases.PERPAY.DISTRICT).Name.TrimEnd
    End Function

    ' Description: Returns true when a nullable date (web API records) is Nothing or a zero date.
    '
    ' Overload: The method is overloaded.
    '
    '***********************************************************************************
    Public Function isZeroDate(ByVal myDate As Date?) As Boolean
        Return Not myDate.HasValue OrElse isZeroDate(myDate.Value)
    End Function

End Module
