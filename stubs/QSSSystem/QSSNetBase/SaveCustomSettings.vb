Imports T = TELTANORSystem.TELTANORNetBase.SaveCustomSettings

' Stand-in for the QSS framework's form and grid settings (a module: its members are also used
' unqualified): the TELTANOR ones under the QSS name.
Namespace QSSSystem.QSSNetBase

    Public Module SaveCustomSettings

        Public Sub LoadFormSettings(ByVal form As Form, ByVal defaultWidth As Integer, ByVal defaultHeight As Integer, ByVal suffix As String)
            T.LoadFormSettings(form, defaultWidth, defaultHeight, suffix)
        End Sub

        Public Sub SaveFormSettings(ByVal form As Form, ByVal suffix As String)
            T.SaveFormSettings(form, suffix)
        End Sub

        Public Sub LoadGridSettings(ByVal grid As DataGridView, ByVal widths As Boolean, ByVal order As Boolean, ByVal sort As Boolean, ByVal name As String)
            T.LoadGridSettings(grid, widths, order, sort, name)
        End Sub

        Public Sub SaveGridSettings(ByVal grid As DataGridView, ByVal widths As Boolean, ByVal order As Boolean, ByVal sort As Boolean, ByVal name As String)
            T.SaveGridSettings(grid, widths, order, sort, name)
        End Sub
    End Module
End Namespace
