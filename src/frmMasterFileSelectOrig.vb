' Declares part of a Windows Forms dialog: its disposal logic, its level labels and list boxes,
' three public events for handing data to subscribers, and private state flags. Some fields are
' Shared, so one form instance's changes to them are seen by every instance.
Imports System.Data.SqlClient
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetShared.clsTELTANORNetShared
Imports TELTANORSystem.GUI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMasterFileSelectOrig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base disposal run even if disposing the component container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose call, not during finalization,
            ' and the Nothing check covers a form that has no designer components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Fourteen level labels are declared in descending order, with one plain column heading label
    ''' among them.
    ''' </summary>
    Friend WithEvents qlblLevel14 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel13 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel12 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel11 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel10 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel9 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel8 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel7 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel6 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblColHeading2 As System.Windows.Forms.Label
    Friend WithEvents qlblLevel5 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel4 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel3 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel2 As TELTANORSystem.GUI.Controls.TELTANORLabel
    Friend WithEvents qlblLevel1 As TELTANORSystem.GUI.Controls.TELTANORLabel
    ''' <summary>
    ''' WithEvents lets these list boxes' event handlers be wired with Handles clauses.
    ''' </summary>
    Friend WithEvents qlstbx19 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx18 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx17 As System.Windows.Forms.ListBox
    Friend WithEvents qlstbx16 As System.Windows.Forms.ListBox

    ''' <summary>
    ''' Subscribers attach with AddHandler, and the delegate types fix each event's signature.
    ''' </summary>
    Public Event ReturnData As ReturnDataEventHandler
    Public Event SetupData As SetupDataEventHandler
    Public Event SetupDataEX As SetupDataEXEventHandler
    Private booUseOnlyExistingCodes As Boolean
    Public _frmReport As frmReport
    Private _SSManager As TELTANORStatusStripManager
    ''' <summary>
    ''' Shared, so this flag is common to all instances of the form rather than per window.
    ''' </summary>
    Private Shared _masterfilesReceived As Boolean
    ''' <summary>
    ''' Each of these flags is held separately for each instance of the form.
    ''' </summary>
    Private booReqPayType As Boolean
    Private booReqPayCode As Boolean
    Private booReqPaySched As Boolean
    Private booReqDedProfile As Boolean
    Private booReqRetSystem As Boolean
    Private booReqClass As Boolean
    Private booReqVolDed As Boolean
    ''' <summary>
    ''' Shared, so the processing flag and the socket proxy are held once for every instance.
    ''' </summary>
    Private Shared _IsProcessing As Boolean
    Private Shared _SearchSocket As TELTANORSocketProxy
    Private _RetSysCodes As String
End Class
