Partial Module modGlobal

    ''' <summary>The name of a district from the district master file; "" when it has none.</summary>
    Public Function GetDistrictName(ByVal district As String) As String
        For Each kvp As KeyValuePair(Of String, IMasterfileRetriever) In _DistrictsDictionary
            With CType(kvp.Value, DISTRICT)
                If Val(.No) = Val(district) AndAlso district.Trim <> "" Then Return Trim(.Name)
            End With
        Next
        Return ""
    End Function

End Module
