' A user control that collects a district, pay codes and an effective date, and turns them into
' one fixed-position request string. On load, ClearField fills the user's own district and resets
' the other inputs, and district validation keeps the field padded and the name label in step. The
' shared Send reads the control held by frmReport.RTSMAF through GetData, so that instance must be
' filled before Send is called.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases


Public Class ucRTSMAF
    Inherits UserControl

    Private source As String
    Private _IsSearching As Boolean = False
    Private _IsProcessing As Boolean = False
    Friend retrieve As String = ""
    Private _LoadingDefaults As Boolean = False
    Private WithEvents _MTransCtl As New MTransCtl
    Private _OriginalDic As Dictionary(Of String, RETSYS.M_TRANS_CTL)
    Private _GettingData As Boolean = False
    Dim _dtDistrict As New DataTable
    Dim _dtSortBy As New DataTable


    Public Shared ReadOnly Property MySize() As Size
        Get
            Return New Size(615, 185)
        End Get
    End Property

    Private Sub ucRUT010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ClearField()
    End Sub
    ''' <summary>
    ''' The result comes back through the ByRef msgSend, and the values are read from
    ''' frmReport.RTSMAF, not from the instance that makes the call.
    ''' </summary>
    Public Shared Sub Send(ByRef msgSend As String)
        Dim userid As String = UserDiNo.PadLeft(2, "0"c)
        Dim yearCode As String = UserYear.PadLeft(2, "0"c)
        Dim site As String = UserSite.PadLeft(4, "0"c)
        Dim msgcode As String = "RTSMAFST.!PJSCH.!PACT         "
        Dim userAccount As String = "USERNAMEPASSWORDACCOUNT1PP"
        Dim data As String = frmReport.RTSMAF.GetData
        ' The length is written as four zero-padded digits; for example, 12 characters of data
        ' become "0012".
        Dim datalen As String = CoreRoutines.GetFixedLengthString(data.Length, 4, "0"c, False)
        ' The request is positional: message code, eight spaces, user, site, year, account
        ' block, a four-digit data length, then the data. PadLeft never shortens, so a longer
        ' value shifts every later field.
        msgSend = msgcode & Space(8) & userid & site & yearCode & userAccount & datalen & data

    End Sub
    Private Function GetData() As String
        ''IBS Property      Pos    Size     Value    Comment_________________________________________________
        ''District           1      3       Number   Blank = All Districts
        ''Pay Type                                   A = Old Program
        ''                                           B = Title XIX
        ''                                           C = ADHS
        ''                                           D = DES
        ''                                           E = SOBRA
        ''Effective                                  CCYYMMDD
        ''Date_______________________________________________________________________________________________

        Dim sb As New System.Text.StringBuilder(4000)
        With frmReport.RTSMAF
            ' A blank district gives "A" plus three spaces, which matches the four-character width
            ' of "I" plus three digits, so later fields stay in place; for example, "7" becomes
            ' "I007".
            If .qtbDistrict.Text.Trim = "" Then
                sb.Append("A   ")
            Else
                sb.Append("I")
                sb.Append(.qtbDistrict.Text.PadLeft(3, "0"c))
            End If
            sb.Append(.UcPayCodes1.GetValuesAsString)
            ' The effective date is added as eight CCYYMMDD characters after the pay-code string.
            sb.Append(getCCYYMMDDStringFromDate(.qdtpEffectiveDate.DateOnScreen))
        End With
        Return sb.ToString
    End Function
    Public Sub ClearField()
        With Me
            ' The district is always shown as three digits; CInt followed by ToString drops the
            ' zeros for the name lookup, so "007" is looked up as "7".
            .qtbDistrict.Text = UserDiNo.PadLeft(3, "0"c)
            .lblDistrictName.Text = GetDistrictName(CInt(.qtbDistrict.Text).ToString)
            .UcPayCodes1.ClearField()
            .qdtpEffectiveDate.ClearDate()
            ' Users with no district access can't edit the field, so their requests always carry
            ' their own district.
            If USERSEC_RTSMAF.DistrictAccess = UserSec.DataAccess.None Then
                .qtbDistrict.Editable = False
                .qtbDistrict.Enabled = False
            End If
        End With
    End Sub

    Private Sub qtbDistrict_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles qtbDistrict.Validating
        If Me.qtbDistrict.Text = "" Then
            Me.lblDistrictName.Text = "All Districts"
        Else
            ' Padding here keeps the text in the three-digit form that GetData sends.
            Me.qtbDistrict.Text = Me.qtbDistrict.Text.PadLeft(3, "0"c)
            Me.lblDistrictName.Text = GetDistrictName(CInt(Me.qtbDistrict.Text).ToString)
        End If
    End Sub

End Class
