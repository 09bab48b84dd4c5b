Imports System.Threading
Imports TELTANORSystem.TELTANORNetBase

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program for the tests on one UI thread, each start against a fresh copy of the stand-in
''' server's seed data and an empty user folder.
''' </summary>
Public Module ProgramHost
    Private _UIThread As Thread
    Private _Queue As New System.Collections.Concurrent.BlockingCollection(Of Action)

    ''' <summary>Runs body on the UI thread and waits for it; its exception is thrown here.</summary>
    Public Sub OnUI(ByVal body As Action)
        If _UIThread Is Nothing Then
            _UIThread = New Thread(Sub()
                                       For Each a As Action In _Queue.GetConsumingEnumerable()
                                           a()
                                       Next
                                   End Sub)
            _UIThread.IsBackground = True
            _UIThread.SetApartmentState(ApartmentState.STA)
            _UIThread.Start()
        End If
        Dim failure As Exception = Nothing
        Dim finished As New ManualResetEventSlim(False)
        _Queue.Add(Sub()
                       Try
                           body()
                       Catch ex As Exception
                           failure = ex
                       Finally
                           finished.Set()
                       End Try
                   End Sub)
        finished.Wait()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Starts the program as Sub Main does, short of Application.Run, and shows the main window.</summary>
    Public Sub StartProgram()
        Dim root As String = Path.Combine(Path.GetTempPath(), "SolteZaTests", Guid.NewGuid().ToString("N"))
        SolteZa.EntryPoint._ServerDataFolder = Path.Combine(root, "ServerData")
        TELTANORGlobal.TELTANORPathDataQCCUser = Path.Combine(root, "QCCUser")
        SolteZa.EntryPoint.Start()
        SolteZa.EntryPoint._mainForm.Show()
        Application.DoEvents()
    End Sub

    Public Sub CloseProgram()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
        Application.DoEvents()
    End Sub
End Module
