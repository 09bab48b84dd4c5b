' Declares the designer-managed half of a Windows Forms class: the controls the form hosts, the
' private fields that hold its working data, and the cleanup of its component container when the
' form is disposed. The controls include toolbar and menu items, combo boxes, a year text box, a
' grid and status strips. Option Strict On forbids implicit narrowing conversions and late binding
' in this file. The record arrays, validation results and dictionary belong to each form instance.
' The processing flag and socket proxy are Shared, so every open copy of the form sees the same
' two values.
Option Explicit On
Option Strict On

Imports QSSSystem.QSSNetBase
Imports QSSSystem.Databases
Imports QSSSystem.GUI.Controls


Imports System.ComponentModel
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPERSImport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in this partial class bind to these controls with Handles
    ''' clauses. Assigning a different control to one of these fields moves those handlers to the
    ''' new object.
    ''' </summary>
    Friend WithEvents QssLabel1 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents qlReportTitle As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents ssStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents tslStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents qtbReportTitle As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents tsbPrintForm As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents grp1 As System.Windows.Forms.GroupBox
    Friend WithEvents qlDiName As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlDistrict As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qcboDistricts As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qcboMonthID As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents qlMonthID As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qcboMonth As TELTANORSystem.GUI.Controls.TELTANORComboBox
    Friend WithEvents QssLabel2 As QSSSystem.GUI.Controls.QSSLabel
    Friend WithEvents grdMain As TELTANORSystem.GUI.Controls.TELTANORGridNET
    Friend WithEvents tsbGridOutput As System.Windows.Forms.ToolStripButton
    Friend WithEvents ss1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsbClearGrid As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSaveClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmNavigation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSaveClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmVerify As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmImportData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmClearGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmGridOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbBulkImport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbVerify As System.Windows.Forms.ToolStripButton
    Friend WithEvents ss2 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsbTimesheet As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsbType001 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbType002 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbType003 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents qtxtYear As TELTANORSystem.GUI.Controls.TELTANORTextBox
    Friend WithEvents tsmHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmHelp001 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmHelp002 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmHelp003 As System.Windows.Forms.ToolStripMenuItem

    Private _FormMode As ImportMode
    Private _FilePathTemp As String
    ''' <summary>
    ''' Shared, so this is one flag for the whole process: setting it on one instance of the form
    ''' changes what every other instance reads.
    ''' </summary>
    Private Shared _IsProcessing As Boolean
    ''' <summary>
    ''' A single proxy shared by all instances of this form; the Dispose override below does not
    ''' touch it, so its lifetime is not tied to any one form.
    ''' </summary>
    Private Shared _MySocket As QSSSystem.QSSNetBase.QSSSocketProxy
    Private _CurrGLDSYSDistrict As GLDSYS.DISTRICT

    ''' <summary>
    ''' These three arrays, like the update and validation arrays below, are Nothing until code
    ''' assigns them, so reading Length or indexing before then throws NullReferenceException.
    ''' </summary>
    Private _FTRecords As FTLayout()
    Private _FFRecords As FFLayout()
    Private _FHRecords As FHLayout()

    Private _UpdateRecords As UpdateSet()

    Private _ValidatedRecords() As ValidationData
    ''' <summary>
    ''' Values are looked up by String key; Add throws ArgumentException on a key already present,
    ''' and the field itself is Nothing until a dictionary is created.
    ''' </summary>
    Private _OriginalDic As Dictionary(Of String, TELTANORSystem.Databases.RETSYS.M_TRANS_CTL)

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Dispose still runs and frees the form's window
        ' resources even if disposing the component container throws.
        Try
            ' components stays Nothing when the designer added no components. disposing is False
            ' on the finalizer path, where other managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
