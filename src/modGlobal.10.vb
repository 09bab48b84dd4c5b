Partial Module modGlobal

    ''' <summary>
    ''' The name of a district from the district dictionary ("1", "01" or "001" alike); blank when the
    ''' district is unknown.
    ''' </summary>
    Friend Function GetDistrictName(ByVal di As String) As String
        Dim key As String = Trim(di)
        If IsNumeric(key) Then key = CInt(key).ToString("00")
        If _DistrictsDictionary Is Nothing OrElse Not _DistrictsDictionary.ContainsKey(key) Then Return ""
        Return Trim(CType(_DistrictsDictionary(key), TELTANORSystem.Databases.PERPAY.DISTRICT).Name)
    End Function
End Module
