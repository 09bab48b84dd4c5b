' Stand-in for the maker's TELTANORStatusStripManager: puts two status strips at the foot of a form (message, progress
' bar and data-access mode above; user-security text, form mode, user and date below) and drives them.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Namespace TELTANORSystem.TELTANORNetBase
    Public Class TELTANORStatusStripManager
        Private ReadOnly _Form As Form
        Private ReadOnly _ModePanel As New ToolStripStatusLabel()
        Private ReadOnly _UserPanel As New ToolStripStatusLabel()
        Private ReadOnly _DatePanel As New ToolStripStatusLabel()

        Public ReadOnly Property UpperStatusStrip As New StatusStrip() With {.SizingGrip = False}
        Public ReadOnly Property LowerStatusStrip As New StatusStrip()
        Public ReadOnly Property MessagePanel As New ToolStripStatusLabel() With {.Name = "MessagePanel", .Spring = True, .TextAlign = ContentAlignment.MiddleLeft}
        Public ReadOnly Property ProgressbarPanel As New ToolStripProgressBar() With {.Visible = False}
        Public ReadOnly Property DataAccessModePanel As New ToolStripStatusLabel()
        Public ReadOnly Property UsersecPanel As New ToolStripStatusLabel() With {.Spring = True, .TextAlign = ContentAlignment.MiddleLeft}

        Public Sub New(frm As Form)
            _Form = frm
        End Sub

        Public Sub New(frm As Form, SSMode As TELTANORStatusStripMode, InitialMode As DATA_FORM_MODE)
            Me.New(frm)
            SetUpStatusStrips(True, True, True, True, True, True, True, True, True, SSMode, InitialMode)
        End Sub

        ' Callers name either the panels (bolShow...) or the modes the form allows (Allow..., StartingMode, DataFormMode).
        Public Sub SetUpStatusStrips(Optional bolShowMessagePanel As Boolean = True, Optional bolShowProgressbarPanel As Boolean = True, Optional bolShowDirtyPanel As Boolean = True, Optional bolShowModePanel As Boolean = True, Optional bolShowUserNamePanel As Boolean = True, Optional bolShowCurrentDatePanel As Boolean = True, Optional bolShowCurrentTimePanel As Boolean = True, Optional bolShowRecordNumberPanel As Boolean = True, Optional bolShowDatabaseModePanel As Boolean = True, Optional SSMode As TELTANORStatusStripMode = TELTANORStatusStripMode.Standard, Optional InitialMode As DATA_FORM_MODE = DATA_FORM_MODE.NONE,
                                     Optional AllowDeleteMode As Boolean = True, Optional AllowDuplicateMode As Boolean = True, Optional AllowSaveMode As Boolean = True, Optional AllowSearchMode As Boolean = True, Optional AllowViewMode As Boolean = True, Optional AllowInsertMode As Boolean = True, Optional AllowPrintMode As Boolean = True, Optional AllowChangeMode As Boolean = True, Optional AllowCopyMode As Boolean = True, Optional StartingMode As TELTANORStatusStripMode = TELTANORStatusStripMode.Standard, Optional DataFormMode As DATA_FORM_MODE = DATA_FORM_MODE.NONE)
            BuildStrips(bolShowMessagePanel, bolShowModePanel, bolShowUserNamePanel, bolShowCurrentDatePanel, bolShowDatabaseModePanel, If(DataFormMode <> DATA_FORM_MODE.NONE, DataFormMode, InitialMode).ToString())
        End Sub

        ' The progress bar starts hidden; forms show it while they work.
        Protected Sub BuildStrips(showMessage As Boolean, showMode As Boolean, showUser As Boolean, showDate As Boolean, showDatabaseMode As Boolean, modeText As String)
            UpperStatusStrip.Items.Clear()
            UpperStatusStrip.Items.AddRange(New ToolStripItem() {MessagePanel, ProgressbarPanel, DataAccessModePanel})
            MessagePanel.Visible = showMessage
            DataAccessModePanel.Visible = showDatabaseMode
            _ModePanel.Text = modeText
            _ModePanel.Visible = showMode
            _UserPanel.Text = TELTANORClass.UserName
            _UserPanel.Visible = showUser
            _DatePanel.Text = Date.Today.ToShortDateString()
            _DatePanel.Visible = showDate
            LowerStatusStrip.Items.Clear()
            LowerStatusStrip.Items.AddRange(New ToolStripItem() {UsersecPanel, _ModePanel, _UserPanel, _DatePanel})
            If UpperStatusStrip.Parent Is Nothing Then _Form.Controls.AddRange(New Control() {UpperStatusStrip, LowerStatusStrip})
        End Sub

        ' The colours and font, when given, style the message.
        Public Sub setStatusMessage(msg As String, Optional pForeColor As Color = Nothing, Optional pBackColor As Color = Nothing, Optional pFont As Font = Nothing)
            ShowText(MessagePanel, msg, pForeColor, pBackColor, pFont)
        End Sub

        Public Function getStatusMessage() As String
            Return MessagePanel.Text
        End Function

        Public Sub clearStatusMessage()
            MessagePanel.Text = ""
        End Sub

        Public Sub setUsersecString(msg As String, Optional pForeColor As Color = Nothing, Optional pBackColor As Color = Nothing, Optional pFont As Font = Nothing)
            ShowText(UsersecPanel, msg, pForeColor, pBackColor, pFont)
        End Sub

        Private Shared Sub ShowText(panel As ToolStripStatusLabel, msg As String, foreColor As Color, backColor As Color, font As Font)
            panel.Text = msg
            If Not foreColor.IsEmpty Then panel.ForeColor = foreColor
            If Not backColor.IsEmpty Then panel.BackColor = backColor
            If font IsNot Nothing Then panel.Font = font
        End Sub
    End Class
End Namespace
