' Collects a service period, a delete-previous flag and up to 25 file names entered in a
' five-by-five grid, and packs them into one fixed-layout request string for the server.
' FormatFileGrid builds the grid on load and on ClearField, sizing each column's input limit by
' the proxy's ServerDataType. Send reads the form's RUT010 instance through GetData and prefixes
' the result with user, site and length header fields. The same ServerDataType test decides both
' the grid input limits and how GetData encodes each cell, so the two must stay in step.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports System.Text

Public Class ucRUT010

#Region "Global Variables"
    Private source As String
    Private _IsSearching As Boolean = False
    Private _IsProcessing As Boolean = False
    Friend retrieve As String = ""
    ''' <summary>
    ''' Field widths used when encoding cells: QDBI input is capped at 8 characters but written into
    ''' 10-character slots, while other servers use 6 for both input and output.
    ''' </summary>
    Const intQDBIFileLength As Integer = 8
    Const intQDBIJCLFileLength As Integer = 10
    Const intFileLength As Integer = 6

    Dim holdLDistrictName As String

    Private _intFilesFound As Integer

    Private _intRowCount As Integer
    Private _intColCount As Integer

    Private _strCallType As String
    Friend usersecBNRQST As String

    Dim intLogonDist As Integer

#End Region

#Region "Class Variables"

    ''' <summary>
    ''' These column objects live for the life of the control and are re-added after each
    ''' Columns.Clear, so settings such as MaxInputLength carry over between rebuilds.
    ''' </summary>
    Private _LookupCol As New DataGridViewButtonColumn
    Private _AcctCol As New TELTANORAccountClassColumn
    Private _textCol1 As New DataGridViewTextBoxColumn
    Private _textCol2 As New DataGridViewTextBoxColumn
    Private _textCol3 As New DataGridViewTextBoxColumn
    Private _textCol4 As New DataGridViewTextBoxColumn
    Private _textCol5 As New DataGridViewTextBoxColumn

#End Region

#Region "SIZE"
    ''' <summary>
    ''' Fixed host size for the control; every read returns a new Size of 657 by 340.
    ''' </summary>
    Public Shared ReadOnly Property MySize() As Size
        Get
            MySize = New Size(657, 340)
        End Get
    End Property

#End Region

    Private Sub ucRUT010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        FormatFileGrid()


    End Sub

    ''' <summary>
    ''' Clearing columns and rows first lets this run again from ClearField without adding duplicate
    ''' columns or rows.
    ''' </summary>
    Private Sub FormatFileGrid()
        With qgrdFiles
            'Grid Layout stuff
            .Columns.Clear()
            .Rows.Clear()
            .ClearGrid()

            ' The input limit must be set before the columns are added so the grid enforces the
            ' width GetData later pads to.
            If _MySocketProxy.ServerDataType = "QDBI" Then
                _textCol1.MaxInputLength = intQDBIFileLength
                _textCol2.MaxInputLength = intQDBIFileLength
                _textCol3.MaxInputLength = intQDBIFileLength
                _textCol4.MaxInputLength = intQDBIFileLength
                _textCol5.MaxInputLength = intQDBIFileLength
            Else
                _textCol1.MaxInputLength = intFileLength
                _textCol2.MaxInputLength = intFileLength
                _textCol3.MaxInputLength = intFileLength
                _textCol4.MaxInputLength = intFileLength
                _textCol5.MaxInputLength = intFileLength
            End If
            .Columns.Add(_textCol1)
            .Columns(0).Name = "ColOne"
            .Columns(0).HeaderText = ""
            .Columns("ColOne").Width = 100
            .Columns("ColOne").ReadOnly = False
            .Columns("ColOne").Visible = True
            .Columns("ColOne").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns.Add(_textCol2)
            .Columns(1).Name = "ColTwo"
            .Columns(1).HeaderText = ""
            .Columns("ColTwo").Width = 100
            .Columns("ColTwo").ReadOnly = False
            .Columns("ColTwo").Visible = True
            .Columns("ColTwo").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns.Add(_textCol3)
            .Columns(2).Name = "ColThree"
            .Columns(2).HeaderText = ""
            .Columns("ColThree").Width = 100
            .Columns("ColThree").ReadOnly = False
            .Columns("ColThree").Visible = True
            .Columns("ColThree").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns.Add(_textCol4)
            .Columns(3).Name = "ColFour"
            .Columns(3).HeaderText = ""
            .Columns("ColFour").Width = 100
            .Columns("ColFour").ReadOnly = False
            .Columns("ColFour").Visible = True
            .Columns("ColFour").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns.Add(_textCol5)
            .Columns(4).Name = "ColFive"
            .Columns(4).HeaderText = ""
            .Columns("ColFive").Width = 100
            .Columns("ColFive").ReadOnly = False
            .Columns("ColFive").Visible = True
            .Columns("ColFive").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Exactly five rows are added, matching the 0 To 4 loops in GetData.
            For i As Integer = 0 To 4
                .AddRow()
            Next
        End With

    End Sub

    ''' <summary>
    ''' Shared, so it reads the form's RUT010 instance rather than a caller-supplied one; msgSend is
    ''' overwritten, not appended to.
    ''' </summary>
    Public Shared Sub Send(ByRef msgSend As String)
        ' PadLeft only widens, so a district longer than 2 characters or a site longer than 4
        ' characters passes through whole and shifts every later field.
        Dim strDistrictID As String = TELTANORClass.UserDiNo.PadLeft(2, "0"c)
        Dim strUserYear As String = TELTANORClass.UserYear.PadLeft(2, "0"c)
        Dim stClientID As String = TELTANORClass.UserSite.PadLeft(4, "0"c)
        Dim AppIDSecureID As String = "RUT010ST.!PJSCH.!PACT         "
        Dim appUseridPwd As String = "USERNAMEPASSWORDACCOUNT1PP"

        Dim strData As String = frmReport.RUT010.GetData()
        ' Four-character length field built from strData.Length with '0' padding, so the server
        ' can find where the data ends.
        Dim databuffer_size As String = CoreRoutines.GetFixedLengthString(strData.Length, 4, "0"c, False)
        msgSend = AppIDSecureID & Space(8) & strDistrictID & stClientID & strUserYear & appUseridPwd & databuffer_size & strData
    End Sub

    Private Function GetData() As String
        ' Layout: service period text, 12 spaces, Y or N, 3 spaces, then the encoded cells,
        ' appended in order of the outer i loop and then the inner j loop.
        Dim retValue As New System.Text.StringBuilder(4000)
        Dim i As Integer
        Dim j As Integer

        With frmReport.RUT010
            retValue.Append(.qtxtServicePeriod.Text)
            retValue.Append(Space(12))
            retValue.Append(IIf(.qchckDeletePrevious.Checked, "Y", "N"))
            retValue.Append(Space(3))

            ' For QDBI, blank, missing or failing cells are left out entirely, so the data length
            ' varies with how many cells hold text.
            If _MySocketProxy.ServerDataType = "QDBI" Then
                For i = 0 To 4     'Each Column
                    For j = 0 To 4      'Each Row
                        Try
                            If Not .qgrdFiles.GetCellValue(i, j) Is Nothing Then
                                If Not .qgrdFiles.GetCellValue(i, j).ToString.Trim = "" Then
                                    ' Values are upper-cased and padded to 10 characters, so an
                                    ' 8-character entry gets two characters of ' ' padding.
                                    retValue.Append(CoreRoutines.GetFixedLengthString(.qgrdFiles.GetCellValue(i, j).ToString.ToUpper, intQDBIJCLFileLength, " "c, True))
                                End If
                            End If

                        Catch ex As Exception
                            'Skip it, no data was present. (Possibly Duplicate File)
                        End Try


                    Next
                Next
            Else
                ' For other servers every one of the 25 cells always yields a 6-character slot,
                ' giving a fixed 150 characters after the 17-character flag block plus the service
                ' period.
                For i = 0 To 4     'Each Column
                    For j = 0 To 4      'Each Row
                        Try

                            'This check for NULL and sending NULL is important.  When processing in the server
                            'NULL allows us to follow the correct path in processing the data from the client.

                            If Not .qgrdFiles.GetCellValue(i, j) Is Nothing Then
                                If Not .qgrdFiles.GetCellValue(i, j).ToString.Trim = "" Then
                                    retValue.Append(CoreRoutines.GetFixedLengthString(.qgrdFiles.GetCellValue(i, j).ToString, intFileLength, " "c, True))
                                Else
                                    ' A blank or whitespace-only cell is sent as "NULL" padded to
                                    ' 6, the same as a missing one.
                                    retValue.Append(CoreRoutines.GetFixedLengthString("NULL", intFileLength, " "c, True))
                                End If
                            Else
                                retValue.Append(CoreRoutines.GetFixedLengthString("NULL", intFileLength, " "c, True))
                            End If

                        Catch ex As Exception
                            ' A failed cell read also yields "NULL", so the slot count stays at
                            ' 25.
                            retValue.Append(CoreRoutines.GetFixedLengthString("NULL", intFileLength, " "c, True))
                        End Try

                    Next
                Next


            End If
        End With

        Return retValue.ToString

    End Function

    ''' <summary>
    ''' Resets both inputs and rebuilds the grid, dropping all entered file names.
    ''' </summary>
    Public Sub ClearField()
        qtxtServicePeriod.Text = ""
        qchckDeletePrevious.Checked = False
        FormatFileGrid()

    End Sub
End Class
