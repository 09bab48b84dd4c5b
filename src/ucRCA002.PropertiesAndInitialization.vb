' Holds the user control's fixed size, its current-employee property and its setup and reset
' routines. Setting CurrentEmployee stores the record and, when it has an SSN, runs Search on it.
' The load handler fills the hold flags, sets up the menu icons and raises events that disable
' every row and save button. GetRequiredFields and ClearField both scan the controls of
' grpGroupBox by exact type.
Option Explicit On

Imports QSSNETShared
Imports TELTANORSystem.GUI.Controls
Imports System.Windows.Forms
Imports QSSNETShared.TELTANOROptionData

Partial Public Class ucRCA002
    Inherits System.Windows.Forms.UserControl

#Region "Interfaces"

#End Region

#Region "Properties"

    ''' <summary>
    ''' Shared, so a host can read the size without creating an instance.
    ''' </summary>
    Public Shared ReadOnly Property MySize As Size
        Get
            Return New Size(827, 487)
        End Get
    End Property

    Public Property CurrentEmployee As Employee.EMP_DATA
        Set(value As Employee.EMP_DATA)
            _CurrentEmployee = value

            ' The record is stored even without an SSN, but Search is skipped.
            If value.SSN Is Nothing Then
                Exit Property
            End If

            Search(value.SSN)
        End Set
        Get
            Return _CurrentEmployee
        End Get
    End Property

#End Region

#Region "Initialization"

    Friend Function GetRequiredFields() As Control()
        ' Stays Nothing when no control qualifies, so callers get Nothing rather than an empty
        ' array.
        Dim RequiredFields() As Control = Nothing
        Dim X As Integer = 0

        ' Only direct children of grpGroupBox are scanned, so tagged controls inside nested group
        ' boxes are never returned.
        For Each ctlControl As Control In grpGroupBox.Controls
            If Not ctlControl.Tag Is Nothing Then
                ' Exact type match, so only plain TELTANORLabel controls are skipped even when
                ' tagged; a subclass of it is not skipped.
                If ctlControl.GetType IsNot GetType(TELTANORLabel) Then
                    If ctlControl.Visible Then
                        If ctlControl.Tag.GetType Is GetType(String) Then
                            ' The tag is trimmed first, so a tag of " R " counts as required.
                            If Trim(CStr(ctlControl.Tag)) = "R" Then
                                ' The array grows by one for each match: the first match creates
                                ' index 0, the second index 1.
                                ReDim Preserve RequiredFields(X)
                                RequiredFields(X) = ctlControl
                                X = X + 1
                            End If
                        End If
                    End If
                End If
            End If
        Next

        Return RequiredFields
    End Function

    Private Sub ucRCA002_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PopulateAvailableHoldFlags()
        ' Guarantees a one-element _Details array when nothing has been assigned yet.
        If _Details Is Nothing Then ReDim _Details(0)

        'menu items
        SetupMenuAndButton(Me.tscmEditRow, Nothing, "icoUP24", Nothing)
        SetupMenuAndButton(Me.tscmAddRow, Nothing, "icoCREATE24", Nothing)
        SetupMenuAndButton(Me.tscmDeleteRow, Nothing, "icoREMOVEROW24", Nothing)
        SetupMenuAndButton(Me.tscmDeleteAll, Nothing, "icoCLEARGRID24", Nothing)
        SetupMenuAndButton(Me.tscmUpdateRow, Nothing, "icoCHECKSINGLE24", Nothing)
        '=========================================================
        RaiseEvent EnableAddRowButton(False)
        RaiseEvent EnableEditRowButton(False)
        RaiseEvent EnableDeleteRowButton(False)
        RaiseEvent EnableUpdateRowButton(False)
        RaiseEvent EnableSaveButton(False)
    End Sub

    Public Sub ClearField()

        For Each ctl As Control In grpGroupBox.Controls

            ' Exact type checks, so subclasses of these controls are left untouched.
            If ctl.GetType Is GetType(TELTANORTextBox) Then
                DirectCast(ctl, TELTANORTextBox).Clear()
            ElseIf ctl.GetType Is GetType(TELTANORCheckBox) Then
                DirectCast(ctl, TELTANORCheckBox).Checked = False
            ElseIf ctl.GetType Is GetType(TELTANORComboBox) Then
                Dim qcb As TELTANORComboBox = TryCast(ctl, TELTANORComboBox)

                ' Only qcbHold is reset, to its first item; other combo boxes keep their
                ' selection.
                If qcb Is qcbHold Then
                    If qcb.Items.Count > 0 Then
                        qcb.SelectedIndex = 0
                    End If
                End If
            ElseIf ctl.GetType Is GetType(GroupBox) Then
                ' Clears only text boxes and check boxes one level down.
                For Each cl As Control In ctl.Controls
                    If cl.GetType Is GetType(TELTANORTextBox) Then
                        DirectCast(cl, TELTANORTextBox).Clear()
                    ElseIf cl.GetType Is GetType(TELTANORCheckBox) Then
                        DirectCast(cl, TELTANORCheckBox).Checked = False
                    End If
                Next
            End If

        Next

    End Sub

    Private Function GetData() As String

        ' Always returns an empty string.
        Return ""

    End Function

#End Region

End Class
