' Keeps a shared lookup of region records keyed by two-letter code, turns a code into its full
' name and short name, and reformats text so each word starts with a capital.
' FillCountryStatesDictionary creates the module-level _CountryStateDictionary if it is Nothing,
' empties it, then adds a fixed list of M_COUNTRY_STATE records. GetStateTitle reads that same
' dictionary and fills it itself the first time, when it is Nothing or empty, so callers need not
' call the fill routine first. NameCaps uses no shared state and works on its argument alone.
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.TELTANORNetBase

Partial Module modGlobal


    ''' <summary>
    ''' Rebuilds the dictionary from scratch on every call, so after it returns the dictionary holds
    ''' exactly the records listed below, keyed by their Code. Each record is built into the one
    ''' STATE variable and added before STATE is pointed at a new instance, so every entry is a
    ''' separate object. Dictionary.Add throws ArgumentException on a repeated key, so any new
    ''' record needs a Code that no other entry uses.
    ''' </summary>
    Public Sub FillCountryStatesDictionary()
        ' Lazy creation lets this routine serve both as first-time setup and as a later reload.
        If _CountryStateDictionary Is Nothing Then
            _CountryStateDictionary = New Dictionary(Of String, IMasterfileRetriever)
        End If
        ' Clearing before the adds keeps repeated calls from throwing on keys already present. It
        ' also drops anything added to the shared dictionary since the last fill.
        _CountryStateDictionary.Clear()
        ' VB date literals are always read as month/day/year whatever the locale, so #2/9/1998# is
        ' 9 February 1998. AuditTime 0000 is just the integer 0. Kind is "ST" on every record
        ' except the US entry.
        Dim STATE As New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "AK", .Kind = "ST", .Name = "ALASKA", .NameAbbr = "ALASKA"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #3/6/2009#, .AuditId = "USR1", .AuditTime = 10535999, .Code = "AL", .Kind = "ST", .Name = "ALABAMA", .NameAbbr = "ALABAMA"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "AP", .Kind = "ST", .Name = "AP", .NameAbbr = "AP"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "AR", .Kind = "ST", .Name = "ARKANSAS", .NameAbbr = "ARKANSAS"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "AS", .Kind = "ST", .Name = "AMERICAN SAMOA", .NameAbbr = "SAMOA"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "AZ", .Kind = "ST", .Name = "ARIZONA", .NameAbbr = "AZ"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #7/20/2001#, .AuditId = "USR2", .AuditTime = 11035500, .Code = "CA", .Kind = "ST", .Name = "CALIFORNIA", .NameAbbr = "CA"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "CO", .Kind = "ST", .Name = "COLORADO", .NameAbbr = "COLORADO"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "CT", .Kind = "ST", .Name = "CONNECTICUT", .NameAbbr = "CONN"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "DC", .Kind = "ST", .Name = "DISTRICT OF COLUMBIA", .NameAbbr = "DC"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "DE", .Kind = "ST", .Name = "DELAWARE", .NameAbbr = "DELAWARE"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "FL", .Kind = "ST", .Name = "FLORIDA", .NameAbbr = "FLORIDA"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "GA", .Kind = "ST", .Name = "GEORGIA", .NameAbbr = "GEORGIA"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "GU", .Kind = "ST", .Name = "GUAM", .NameAbbr = "GUAM"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "HI", .Kind = "ST", .Name = "HAWAII", .NameAbbr = "HI"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "IA", .Kind = "ST", .Name = "IOWA", .NameAbbr = "IA"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "ID", .Kind = "ST", .Name = "IDAHO", .NameAbbr = "IDAHO"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "IL", .Kind = "ST", .Name = "ILLINOIS", .NameAbbr = "ILLINOIS"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "IN", .Kind = "ST", .Name = "INDIANA", .NameAbbr = "INDIANA"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "KS", .Kind = "ST", .Name = "KANSAS", .NameAbbr = "KANSAS"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "KY", .Kind = "ST", .Name = "KENTUCKY", .NameAbbr = "KENTUCKY"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "LA", .Kind = "ST", .Name = "LOUISIANA", .NameAbbr = "LOUISANA"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "MA", .Kind = "ST", .Name = "MASSACHUSETTS", .NameAbbr = "MASS"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "MD", .Kind = "ST", .Name = "MARYLAND", .NameAbbr = "MARYLAND"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "ME", .Kind = "ST", .Name = "MAINE", .NameAbbr = "MAINE"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        ' This entry and the XX entry at the end carry catch-all names rather than a single place.
        ' Lookups still treat them as ordinary codes.
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "MF", .Kind = "ST", .Name = "ANY STATE/COUNTRY", .NameAbbr = "ANY/STAT"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "MI", .Kind = "ST", .Name = "MICHIGAN", .NameAbbr = "MICH"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "MN", .Kind = "ST", .Name = "MINNESOTA", .NameAbbr = "MINN"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "MO", .Kind = "ST", .Name = "MISSOURI", .NameAbbr = "MISSOURI"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "MS", .Kind = "ST", .Name = "MISSISSIPPI", .NameAbbr = "MISS"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "MT", .Kind = "ST", .Name = "MONTANA", .NameAbbr = "MONTANA"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "NC", .Kind = "ST", .Name = "NORTH CAROLINA", .NameAbbr = "NO CAROL"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "ND", .Kind = "ST", .Name = "NORTH DAKOTA", .NameAbbr = "N DAKOTA"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "NE", .Kind = "ST", .Name = "NEBRASKA", .NameAbbr = "NEBRASKA"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "NH", .Kind = "ST", .Name = "NEW HAMPSHIRE", .NameAbbr = "N HAMPSH"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "NJ", .Kind = "ST", .Name = "NEW JERSEY", .NameAbbr = "N JERSEY"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "NM", .Kind = "ST", .Name = "NEW MEXICO", .NameAbbr = "NM"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "NV", .Kind = "ST", .Name = "NEVADA", .NameAbbr = "NV"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "NY", .Kind = "ST", .Name = "NEW YORK", .NameAbbr = "NEW YORK"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "OH", .Kind = "ST", .Name = "OHIO", .NameAbbr = "OHIO"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "OK", .Kind = "ST", .Name = "OKLAHOMA", .NameAbbr = "OKLA"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "OR", .Kind = "ST", .Name = "OREGON", .NameAbbr = "OR"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "PA", .Kind = "ST", .Name = "PENNSYLVANNIA", .NameAbbr = "PENN"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "PR", .Kind = "ST", .Name = "PUERTO RICO", .NameAbbr = "P RICO"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "RI", .Kind = "ST", .Name = "RHODE ISLAND", .NameAbbr = "RHODE IS"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "SC", .Kind = "ST", .Name = "SOUTH CAROLINA", .NameAbbr = "SO CAROL"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "SD", .Kind = "ST", .Name = "SOUTH DAKOTA", .NameAbbr = "S DAKOTA"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        ' The Name here is stored in mixed case, unlike the other records. GetStateTitle returns
        ' Name exactly as stored.
        STATE = New M_COUNTRY_STATE With {.AuditDate = #10/29/2010#, .AuditId = "USR1", .AuditTime = 13483131, .Code = "TL", .Kind = "ST", .Name = "Triceretops Land", .NameAbbr = "TL"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "TN", .Kind = "ST", .Name = "TENNESSEE", .NameAbbr = "TENN"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "TT", .Kind = "ST", .Name = "FED STATES OF MICRONESIA", .NameAbbr = "MICRONES"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "TX", .Kind = "ST", .Name = "TEXAS", .NameAbbr = "TX"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        ' This is the only record with Kind "CO". "CO" also appears as a Code, for Colorado; Kind
        ' and Code are separate fields, so the two do not collide.
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "US", .Kind = "CO", .Name = "UNITED STATES OF AMERICA", .NameAbbr = "USA"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "UT", .Kind = "ST", .Name = "UTAH", .NameAbbr = "UT"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "VA", .Kind = "ST", .Name = "VIRGINIA", .NameAbbr = "VIRGINIA"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "VI", .Kind = "ST", .Name = "VIRGIN ISLANDS", .NameAbbr = "VIRGIN I"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "VT", .Kind = "ST", .Name = "VERMONT", .NameAbbr = "VERMONT"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "WA", .Kind = "ST", .Name = "WASHINGTON", .NameAbbr = "WA"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "WI", .Kind = "ST", .Name = "WISCONSIN", .NameAbbr = "WIS"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "WV", .Kind = "ST", .Name = "WEST VIRGINIA", .NameAbbr = "W VIRGIN"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "WY", .Kind = "ST", .Name = "WYOMING", .NameAbbr = "WYOMING"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
        ' XX is added last. Dictionary enumeration order is not guaranteed by the type, so nothing
        ' should depend on entry position.
        STATE = New M_COUNTRY_STATE With {.AuditDate = #2/9/1998#, .AuditId = "HCNV", .AuditTime = 0000, .Code = "XX", .Kind = "ST", .Name = "ANY-STATE/COUNTRY", .NameAbbr = "ANYST/CO"}
        _CountryStateDictionary.Add(STATE.Code, STATE)
    End Sub

    ''' <summary>
    ''' Returns the full Name for a code and passes its NameAbbr back through the ByRef argument.
    ''' For example, "CT" returns "CONNECTICUT" and sets NameAbbrOut to "CONN". The match is on
    ''' Code, so a full name such as "TEXAS" does not match any record.
    ''' </summary>
    Public Function GetStateTitle(State2LetterCode As String, Optional ByRef NameAbbrOut As String = "") As String
        ' A Count of 0 means Nothing was filled yet or the dictionary was cleared. Either way a
        ' fill runs, so the lookup never scans an empty table.
        If _CountryStateDictionary Is Nothing OrElse
                _CountryStateDictionary.Count = 0 Then
            FillCountryStatesDictionary()
        End If
        ' Scans every entry and compares each record's Code, rather than indexing by key. Because
        ' the fill uses Code as the key, both approaches find the same record. Each lookup costs
        ' one pass over at most all entries.
        For Each _KVP As KeyValuePair(Of String, IMasterfileRetriever) In _CountryStateDictionary
            Dim _Item As IMasterfileRetriever = _KVP.Value
            ' Assigning the interface value to an M_COUNTRY_STATE variable is an implicit
            ' narrowing conversion. It works because every value FillCountryStatesDictionary adds
            ' is an M_COUNTRY_STATE. A value of any other class implementing IMasterfileRetriever
            ' would raise InvalidCastException here.
            Dim _State As M_COUNTRY_STATE = _Item
            If _State.Code = State2LetterCode Then
                ' The short name is written before returning, so on a match both outputs describe
                ' the same record.
                NameAbbrOut = _State.NameAbbr
                Return _State.Name
            End If
        Next
        ' An unknown code, or Nothing, gives an empty string. In that case NameAbbrOut is left
        ' unchanged, keeping whatever the caller passed in, or "" when the argument was omitted.
        ' Callers should test the return value, not NameAbbrOut, to tell whether a match was
        ' found.
        Return ""
    End Function

    ''' <summary>
    ''' Trims outer blanks, lowercases everything, then capitalizes the first character of each
    ''' space-separated piece. For example, "  new YORK " becomes "new york", splits into "new" and
    ''' "york", and comes back as "New York".
    ''' </summary>
    Public Function NameCaps(value As String) As String
        ' Splitting on a single space means a run of spaces yields empty pieces: "new  york"
        ' splits into "new", "", "york". Tabs and other whitespace are not separators and stay
        ' inside a piece. A Nothing or empty value trims to "", and Split returns one empty piece,
        ' so the result is "".
        Dim theText() As String = Split(LCase$(Trim(value)), " ")
        For i As Integer = 0 To theText.Length - 1
            ' Mid returns "" when its start is past the end of the string, so empty pieces stay
            ' empty instead of raising. One-letter pieces just get uppercased. Only the first
            ' character is capitalized, so "o'neil" becomes "O'neil" and "mcdonald" becomes
            ' "Mcdonald".
            theText(i) = Mid(theText(i), 1, 1).ToUpper & Mid(theText(i), 2).ToLower
        Next i
        ' Rejoining with single spaces puts back one space per split point. Because the empty
        ' pieces are kept, inner runs of spaces keep their original length, as in "New  York".
        Return String.Join(" ", theText)
    End Function

End Module
