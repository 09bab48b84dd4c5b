''' <summary>
''' Keeps the employees the user viewed last (modGlobal._RecentlyViewedEmployeesMgr); the program
''' reads no member of it yet.
''' </summary>
<Serializable()>
Public Class RecentlyViewedEmployeesManager
End Class
