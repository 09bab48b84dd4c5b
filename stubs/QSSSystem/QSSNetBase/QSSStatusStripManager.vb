' Stand-in for the maker's QSSStatusStripManager: TELTANORStatusStripManager taking the QSS framework's enums.
Imports QSSSystem.ConstantsAndStructures.QSSEnumerations

Namespace QSSSystem.QSSNetBase
    Public Class QSSStatusStripManager
        Inherits TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

        Public Sub New(frm As Form)
            MyBase.New(frm)
        End Sub

        Public Overloads Sub SetUpStatusStrips(bolShowMessagePanel As Boolean, bolShowProgressbarPanel As Boolean, bolShowDirtyPanel As Boolean, bolShowModePanel As Boolean, bolShowUserNamePanel As Boolean, bolShowCurrentDatePanel As Boolean, bolShowCurrentTimePanel As Boolean, bolShowRecordNumberPanel As Boolean, bolShowDatabaseModePanel As Boolean, SSMode As QSSStatusStripMode, InitialMode As DATA_FORM_MODE)
            BuildStrips(bolShowMessagePanel, bolShowModePanel, bolShowUserNamePanel, bolShowCurrentDatePanel, bolShowDatabaseModePanel, InitialMode.ToString())
        End Sub

        ' Shows msg in the message panel of the status strip on frm, if it has one.
        Public Overloads Shared Sub setStatusMessage(frm As Form, msg As String)
            For Each c As Control In frm.Controls
                Dim strip As StatusStrip = TryCast(c, StatusStrip)
                If strip IsNot Nothing AndAlso strip.Items.ContainsKey("MessagePanel") Then strip.Items("MessagePanel").Text = msg
            Next
        End Sub
    End Class
End Namespace
