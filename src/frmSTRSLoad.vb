' Declares the controls and private state of a Windows Forms window, together with its Dispose
' override. Dispose frees the designer's components container and then always passes control to
' the base form. The fields group into designer controls, the form's mode and record identity,
' dirty and saved flags, close-handshake state, month and year pairs, fiscal-start constants and
' helper objects.
Imports TELTANORSystem
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases.RETSYS
Imports System.Windows.Forms.Form
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmSTRSLoad
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Dispose can also run with disposing False, and managed components are freed only on an
        ' explicit dispose. The Nothing check covers a form whose designer never created a
        ' container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs in every case, so the base form still releases its window handle and child
        ' controls after the container has been freed.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls. The pay history boxes are declared
    ''' in descending order, from 20 down to 04.
    ''' </summary>
    Friend WithEvents qtbPayHist20 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist19 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist18 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist17 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist16 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist15 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist14 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist13 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist12 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist11 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist10 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist09 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist08 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist07 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist06 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist05 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents qtbPayHist04 As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TeltanorLabel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents lblStatus As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewJobScriptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRecentJobs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents qcboMonthID As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qlMonthID As TELTANORSystem.GUI.Controls.TELTANORLabel

    Private _MyMode As DATA_FORM_MODE

    Private _MyID As String
    Private _Header As String

    Private _IsDirty As Boolean

    Private _HatchColor As System.Drawing.Color

    Private _CloseCaller As Object  'Reference to the object in the Mode of "Close" or "Closing" that 
    'called "CloseMe()" method
    Private _CloseCancelled As Boolean  'Flag that is set to True if a shutdown as closing event is 
    'cancelled
    Private _CallingNode As TreeNode
    Private _IsSaved As Boolean
    Private _TypeDisp As String

    ''' <summary>
    ''' Month and year are kept as separate integers rather than as a single date value, in a
    ''' previous pair and a check pair.
    ''' </summary>
    Private _PrevMonth, _PrevYear As Integer
    Private _CheckMonth, _CheckYear As Integer

    ''' <summary>
    ''' Read together, the three constants give month 7, day 1 of the indicated year plus -1, so an
    ''' indicated year N maps to July 1 of year N - 1.
    ''' </summary>
    Private Const FMonthStart As Integer = 7    'Current Fiscal Year starts in July
    Private Const FDayStart As Integer = 1      '... on the first day of that month
    Private Const FYearOffset As Integer = -1   '... of the year indicated

    ' Additional TELTANOR System Components
    Private _keepdates As Boolean
    Private _TransCtlRec As M_TRANS_CTL
    Private _SSManager As TELTANORStatusStripManager

End Class
