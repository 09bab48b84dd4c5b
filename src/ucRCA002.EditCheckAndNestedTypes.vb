' Decides whether the entry being edited holds changes that differ both from a blank entry and
' from the selected detail record, and declares helper types the rest of the control uses. The
' edit check reads the current entry through GetItemData, tests it against an all-blank pattern,
' then against the _Details record at the grid's current row. A nested name holder turns three
' name parts into one display string. Two enums give the same 27 grid column ordinals under two
' naming schemes.
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports SolteZa.GlobalServerCalls

Partial Public Class ucRCA002
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Returns True only when the entry is not blank and either no grid row is selected or the
    ''' entry differs from that row's record. Both sides are trimmed before comparing, so values
    ''' that differ only by surrounding spaces count as equal. Any exception falls through to the
    ''' final Return False.
    ''' </summary>
    Friend Function IsEditUncommitted() As Boolean
        Dim BlankVal As DMasterPERS
        Dim OrigMasterPERS As DMasterPERS
        Dim curAmendDetailTableIndex As Integer

        Try
            BlankVal = GetItemData()

            ' A blank entry has five empty name and report-period fields, empty coverage codes and
            ' effective periods, and all four retiree flags set to "N". Such an entry reports no
            ' pending edit.
            If Trim(BlankVal.Value.RmpRepMonth) = "" AndAlso
               Trim(BlankVal.Value.RmpRepYear) = "" AndAlso
               Trim(BlankVal.Value.RmpLastName) = "" AndAlso
               Trim(BlankVal.Value.RmpFirstName) = "" AndAlso
               Trim(BlankVal.Value.RmpMid) = "" AndAlso
               Trim(BlankVal.Value.RmpRetireeFlag(0)) = "N" AndAlso
               Trim(BlankVal.Value.RmpRetireeFlag(1)) = "N" AndAlso
               Trim(BlankVal.Value.RmpRetireeFlag(2)) = "N" AndAlso
               Trim(BlankVal.Value.RmpRetireeFlag(3)) = "N" AndAlso
               Trim(BlankVal.Value.RmpRetireeCovCode(0)) = "" AndAlso
               Trim(BlankVal.Value.RmpRetireeCovCode(1)) = "" AndAlso
               Trim(BlankVal.Value.RmpRetireeCovCode(2)) = "" AndAlso
               Trim(BlankVal.Value.RmpRetireeCovCode(3)) = "" AndAlso
               Trim(BlankVal.Value.RmpRetireeEffRp(0)) = "" AndAlso
               Trim(BlankVal.Value.RmpRetireeEffRp(1)) = "" AndAlso
               Trim(BlankVal.Value.RmpRetireeEffRp(2)) = "" AndAlso
               Trim(BlankVal.Value.RmpRetireeEffRp(3)) = "" Then

                Return False
            End If

            ' -1 stands for no selected row and is replaced only when the grid has a current row.
            curAmendDetailTableIndex = -1

            ' With no current row there is nothing to compare against, so a non-blank entry goes
            ' straight to Return True.
            If qgDetails.CurrentRow IsNot Nothing Then
                curAmendDetailTableIndex = qgDetails.CurrentRow.Index
                ' The grid row index is used directly as the _Details index, so the grid rows and
                ' _Details must stay in the same order.
                OrigMasterPERS = _Details(curAmendDetailTableIndex)

                ' Checks the same 17 fields as the blank test. For example, an entered last name
                ' "X " matches a stored "X" because both sides are trimmed.
                If Trim(BlankVal.Value.RmpRepMonth) = Trim(OrigMasterPERS.Value.RmpRepMonth) AndAlso
                   Trim(BlankVal.Value.RmpRepYear) = Trim(OrigMasterPERS.Value.RmpRepYear) AndAlso
                   Trim(BlankVal.Value.RmpLastName) = Trim(OrigMasterPERS.Value.RmpLastName) AndAlso
                   Trim(BlankVal.Value.RmpFirstName) = Trim(OrigMasterPERS.Value.RmpFirstName) AndAlso
                   Trim(BlankVal.Value.RmpMid) = Trim(OrigMasterPERS.Value.RmpMid) AndAlso
                   Trim(BlankVal.Value.RmpRetireeFlag(0)) = Trim(OrigMasterPERS.Value.RmpRetireeFlag(0)) AndAlso
                   Trim(BlankVal.Value.RmpRetireeFlag(1)) = Trim(OrigMasterPERS.Value.RmpRetireeFlag(1)) AndAlso
                   Trim(BlankVal.Value.RmpRetireeFlag(2)) = Trim(OrigMasterPERS.Value.RmpRetireeFlag(2)) AndAlso
                   Trim(BlankVal.Value.RmpRetireeFlag(3)) = Trim(OrigMasterPERS.Value.RmpRetireeFlag(3)) AndAlso
                   Trim(BlankVal.Value.RmpRetireeCovCode(0)) = Trim(OrigMasterPERS.Value.RmpRetireeCovCode(0)) AndAlso
                   Trim(BlankVal.Value.RmpRetireeCovCode(1)) = Trim(OrigMasterPERS.Value.RmpRetireeCovCode(1)) AndAlso
                   Trim(BlankVal.Value.RmpRetireeCovCode(2)) = Trim(OrigMasterPERS.Value.RmpRetireeCovCode(2)) AndAlso
                   Trim(BlankVal.Value.RmpRetireeCovCode(3)) = Trim(OrigMasterPERS.Value.RmpRetireeCovCode(3)) AndAlso
                   Trim(BlankVal.Value.RmpRetireeEffRp(0)) = Trim(OrigMasterPERS.Value.RmpRetireeEffRp(0)) AndAlso
                   Trim(BlankVal.Value.RmpRetireeEffRp(1)) = Trim(OrigMasterPERS.Value.RmpRetireeEffRp(1)) AndAlso
                   Trim(BlankVal.Value.RmpRetireeEffRp(2)) = Trim(OrigMasterPERS.Value.RmpRetireeEffRp(2)) AndAlso
                   Trim(BlankVal.Value.RmpRetireeEffRp(3)) = Trim(OrigMasterPERS.Value.RmpRetireeEffRp(3)) Then

                    Return False
                End If
            End If

            Return True

        Catch ex As Exception

        End Try

        Return False

    End Function

    ''' <summary>
    ''' Holds a last, first and middle name, each defaulting to an empty string.
    ''' </summary>
    Private Class Names
        Public lname As String = ""
        Public fname As String = ""
        Public mname As String = ""

        Public Sub New(lname As String, fname As String, mname As String)
            Me.lname = lname
            Me.fname = fname
            Me.mname = mname
        End Sub

        ''' <summary>
        ''' Builds "last, first middle (suffix)" from trimmed parts. With lname "A", fname "B", an
        ''' empty mname and suffix "S", the result is "A, B  (S)", with two spaces where the middle
        ''' name would go. A blank last name yields an empty string whatever the other parts hold.
        ''' </summary>
        Public Function FormattedNames(suffix As String) As String

            If Trim(lname) = "" Then
                Return ""
            End If

            Return lname.Trim + ", " + fname.Trim + " " + mname.Trim + " (" + suffix + ")"

        End Function

    End Class

    ''' <summary>
    ''' None of these delegate signatures takes more than one parameter. GetRetMastersEventHandler
    ''' takes its array ByRef, so a handler can hand back a different array.
    ''' </summary>
    Public Delegate Sub CloseProgressionEventHandler()
    Public Delegate Sub DisplayStatusMsgEventHandler(msg As String)
    Public Delegate Sub DisplayUsersecMsgEventHandler(msg As String)
    Public Delegate Sub EnableAddRowButtonEventHandler(enable As Boolean)
    Public Delegate Sub EnableDeleteRowButtonEventHandler(enable As Boolean)
    Public Delegate Sub EnableEditRowButtonEventHandler(enable As Boolean)
    Public Delegate Sub EnableSaveButtonEventHandler(enable As Boolean)
    Public Delegate Sub EnableUpdateRowButtonEventHandler(enable As Boolean)
    Public Delegate Sub GetRetMastersEventHandler(ByRef rms() As TELTANORSystem.Databases.RETSYS.D_RET_MASTER)
    Public Delegate Sub SearchEnabledEventHandler(Enabled As Boolean)
    Public Delegate Sub StartProgressionEventHandler()

    ''' <summary>
    ''' These are ordinals 0 through 26 for 27 grid columns. ColIndex gives the same positions under
    ''' other names, so moving a column means updating both enums.
    ''' </summary>
    Private Enum cols As Integer
        EffMM = 0
        EffYY = 1
        LastName = 2
        FirstName = 3
        Mid = 4
        Hold = 5
        HoldMM = 6
        HoldYY = 7
        Retiree1Flag = 8
        Retiree1CoverageCode = 9
        Retiree1MM = 10
        Retiree1YY = 11
        Retiree2Flag = 12
        Retiree2CoverageCode = 13
        Retiree2MM = 14
        Retiree2YY = 15
        Retiree3Flag = 16
        Retiree3CoverageCode = 17
        Retiree3MM = 18
        Retiree3YY = 19
        Retiree4Flag = 20
        Retiree4CoverageCode = 21
        Retiree4MM = 22
        Retiree4YY = 23
        AuditID = 24
        AuditDate = 25
        AuditTime = 26
    End Enum

    ''' <summary>
    ''' Grid column ordinals by the names LoadGridRow uses (the same grid columns as cols).
    ''' </summary>
    Private Enum ColIndex As Integer
        MM = 0
        YY = 1
        LastName = 2
        FirstName = 3
        MI = 4
        ChangeCause = 5
        MM1 = 6
        YY1 = 7
        Flag1 = 8
        CovCode1 = 9
        EffMM1 = 10
        EffYY1 = 11
        Flag2 = 12
        CovCode2 = 13
        EffMM2 = 14
        EffYY2 = 15
        Flag3 = 16
        CovCode3 = 17
        EffMM3 = 18
        EffYY3 = 19
        Flag4 = 20
        CovCode4 = 21
        EffMM4 = 22
        EffYY4 = 23
        AuditID = 24
        AuditDate = 25
        AuditTime = 26
    End Enum

End Class
