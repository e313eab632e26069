Imports System.IO.MemoryMappedFiles

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Form1 holds the single-copy mutex on the thread that first loaded it, and closing a form ends the
' process: so every form of the tests lives on one thread, and is disposed, not closed, when done.
Friend Module TestUi
    Private ReadOnly Work As New Concurrent.BlockingCollection(Of Action)
    Private Worker As Thread
    ' The settings file of a Form1 in this process, and of the program started as a child
    Friend ReadOnly IniFile As String = Path.Combine(Application.StartupPath, "Theremino_Helper_INI.txt")
    Friend ReadOnly ProgramIniFile As String = Path.Combine(ProgramDir(), "Theremino_Helper_INI.txt")

    ' The project's root, and the program built beside these tests (tests/bin/X/net48 -> src/bin/X/net48)
    Private Function RootDir() As String
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(root, "stubs"))
            root = Path.GetDirectoryName(root)
        Loop
        Return root
    End Function
    Private Function ProgramDir() As String
        Return Path.Combine(RootDir(), "src", AppDomain.CurrentDomain.BaseDirectory.Substring(Path.Combine(RootDir(), "tests").Length + 1))
    End Function

    Friend Sub OnUiThread(ByVal a As Action)
        If Worker Is Nothing Then
            Worker = New Thread(Sub()
                                    For Each w As Action In Work.GetConsumingEnumerable() : w() : Next
                                End Sub) With {.IsBackground = True}
            Worker.SetApartmentState(ApartmentState.STA)
            Worker.Start()
        End If
        Dim err As Exception = Nothing
        Using done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try : a() : Catch ex As Exception : err = ex : End Try
                         done.Set()
                     End Sub)
            done.Wait()
        End Using
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    Friend Sub Pump(ByVal ms As Integer)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            Thread.Sleep(5)
        Loop While sw.ElapsedMilliseconds < ms
    End Sub

    ' A new Form1 shown as the program shows it, over the settings file given (Nothing: no file);
    ' the forms of earlier tests are disposed first.
    Friend Function ShowForm(Optional ByVal ini As String = Nothing) As Form1
        DisposeForms()
        WriteIni(IniFile, ini)
        Dim f As New Form1
        f.Show()
        Pump(200)
        Return f
    End Function

    ' The settings file holds ini; Nothing: there is none
    Private Sub WriteIni(ByVal file As String, ByVal ini As String)
        If ini Is Nothing Then IO.File.Delete(file) Else IO.File.WriteAllText(file, ini)
    End Sub

    Friend Sub DisposeForms()
        For Each old As Form1 In Application.OpenForms.OfType(Of Form1).ToList()
            old.Dispose()
        Next
        Pump(100)
    End Sub

    Private ReadOnly SlotsMap As MemoryMappedFile = MemoryMappedFile.CreateOrOpen(SlotsMapName, SlotsCount * 4)
    Friend Function ReadSlot(ByVal n As Integer) As Single
        Using a As MemoryMappedViewAccessor = SlotsMap.CreateViewAccessor()
            Return a.ReadSingle(n * 4)
        End Using
    End Function

    Friend Function ScreenCenter(ByVal c As Control) As String
        Dim p As Point = c.PointToScreen(New Point(c.Width \ 2, c.Height \ 2))
        Return p.X & " " & p.Y
    End Function

    Friend Sub Run(ByVal program As String, ByVal args As String)
        Using p As Process = Process.Start(program, args)
            If Not p.WaitForExit(20000) Then p.Kill()
        End Using
    End Sub

    ' ===============================================================================
    '  THE BUILT PROGRAM AS A CHILD PROCESS, for what ends it
    ' ===============================================================================
    ' Where the control that pick chooses stands on the screen, measured on a Form1 in this process
    ' that loads the same settings as the child will, then disposed.
    Friend Function ScreenPointOf(ByVal pick As Func(Of Form1, Control), ByVal ini As String) As String
        Dim at As String = Nothing
        OnUiThread(Sub()
                       at = ScreenCenter(pick(ShowForm(ini)))
                       DisposeForms()
                   End Sub)
        Return at
    End Function

    Friend Function StartProgram(ByVal ini As String, ByVal shutdownLog As String) As Process
        WriteIni(ProgramIniFile, ini)
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(ProgramDir(), "ThereminoHelper.exe") & """") With {.UseShellExecute = False}
        psi.EnvironmentVariables("PATH") = Path.Combine(RootDir(), "stubs") & ":" & psi.EnvironmentVariables("PATH")
        psi.EnvironmentVariables("SHUTDOWN_LOG") = shutdownLog
        Dim p As Process = Process.Start(psi)
        Run("xdotool", "search --sync --onlyvisible --name ""Theremino Helper - V""")
        Thread.Sleep(500)
        Return p
    End Function

    ' A program of the suite for Close all to end: a copy of sleep under a suite name
    Friend Function StartSuiteDummy() As Process
        Dim dummy As String = Path.Combine(Path.GetTempPath(), "Theremino_Dummy")
        File.Copy("/bin/sleep", dummy, True)
        Return Process.Start(dummy, "60")
    End Function
End Module
