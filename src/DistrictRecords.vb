' Keeps one shared table of district rows, each holding a PERPAY.DISTRICT in "DataObject" and an
' "Access" flag, and answers lookups against it. The table must be assigned through the
' DistrictDataSet setter before the lookups find anything. The display-name lookup, the access
' check and the dropdown builder all filter or scan that same shared table. Rows whose DataObject
' does not cast to a district are skipped. Every DistrictDropdown overload funnels into
' GetDistrictList, filling in defaults for the options it lacks.
Imports TELTANORSystem.Databases

Public NotInheritable Class DistrictRecords

  ''' <summary>
  ''' Shared by all instances and starts empty.
  ''' </summary>
  Private Shared _DistrictsDataSet As DataTable = New DataTable("DistrictsDataSet")

  Public Shared Property DistrictDataSet() As DataTable
    Get
      ' Copy duplicates structure and rows, so callers that edit the result leave the shared table
      ' unchanged.
      DistrictDataSet = _DistrictsDataSet.Copy()
    End Get
    Set(ByVal Value As DataTable)
      ' Stores the given reference, so later changes the caller makes to that table are seen by
      ' every lookup.
      _DistrictsDataSet = Value
    End Set
  End Property


#Region " Properties "

    ''' <summary>
    ''' Default property, so indexing an instance with a district number returns its display text.
    ''' </summary>
    Default Public ReadOnly Property DisplayDistrict(ByVal District As String) As String
        Get
            Return DistrictDisplayName(District)
        End Get
    End Property

    Private Function DistrictDisplayName(ByVal District As String) As String

        ' The input comes back unchanged when no matching row holds a district object.
        Dim RetVal As String = District
        ' Doubling single quotes keeps them literal inside the filter expression, e.g. O'X becomes
        ' 'O''X'.
        Dim Filter As String = "No= '" & Replace(District, "'", "''") & "'"

        Dim dv As DataView = New DataView(_DistrictsDataSet, Filter, "No", DataViewRowState.CurrentRows)

        For Each rowView As DataRowView In dv
            Dim j As PERPAY.DISTRICT

            j = Nothing

            Try

                ' A failed cast leaves j as Nothing, so that row is skipped rather than stopping
                ' the loop.
                j = CType(rowView("DataObject"), PERPAY.DISTRICT)

            Catch ex As Exception

            End Try


            If Not IsNothing(j) Then
                ' The first usable match wins; No "05" and Name "North" give "05 - North".
                RetVal = j.No & " - " & j.Name
                Exit For

            End If

        Next

        Return RetVal

    End Function

#End Region

    Public Shared Function HasAccessToDistrict(ByVal District As String) As Boolean

        Dim RetVal As Boolean = False
        Dim DistOnlyStr As String

        Try

            DistOnlyStr = District

            ' A three-character code is cut to its middle two characters, e.g. "A05" becomes "05";
            ' other lengths are matched as given, and a Nothing input fails here and yields False.
            If DistOnlyStr.Length = 3 Then
                DistOnlyStr = Mid(District, 2, 2)
            End If

            Dim Filter As String = "No= '" & Replace(DistOnlyStr, "'", "''") & "'"

            Dim dv As DataView = New DataView(_DistrictsDataSet, Filter, "No", DataViewRowState.CurrentRows)
            For Each rowView As DataRowView In dv

                ' One matching row marked exactly "Y" is enough to grant access.
                If rowView("Access").ToString = "Y" Then
                    RetVal = True

                End If

            Next

        Catch ex As Exception

        End Try

        Return RetVal

    End Function

    Public Shared ReadOnly Property DistrictDropdown(ByVal Year As String,
                                                     ByVal IncludeBlankLine As Boolean,
                                                     ByVal EnforceChgDis As Boolean) As DataTable

        Get
            ' No all-districts row and no override text.
            Return GetDistrictList(Year, IncludeBlankLine, EnforceChgDis, False, "")
        End Get

    End Property


    Public Shared ReadOnly Property DistrictDropdown(ByVal Year As String,
                                                     ByVal IncludeBlankLine As Boolean,
                                                     ByVal EnforceChgDis As Boolean,
                                                     ByVal IncludeAllDist As Boolean) As DataTable

        Get
            Return GetDistrictList(Year, IncludeBlankLine, EnforceChgDis, IncludeAllDist, "")
        End Get

    End Property


    Public Shared ReadOnly Property DistrictDropdown(ByVal Year As String,
                                                     ByVal IncludeBlankLine As Boolean,
                                                     ByVal EnforceChgDis As Boolean,
                                                     ByVal IncludeAllDist As Boolean,
                                                     ByVal OverideAllDistText As String) As DataTable

        Get
            Return GetDistrictList(Year, IncludeBlankLine, EnforceChgDis, IncludeAllDist, OverideAllDistText)
        End Get

    End Property


    Private Shared Function GetDistrictList(ByVal Year As String,
                                            ByVal IncludeBlankLine As Boolean,
                                            ByVal EnforceChgDis As Boolean,
                                            ByVal IncludeAllDist As Boolean,
                                            ByVal OverideAllDistText As String) As DataTable

        Dim DistList As DataTable = New DataTable("DistrictDataSet")
        Dim DistrictCount As Integer = 0

        Try
            DistList.Clear()
            DistList.Columns.Add("No", Type.GetType("System.String"))
            DistList.Columns.Add("Display", Type.GetType("System.String"))

            ' The blank entry is a single space in both columns and is added ahead of the
            ' districts.
            If IncludeBlankLine = True Then
                Dim RowItem As DataRow = DistList.NewRow
                RowItem("No") = " "
                RowItem("Display") = " "
                DistList.Rows.Add(RowItem)
            End If

            For Each DistRow As DataRow In _DistrictsDataSet.Rows

                Dim DataItem As PERPAY.DISTRICT
                DataItem = Nothing

                Try
                    DataItem = CType(DistRow("DataObject"), PERPAY.DISTRICT)

                Catch ex As Exception

                End Try

                If Not IsNothing(DataItem) Then
                    Dim RowItem As DataRow

                    ' When enforcing, TryCast gives Nothing for a non-string Access value, so such
                    ' rows count as no access and are left out.
                    If EnforceChgDis Then

                        Dim HasAccess As Boolean = False

                        Try

                            If TryCast(DistRow("Access"), String) = "Y" Then
                                HasAccess = True

                            End If

                        Catch ex As Exception

                        End Try

                        'have access? Add; else dont
                        If HasAccess Then
                            ' DistrictCount counts only district rows, never the blank line.
                            DistrictCount += 1
                            RowItem = DistList.NewRow
                            ' Numbers are left-padded to two digits, so "5" becomes "05" and
                            ' displays as "05 - North".
                            RowItem("No") = DataItem.No.PadLeft(2, "0")
                            RowItem("Display") = (DataItem.No.PadLeft(2, "0") & " - " & DataItem.Name.Trim)
                            DistList.Rows.Add(RowItem)
                        End If
                    Else

                        DistrictCount += 1
                        RowItem = DistList.NewRow
                        RowItem("No") = DataItem.No.PadLeft(2, "0")
                        RowItem("Display") = (DataItem.No.PadLeft(2, "0") & " - " & DataItem.Name.Trim)
                        DistList.Rows.Add(RowItem)
                    End If

                End If

            Next

        Catch ex As Exception
            ' Any failure while building returns the rows gathered so far, with no sort and no
            ' all-districts row.
            Return DistList
        End Try

        Dim FirstColumnName As String = ""
        Dim SecondColumnName As String = ""

        Dim SortFormatString As String = ""

        FirstColumnName = "Display"
        SecondColumnName = " ASC"
        SortFormatString = "{0} {1}"

        ' This gives "Display  ASC"; only the DefaultView is sorted, and the table's rows keep
        ' their insertion order.
        DistList.DefaultView.Sort = String.Format(SortFormatString, FirstColumnName, SecondColumnName)

        If IncludeAllDist Then
            ' The all-districts row is added only when at least two districts made it into the
            ' list.
            If DistrictCount > 1 Then
                ' ToTable writes the rows out in the sorted view order.
                Dim DistWAllDt As DataTable = DistList.DefaultView.ToTable

                ' Clearing the sort lets the inserted row stay at index 0 instead of being sorted
                ' into place.
                DistWAllDt.DefaultView.Sort = String.Empty

                Dim RowItem As DataRow = DistWAllDt.NewRow
                RowItem("No") = "ALL"
                If OverideAllDistText.Trim() <> "" Then
                    RowItem("Display") = OverideAllDistText.Trim()
                Else
                    RowItem("Display") = "All Districts"

                End If
                ' Goes ahead of the blank line as well, so it is always the first entry.
                DistWAllDt.Rows.InsertAt(RowItem, 0)

                DistList = DistWAllDt.Copy()
            End If
        End If

        Return DistList

    End Function

End Class
