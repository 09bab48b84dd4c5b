Option Explicit On
Option Strict On

Imports TELTANORSystem.TELTANORNetBase
Imports System.Environment

Public Class frmRetMasterInfo

    Private _SSManager As TELTANORStatusStripManager   'Status Strip Manager
    Private _MyLinkNode As LinkNode         'Link node for this window

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        _SSManager = New TELTANORStatusStripManager(Me, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.UnifiedStatus, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DATA_ENTRY_MODE)

        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.UnifiedStatus, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DATA_ENTRY_MODE)

    End Sub

    Private Sub frmRetMasterInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetupIcons()
    End Sub

    Private Sub SetupIcons()

        tsmClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tsbClose.Image = tsmClose.Image

        ' The tooltip is built from the menu item, e.g. "Close [F12]", so it follows any change to
        ' the menu text or shortcut.
        tsbClose.ToolTipText = tsmClose.Text & " [" & tsmClose.ShortcutKeyDisplayString & "]"

        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")


    End Sub
    '-------------------------------------------------
    'This is the driver for writing any information
    'about the status of the form to the Status manager
    'area/form at the very bottom of the window.  It
    'will also log any messages for STATUS if
    'requested by the end_user.
    '==================================================
    Public Sub DisplayStatus(ByVal msg As String)
        ' Logging runs first and its failures are swallowed, so the message still reaches the
        ' status strip.
        Try
            If modGlobal.STATUSLogging = True Then
                AppendToSTATUSLog(msg, Me.Name)
            End If
        Catch ex As Exception

        End Try

        'Activity Display [Lower Left] (Will place text in the ActivityDisplay in Status Strip)
        Try
            ' A missing status strip manager only skips the display.
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(msg, , , )

        Catch ex As Exception

        End Try

    End Sub
    Public Sub DisplayUsersec(ByVal msg As String)

        If _SSManager Is Nothing = False Then _SSManager.setUsersecString(msg, , , )


    End Sub
    Public Sub DisplayData()

    End Sub

    ''' <summary>
    ''' One handler serves both the File menu item and the toolbar button, so F12, the menu and the
    ''' button all close the form the same way.
    ''' </summary>
    Private Sub tsmClose_Click(sender As Object, e As EventArgs) Handles tsmClose.Click, tsbClose.Click
        Me.Close()
    End Sub
End Class
