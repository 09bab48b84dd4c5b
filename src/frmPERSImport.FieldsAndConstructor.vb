' Holds the import form's state flags, its print and transfer helpers, and its constructor;
' assigning FormMode also refreshes the form caption and the main grid.
Option Explicit On

Imports TELTANORSystem.DB
Imports TELTANORSystem.GUI.Utils
Imports SolteZa.Utils

Partial Public Class frmPERSImport
    Inherits System.Windows.Forms.Form

    Friend WithEvents TeltanorLabel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents TeltanorLabel2 As TELTANORSystem.GUI.Controls.TELTANORLabel

    Public Property MyLinkNode As LinkNode

    Private Property FormMode As ImportMode
        Get
            Return _FormMode
        End Get
        Set(ByVal value As ImportMode)
            _FormMode = value
            ' Any exception from the caption or grid refresh is discarded, so the new mode stays
            ' stored even when the refresh fails.
            Try
                UpdateFormCaption()
                FormatMainGrid()
            Catch
            End Try
        End Set
    End Property

    Private _firstTime As Boolean = True
    Private _booDataVerified As Boolean = False
    Private _booDataSaved As Boolean = False
    Private WithEvents inpMain As New TELTANORSystem.TELTANORInstaPrint

    Private _UpdateError As String = ""
    Private _UpdateOK As Boolean = True
    Private _ErrorMessage As String = ""
    Private _FileNumber As Integer = 0
    Private _BooServerError As Boolean = False
    Private _BooServerVerify As Boolean = False
    Private _JobNumber As String = ""

    Private WithEvents _MTransCtl As New MTransCtl

    Private _GettingData As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first, so that the form's controls exist before anything else
    ''' uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
