' District names for the district pickers, and the field-mnemonic table the master-file picker reads.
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

End Module
