Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.GUI.UI.Web.TELTANORRowItem
Imports TELTANORSystem.GUI.UI.Web.TELTANORServerFolder
Imports TELTANORSystem.SvcClients.RocketRESTService
Imports TELTANORSystem.SvcClients.RocketRESTService.ServiceClient

Partial Friend Class frmPERSLoad
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only release the container when disposing is True, because on the finalizer path the
        ' contained components may already have been finalized. components stays Nothing when the
        ' designer created nothing that needs it, hence the check.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This sits outside the If so the base form always frees its window handle and child
        ' controls, on both the Dispose and finalizer paths.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Events from the search form only reach this form while this field holds that instance.
    ''' Assigning another search form rebinds the handlers to it.
    ''' </summary>
    Private WithEvents _frmSearchPERSLoadHistory As frmSearchPERSLoadHistory

    Private _MyMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE 'Form Mode (ADD/EDIT/VIEW) Passed to form
    Private _MyID As String 'Passed ID Of Record to display
    Private _Header As String 'Form Name - Used for Caption
    Private _IsDirty As Boolean 'Used for form level validation to prompt for save before closing
    Private m_Middle As Single   'Used for the resizing of the form (panel1)
    Private m_Delta As Single        'Used for the resizing of the form (panel1)
    Private _HatchColor As Drawing.Color 'Used on the Hatching of TextBoxes
    Private _CloseCaller As Object ' permit access to "who called/closed this form. 
    Private _CloseCancelled As Boolean 'Flag to determine if a close was Cancelled by user
    Private _CallingNode As System.Windows.Forms.TreeNode 'The Treenode of Calling form
    Private _IsSaved As Boolean
    Private _TypeDisp As String
    Private _DoingPerCheck As Boolean ' Doing a Period Check
    Private _PeriodChecks As Integer
    Private _IsExistingPeriod As Boolean ' NOT USED FOR ADD. For EDIT, Indicates selected pay period is existing one.
    Private _IsOpenPeriod As Boolean     ' NOT USED FOR ADD. For EDIT, Indicates selected pay period is open (0) or closed (1)
    Private _IsNewPeriod As Boolean      ' NOT USED FOR ADD. For EDIT, Indicates selected pay period is a NEW pay period(non-existent in M_TRANS_CTL) date in the past or future
    Private _PeriodStatusMsg As String   ' NOT USED FOR ADD. For EDIT, Message to be displayed upon selection of pay period.
    Private _PrevMonth As Integer
    Private _PrevYear As Integer
    Private _CheckMonth As Integer
    Private _CheckYear As Integer
    Private _TransCtlRec As M_TRANS_CTL
    Private _DEFAULTDESC As String

    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

End Class
