''' <summary>
''' Comparers that put database objects in order for lists and dropdowns.
''' </summary>
Public Class DatabaseObjectsSorter

    ''' <summary>Orders retirement systems by their code, numerically where both codes are numbers.</summary>
    Public Class RetirementSystemSorterByCode
        Implements IComparer(Of TELTANORSystem.Databases.PERPAY.M_RET_SYSTEM)

        Public Function Compare(ByVal x As TELTANORSystem.Databases.PERPAY.M_RET_SYSTEM, ByVal y As TELTANORSystem.Databases.PERPAY.M_RET_SYSTEM) As Integer Implements IComparer(Of TELTANORSystem.Databases.PERPAY.M_RET_SYSTEM).Compare
            Dim a As String = Trim(x.MrsCode), b As String = Trim(y.MrsCode)
            If IsNumeric(a) AndAlso IsNumeric(b) Then Return CInt(a).CompareTo(CInt(b))
            Return String.Compare(a, b, StringComparison.Ordinal)
        End Function
    End Class

End Class
