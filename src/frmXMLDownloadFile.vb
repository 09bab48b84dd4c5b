' A dialog that asks a server for an XML payload, using a mode and a period code passed to the
' constructor, and writes it as a text file into a chosen folder. Loading the form builds the
' status strip, restores the saved window placement and fills the folder combobox from the
' remembered folders. The combobox, the folder browser and the open-file dialog all set the
' DestinationFolder property, which normalises the trailing backslash and refreshes the file-info
' label. While code changes the combobox selection, the _LoadingFolders flag is set so
' SelectedIndexChanged ignores those changes. A download runs btnDownload_Click, then
' DownloadFile, then CheckFileExists(True).
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures

Public Class frmXMLDownloadFile

    ''' <summary>
    ''' Created in SetUpStatusStrips during Load. DisplayStatus and DisplayUsersec test it for
    ''' Nothing, so messages sent before Load are dropped.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager
    ''' <summary>
    ''' The progress bar comes from the status strip manager's panel. It stays hidden except between
    ''' StartProgress and the timer tick that CloseProgress starts.
    ''' </summary>
    Private tspProgress As ToolStripProgressBar
    Private _SourceFolder As String = ""
    Private _DestinationFolder As String = ""
    ''' <summary>
    ''' Widest folder text measured so far, in pixels. It only grows, so the combobox never narrows
    ''' when a shorter folder is added.
    ''' </summary>
    Private _TextWidest As Integer
    ''' <summary>
    ''' True while code sets SelectedIndex, so tcbDownloadFolders_SelectedIndexChanged does not
    ''' treat the change as a user choice.
    ''' </summary>
    Private _LoadingFolders As Boolean
    ''' <summary>
    ''' Kept so tsmOriginal can put back the filename the form was opened with.
    ''' </summary>
    Private _OriginalFilename As String
    Private _LiveOrTest As String
    Private _PERyymmX As String
    ''' <summary>
    ''' Set while DropDownClosed runs GetDownloadFolder. If that call raises SelectedIndexChanged,
    ''' the handler only rechecks the file and does not open the folder browser a second time.
    ''' </summary>
    Private _GetDownloadFolderCalledFromDropDownClosed As Boolean

    ''' <summary>
    ''' Setting qtbFilename.Text raises TextChanged, which runs CheckFileExists. DestinationFolder
    ''' is still empty at this point, so that check only enables or disables the download button.
    ''' </summary>
    Public Sub New(ByVal File As String,
                   ByVal LiveOrTest As String,
                   ByVal PERyymmX As String)

        ' This call is required by the designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        qtbFilename.Text = File

        _OriginalFilename = File
        _LiveOrTest = LiveOrTest
        _PERyymmX = PERyymmX

    End Sub

    ''' <summary>
    ''' Persists the window placement and the current folder as the remembered download folder.
    ''' </summary>
    Private Sub frmXMLDownloadFile_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        SaveSettings()

    End Sub

    ''' <summary>
    ''' The status strips are built before GetSettings, because loading the folders sets
    ''' DestinationFolder, which runs CheckFileExists against live controls.
    ''' </summary>
    Private Sub frmXMLDownloadFile_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SetUpStatusStrips()

        SetupIcons()

        GetSettings()

    End Sub

    Private Sub frm_Move(sender As Object, e As EventArgs) Handles Me.Move

        ' Bounds are saved only in the Normal state and once the form is visible, so minimised,
        ' maximised or not-yet-shown positions never overwrite the stored placement.
        If Me.WindowState = FormWindowState.Normal AndAlso Me.Visible = True Then
            modGlobal.SaveFormLocSize(Me, modGlobal.SettingsXMLDownloadFileFormLocSize)
        End If

    End Sub

    Private Sub frm_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd

        If Me.WindowState = FormWindowState.Normal Then
            modGlobal.SaveFormLocSize(Me, modGlobal.SettingsXMLDownloadFileFormLocSize)
        End If

    End Sub

    Public Property DestinationFolder As String
        Set(value As String)

            ' Normalises the folder to either an empty string or a path ending in exactly one
            ' backslash. For example, "C:\Out\\" becomes "C:\Out\", and "\" becomes "".
            If value Is Nothing OrElse value.TrimEnd("\"c) = "" Then
                _DestinationFolder = ""
            Else
                _DestinationFolder = value.TrimEnd("\"c) & "\"
            End If

            ' Each folder change refreshes the file-exists label and the download button.
            CheckFileExists()

        End Set
        Get
            Return _DestinationFolder
        End Get
    End Property

    Private Sub DisplayStatus(ByVal msg As String)

        ' Logging and the status bar sit in separate Try blocks, so a failure in one does not stop
        ' the other. Errors are discarded.
        Try
            If STATUSLogging = True Then
                modGlobal.AppendToSTATUSLog(msg, Me.Name)
            End If
        Catch ex As Exception

        End Try

        Try
            If Not _SSManager Is Nothing Then
                _SSManager.setStatusMessage(msg)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub DisplayUsersec(ByVal msg As String)

        If Not _SSManager Is Nothing Then
            _SSManager.setUsersecString(msg)
        End If

    End Sub

    ''' <summary>
    ''' Item 0 is always the placeholder that opens the folder browser. Remembered folders are added
    ''' with tcbOnly True, so the settings array is only read here.
    ''' </summary>
    Private Sub LoadDownloadFolders()

        With tcbDownloadFolders
            .Items.Clear()

            Dim s As String = "<choose download folder ...>"
            AddDownloadFolder(s, False, True)

            If SettingsRCA341DownloadFolders IsNot Nothing AndAlso SettingsRCA341DownloadFolders.Length > 0 Then
                ' AddDownloadFolder inserts each entry at index 1, so the list ends up reversed.
                ' Settings {A, B, C} give [placeholder, C, B, A]. Blank and duplicate entries are
                ' skipped.
                For Each s In SettingsRCA341DownloadFolders
                    If s <> "" Then AddDownloadFolder(s, False, True)
                Next
            End If

            ' With at least one real folder, the saved folder is selected if it is in the list,
            ' otherwise the first real entry. DestinationFolder is then set explicitly, because
            ' the flag stopped SelectedIndexChanged from doing it.
            If .Items.Count > 1 Then

                If SettingsRCA341DownloadFolder = "" Then
                    _LoadingFolders = True
                    .SelectedIndex = 1
                    _LoadingFolders = False
                    DestinationFolder = tcbDownloadFolders.SelectedItem.ToString
                Else
                    _LoadingFolders = True
                    Dim i As Integer = .Items.IndexOf(SettingsRCA341DownloadFolder)
                    If i >= 1 Then
                        .SelectedIndex = i
                    Else
                        .SelectedIndex = 1
                    End If
                    _LoadingFolders = False
                    DestinationFolder = tcbDownloadFolders.SelectedItem.ToString
                End If

            Else
                ' With no remembered folders, the placeholder is selected and DestinationFolder
                ' stays empty, so downloading asks for a folder first.
                _LoadingFolders = True
                .SelectedIndex = 0
                _LoadingFolders = False
            End If

        End With

    End Sub

    Private Sub SetUpStatusStrips()

        ' The progress bar is set to marquee style and hidden until StartProgress shows it.
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, False, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.UseLabels, TELTANOREnumerations.DATA_FORM_MODE.NONE)
        tspProgress = _SSManager.ProgressbarPanel

        With tspProgress
            .Visible = False
            .ForeColor = Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .Value = 0
            .MarqueeAnimationSpeed = 50 'lower is faster
            .Style = ProgressBarStyle.Marquee
        End With

    End Sub

    Private Sub SetupIcons()
        Me.Icon = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        SetupMenuAndButton(tsmClose, tsbClose, "icoEXITS24", Nothing)
        SetupMenuAndButton(tsmSaveAndReturn, tsbSaveAndReturn, "icoQSSPERDOWNLOADERCLOSE24", Nothing)
        SetupMenuAndButton(tsmPrintScreen, tsbPrintScreen, "icoPRINTSCREEN24", Nothing)
        SetupMenuAndButton(tsmChooseDownloadFolder, tsbChooseDownloadFolder, "icoFOLDER_FOLDER_24", Nothing)

    End Sub

    ''' <summary>
    ''' Returns True only when the server returned data and every decoded record was written to
    ''' path. On failure it shows the error text from GlobalServerCalls and returns False.
    ''' </summary>
    Private Function DownloadFile(ByVal path As String) As Boolean

        Dim Parms As New GlobalServerCalls.GetPERSXMLDownloadsParms
        Dim Returned As String

        StartProgress()
        DisplayStatus("Getting xml from server ...")

        With Parms
            .Mode = _LiveOrTest
            .PERyymmX = _PERyymmX
        End With

        Returned = GlobalServerCalls.GetPERSXMLDownloads(EntryPoint._MySocketProxy, Parms)

        ' An empty reply means the server call failed. The reason is read from GlobalServerCalls'
        ' error-message field.
        If Returned.Length = 0 Then
            CloseProgress()
            DisplayStatus("Download failed " & GlobalServerCalls._GetPERSXMLDownloadResultErrorMsg)
            MessageBox.Show(GlobalServerCalls._GetPERSXMLDownloadResultErrorMsg,
                            "Download failed",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error,
                            MessageBoxDefaultButton.Button1,
                            "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                            0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
            Return False
        Else
            DisplayStatus("writing to file ...")
            ' Lets the status text repaint before the write loop runs.
            Application.DoEvents()
        End If

        Dim cntr As Integer
        Dim vrs As String = ""
        Dim cnt As String = ""
        Dim i As Integer
        Dim len As Integer

        Try
            ' The StreamWriter(path) constructor creates or overwrites the file, which the
            ' overwrite prompt in btnDownload_Click has already confirmed.
            Dim sw As New System.IO.StreamWriter(path)

            ' The reply is a run of records, each a 4-digit length followed by that many
            ' characters. For "0003abc0002de": i=1 reads "0003", i becomes 5, "abc" is written, i
            ' becomes 7 and Next makes it 8. Then "0002" is read, "de" is written, and the loop
            ' ends. That gives two lines.
            For i = 1 To Returned.Length
                len = 4
                cnt = Mid(Returned, i, len)
                ' Decoding stops at the first length prefix that is not numeric. This includes the
                ' empty or short text Mid returns past the end of the reply.
                If Not IsNumeric(cnt) Then
                    Exit For
                End If

                len = CInt(cnt)
                i = i + 4

                vrs = Mid(Returned, i, len)
                sw.WriteLine(vrs)
                cntr += 1
                ' The -1 allows for the loop's own Next increment, so i lands on the next record's
                ' length prefix.
                i = i + len - 1
            Next

            sw.Close()
            sw = Nothing
        Catch ex As Exception
            CloseProgress()
            MessageBox.Show("Failed to create the file", ex.Message,
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Error,
                            MessageBoxDefaultButton.Button1,
                            "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                            0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
            Return False
        End Try

        CloseProgress()
        ' Gives, for example, "1 line written to file" or "3 lines written to file".
        DisplayStatus(cntr.ToString & " line" & IIf(cntr = 1, "", "s").ToString & " written to file")

        Return True

    End Function

    Private Sub qtbFilename_TextChanged(sender As Object, e As EventArgs) Handles qtbFilename.TextChanged

        CheckFileExists()

    End Sub

    ''' <summary>
    ''' With saySaved True, the label reads "file saved" on a green background; otherwise it reads
    ''' "file exists". Any error while reading the file info leaves the label hidden.
    ''' </summary>
    Private Sub CheckFileExists(Optional ByVal saySaved As Boolean = False)

        Dim f As String = qtbFilename.Text.Trim

        qlFileExists.Visible = False
        qlFileSaved.Visible = False
        ' The button depends only on a non-blank filename. The folder is checked in
        ' btnDownload_Click.
        btnDownload.Enabled = (f <> "")

        If f = "" Then
            Exit Sub
        End If

        ' A normalised folder is either "" or ends with "\", so a length of 1 or less means no
        ' folder has been chosen.
        If DestinationFolder.Length <= 1 Then
            Exit Sub
        End If

        f = DestinationFolder & qtbFilename.Text

        Dim sz As New StringBuilder

        If My.Computer.FileSystem.FileExists(f) Then
            Try
                Dim fi As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(f)

                If saySaved Then
                    sz.Append("file saved: ")
                    qlFileSaved.ForeColor = Color.Black
                    qlFileSaved.BackColor = Color.LightGreen
                Else
                    sz.Append("file exists: ")
                    qlFileSaved.ForeColor = Color.Black
                    qlFileSaved.BackColor = SystemColors.Control
                End If

                Dim t As String = modGlobal.FormatTELTANORDateString(fi.LastWriteTime, True)
                ' The formatted timestamp is split on spaces. The first part is shown as the date
                ' and the second as the time.
                Dim parts As String() = Split(t, " ")
                If parts.Length = 0 Then
                    sz.Append(t)
                    sz.Append(Space(4))
                Else
                    sz.AppendLine()
                    sz.Append("Date: ")
                    sz.AppendLine(parts(0))
                    sz.Append("Time: ")
                    sz.AppendLine(parts(1))
                End If

                sz.Append("Size: ")
                ' Adds digit grouping, so 12345 is shown as "12,345" in the current culture's
                ' format. A size of exactly 1 uses the singular "byte".
                sz.Append(Format(fi.Length, "#,##0"))
                If fi.Length = 1 Then
                    sz.Append(" byte")
                Else
                    sz.Append(" bytes")
                End If

                qlFileSaved.Text = sz.ToString
                qlFileSaved.Visible = True

            Catch ex As Exception
            End Try

        End If

    End Sub


    Private Sub GetSettings()

        ' The window placement is restored before the folders are loaded, because adding a folder
        ' resizes the combobox.
        SetupFormLocSize(Me, SettingsXMLDownloadFileFormLocSize, False)

        LoadDownloadFolders()

    End Sub

    Private Sub SaveSettings()

        If Me.WindowState = FormWindowState.Normal Then
            SaveFormLocSize(Me, SettingsXMLDownloadFileFormLocSize)
        End If

        ' Stores the normalised folder, which LoadDownloadFolders reselects the next time the form
        ' opens.
        SettingsRCA341DownloadFolder = DestinationFolder

    End Sub

    ''' <summary>
    ''' The combobox shows the placeholder and DestinationFolder is cleared while the dialog is
    ''' open. The previous folder is used as the dialog's starting path.
    ''' </summary>
    Private Sub GetDownloadFolder()

        Dim i As Integer = tcbDownloadFolders.SelectedIndex
        Dim previousFolder As String = DestinationFolder

        DestinationFolder = ""

        _LoadingFolders = True
        tcbDownloadFolders.SelectedIndex = 0
        _LoadingFolders = False

        With FolderBrowserDialog1
            If previousFolder <> "" Then
                .SelectedPath = previousFolder
            End If

            If .ShowDialog <> Windows.Forms.DialogResult.OK Then
                ' On cancel, the earlier index is restored without the _LoadingFolders flag, so
                ' SelectedIndexChanged runs for that change.
                tcbDownloadFolders.SelectedIndex = i
                Exit Sub
            End If

            ' The property normalises the path first, so the combobox and the settings receive the
            ' version with the trailing backslash. selectIt True makes it the current item.
            DestinationFolder = .SelectedPath
            AddDownloadFolder(DestinationFolder, True, False)

        End With

    End Sub

    ''' <summary>
    ''' One handler serves all three commands. Only the Button leaves the form open after a
    ''' successful download. The menu item and toolbar button close the form.
    ''' </summary>
    Private Sub btnDownload_Click(sender As Object, e As EventArgs) _
            Handles btnDownload.Click,
                    tsmSaveAndReturn.Click,
                    tsbSaveAndReturn.Click


        DisplayStatus("")

        Dim f As String = qtbFilename.Text.Trim
        If f = "" Then
            Exit Sub
        End If

        Dim justDownload As Boolean = TypeOf sender Is Button

        ' A filename with no dot at all gets ".xml" appended, so "PER2401" becomes "PER2401.xml",
        ' while "a.b" is left unchanged. Writing the text back runs CheckFileExists.
        If InStr(f, ".") = 0 Then
            f &= ".xml"
            qtbFilename.Text = f
        End If

        If Trim(_DestinationFolder) = "" Then
            DisplayStatus("Please select a Destination Folder")
            Exit Sub
        End If

        With My.Computer.FileSystem

            If Not .DirectoryExists(DestinationFolder) Then
                MessageBox.Show("The folder" & vbNewLine &
                                DestinationFolder & vbNewLine &
                                "does not exist",
                                "",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.None,
                                MessageBoxDefaultButton.Button1,
                                "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                                0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                Exit Sub
            End If

            ' f is for the file
            f = DestinationFolder & qtbFilename.Text

            ' The overwrite prompt defaults to Cancel, so pressing Enter keeps the existing file.
            If .FileExists(f) Then
                If MessageBox.Show("File exists" & vbNewLine &
                                   "Overwrite the file?",
                                   Me.Text,
                                   MessageBoxButtons.OKCancel,
                                   MessageBoxIcon.Question,
                                   MessageBoxDefaultButton.Button2,
                                   "Overwrite File", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                                   0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center) = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
            End If

        End With

        If DownloadFile(f) Then
            ' Refreshes the label in its "file saved" form, showing the new date and size.
            CheckFileExists(True)
            MessageBox.Show("Download succeeded",
                            "Download XML File",
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Information,
                            MessageBoxDefaultButton.Button1,
                            "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                            0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
            If justDownload = False Then
                Me.Close()
            End If
        Else
        End If

    End Sub

    ''' <summary>
    ''' The open dialog is used only to pick a name and folder, so CheckFileExists False lets a new
    ''' name be typed. Any exception is discarded.
    ''' </summary>
    Private Sub btnOpenFile_Click(sender As Object, e As EventArgs) Handles btnOpenFile.Click

        Try
            With OpenFileDialog1
                .CheckPathExists = True
                .CheckFileExists = False
                .DefaultExt = ".xml"
                .FileName = qtbFilename.Text.Trim
                .Filter = "xml files (*.xml)|*.xml|All Files (*.*)|*.*"
                .InitialDirectory = DestinationFolder
                .Multiselect = False
                .RestoreDirectory = False
                .Title = Me.Text
                .ValidateNames = True

                .ShowDialog()

                If .SafeFileName = "" Then
                    Exit Sub
                End If

                If Not .FileName.Contains("\") Then
                    Exit Sub
                End If

                Dim fp As String = My.Computer.FileSystem.GetParentPath(.FileName) & "\"
                ' The parent folders are compared case-insensitively. A different folder becomes
                ' the destination and is added to the list and the settings.
                If fp.ToLower = DestinationFolder.ToLower Then
                Else
                    DestinationFolder = fp
                    AddDownloadFolder(fp, True, False)
                End If

                ' Only the bare filename goes into the textbox, because the folder is held in
                ' DestinationFolder.
                qtbFilename.Text = .SafeFileName
            End With

        Catch ex As Exception

        End Try

    End Sub

    Private Sub tsmChooseDownloadFolder_Click(sender As Object, e As EventArgs) _
            Handles tsmChooseDownloadFolder.Click,
                     tsbChooseDownloadFolder.Click

        GetDownloadFolder()

    End Sub

    ''' <summary>
    ''' Choosing the placeholder opens the folder browser. Any other entry becomes the destination
    ''' directly.
    ''' </summary>
    Private Sub tcbDownloadFolders_DropDownClosed(sender As Object, e As EventArgs) Handles tcbDownloadFolders.DropDownClosed

        If tcbDownloadFolders.SelectedItem Is Nothing Then
            Exit Sub
        End If

        If tcbDownloadFolders.SelectedItem.ToString = "<choose download folder ...>" Then
            _GetDownloadFolderCalledFromDropDownClosed = True
            GetDownloadFolder()
            _GetDownloadFolderCalledFromDropDownClosed = False
        Else
            DestinationFolder = tcbDownloadFolders.SelectedItem.ToString
        End If

    End Sub

    Private Sub tcbDownloadFolders_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tcbDownloadFolders.SelectedIndexChanged

        If tcbDownloadFolders.SelectedItem Is Nothing Then
            Exit Sub
        End If

        ' Changes while the list is dropped down are left to DropDownClosed. Changes made by code
        ' under _LoadingFolders are ignored.
        If tcbDownloadFolders.DroppedDown OrElse _LoadingFolders Then
            'do nothing
        Else

            If _GetDownloadFolderCalledFromDropDownClosed Then 'this is disgusting, but it works!
                _GetDownloadFolderCalledFromDropDownClosed = False
                CheckFileExists()
            ElseIf tcbDownloadFolders.SelectedItem.ToString = "<choose download folder ...>" Then
                GetDownloadFolder()
                CheckFileExists()
            Else
                DestinationFolder = tcbDownloadFolders.SelectedItem.ToString
            End If

        End If

    End Sub

    Private Sub tsmClose_Click(sender As Object, e As EventArgs) Handles tsmClose.Click,
                                                                         tsbClose.Click

        Me.Close()

    End Sub

    Private Sub tsmOriginal_Click(sender As Object, e As EventArgs) Handles tsmOriginal.Click

        qtbFilename.Text = _OriginalFilename

    End Sub

    ''' <summary>
    ''' With tcbOnly False, the folder is also added to the remembered settings array, skipping
    ''' names already there in any letter case. A new entry goes at index 1, just after the
    ''' placeholder, or at index 0 when the list is empty.
    ''' </summary>
    Private Sub AddDownloadFolder(ByVal folder As String,
                                  ByVal selectIt As Boolean,
                                  ByVal tcbOnly As Boolean)

        If tcbOnly = False Then

            Try

                If modGlobal.SettingsRCA341DownloadFolders Is Nothing Then
                    ' Replaces a missing array with one empty slot, which the next branch fills.
                    modGlobal.SettingsRCA341DownloadFolders = New String(0) {}
                End If

                If modGlobal.SettingsRCA341DownloadFolders.Length = 0 Then
                    ReDim modGlobal.SettingsRCA341DownloadFolders(0)
                    modGlobal.SettingsRCA341DownloadFolders(0) = folder
                ElseIf modGlobal.SettingsRCA341DownloadFolders(0) Is Nothing Then
                    modGlobal.SettingsRCA341DownloadFolders(0) = folder
                Else
                    Dim s As String
                    Dim stringFound As Boolean
                    For Each s In modGlobal.SettingsRCA341DownloadFolders
                        If s.ToLower = folder.ToLower Then
                            stringFound = True
                            Exit For
                        End If
                    Next
                    If Not stringFound Then
                        ' Grows the array by one and puts the folder in the new last slot.
                        ReDim Preserve modGlobal.SettingsRCA341DownloadFolders(modGlobal.SettingsRCA341DownloadFolders.Length)
                        modGlobal.SettingsRCA341DownloadFolders(modGlobal.SettingsRCA341DownloadFolders.Length - 1) = folder
                    End If
                End If

            Catch ex As Exception

            End Try

        End If

        Try

            If tcbDownloadFolders.Items.Contains(folder) Then
                If selectIt Then
                    _LoadingFolders = True
                    tcbDownloadFolders.SelectedIndex = tcbDownloadFolders.Items.IndexOf(folder)
                    _LoadingFolders = False
                End If
            Else

                ' The flag covers both insertion and selection, so neither change runs the
                ' SelectedIndexChanged logic.
                _LoadingFolders = True

                If tcbDownloadFolders.Items.Count = 0 Then
                    tcbDownloadFolders.Items.Add(folder)
                    If selectIt Then
                        tcbDownloadFolders.SelectedIndex = 0
                    End If
                Else
                    tcbDownloadFolders.Items.Insert(1, folder)
                    If selectIt Then
                        tcbDownloadFolders.SelectedIndex = 1
                    End If
                End If

                _LoadingFolders = False

            End If

            Dim size As New SizeF
            Using g As Graphics = Me.CreateGraphics()
                size = g.MeasureString(folder, tcbDownloadFolders.Font)
            End Using
            If (size.ToSize.Width > _TextWidest) Then _TextWidest = size.ToSize.Width
            ' The combobox is sized to the widest folder seen so far plus 20 pixels of padding.
            tcbDownloadFolders.Width = _TextWidest + 20

        Catch ex As Exception

        End Try

    End Sub

    Private Sub StartProgress()

        With tspProgress
            ' Switching to Blocks before resetting Value to 0 restarts the bar, and then the
            ' marquee animation resumes.
            .Style = ProgressBarStyle.Blocks
            .Value = 0
            .Style = ProgressBarStyle.Marquee
            .Visible = True
        End With

    End Sub

    ''' <summary>
    ''' By default the bar is filled to 100 in block style. The timer then hides it on its next
    ''' tick, so the full bar is seen briefly.
    ''' </summary>
    Private Sub CloseProgress(Optional ByVal Peg As Boolean = True)

        Try
            With tspProgress
                .Style = ProgressBarStyle.Blocks
                If Peg = True Then
                    .Value = 100
                End If
            End With

            tmrCloseProgress.Enabled = True

        Catch ex As Exception
            ' If updating the bar fails, it is hidden at once and the timer stays off.
            tspProgress.Visible = False
            tmrCloseProgress.Enabled = False
        End Try

    End Sub

    ''' <summary>
    ''' Acts as a one-shot timer. The first tick hides the bar and disables the timer again.
    ''' </summary>
    Private Sub tmrCloseProgress_Tick(sender As Object, e As EventArgs) Handles tmrCloseProgress.Tick

        tspProgress.Visible = False
        tmrCloseProgress.Enabled = False

    End Sub

    Private Sub tsbPrintScreen_Click(sender As Object, e As EventArgs) Handles tsbPrintScreen.Click,
                                                                               tsmPrintScreen.Click


        PrintForm(Me, True, True, "")

    End Sub
End Class
