''' <summary>
''' Comparers that sort database records for dropdowns.
''' </summary>
Public Class DatabaseObjectsSorter

    ''' <summary>Orders M_RET_SYSTEM records by their code.</summary>
    Public Class RetirementSystemSorterByCode
        Implements IComparer(Of TELTANORSystem.Databases.PERPAY.M_RET_SYSTEM)

        Public Function Compare(x As TELTANORSystem.Databases.PERPAY.M_RET_SYSTEM, y As TELTANORSystem.Databases.PERPAY.M_RET_SYSTEM) As Integer Implements IComparer(Of TELTANORSystem.Databases.PERPAY.M_RET_SYSTEM).Compare
            Return String.Compare(x.MrsCode, y.MrsCode, StringComparison.Ordinal)
        End Function
    End Class

End Class
