Option Strict Off
Option Explicit On

Partial Module modGlobal

    ' Description: Returns true when a nullable date (web API records) is Nothing or a zero date.
    '
    ' Overload: The method is overloaded.
    '
    '***********************************************************************************
    Public Function isZeroDate(ByVal myDate As Date?) As Boolean
        Return Not myDate.HasValue OrElse isZeroDate(myDate.Value)
    End Function

End Module
