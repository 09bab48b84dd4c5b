Namespace TELTANORNetConstants

    ''' <summary>Kinds of employee search request beyond EMP_SEARCH_TYPE: Reset sends only the search header.</summary>
    Public Enum SearchTypes
        Reset = 3
    End Enum
End Namespace
