' Each test makes the form as the program does and acts on the controls that its Handles clauses name;
' stubs/suite.sh stands in for the suite that RunScript ends and starts. Run as root under xvfb-run.
Public Class LofixTests
    Implements IDisposable

    ''' <summary>
    ''' Shared scratch folder for every test; the constructor creates it and Dispose deletes it, so
    ''' each test starts from an empty folder.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "lofix-tests")

    Public Sub New()
        Directory.CreateDirectory(dir)
        ' Relative paths used during a test resolve inside dir, where suite.sh puts its files.
        Environment.CurrentDirectory = dir
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Clears the suite, waits up to 5 s for the three process names to vanish, then deletes
        ' the folder; the SpinUntil result is ignored, so the folder is deleted even after a
        ' timeout.
        Stub("clear", dir)
        SpinWait.SpinUntil(Function() Running().Count = 0, 5000)
        Directory.Delete(dir, True)
    End Sub

    Private Shared Sub Stub(ParamArray args As String())
        ' suite.sh is found four folders above the assembly's directory.
        Dim suite = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/suite.sh")
        ' Arguments are joined with single spaces and not quoted; WaitForExit makes each call
        ' finish before the test goes on.
        Process.Start("bash", suite & " " & String.Join(" ", args)).WaitForExit()
    End Sub

    Private Shared Function Running() As List(Of Integer)
        ' Collects the IDs of every process under any of the three names; tests compare this list
        ' before and after an action.
        Return {"LogiOverlay", "LogiOptions", "LogiOptionsMgr"}.SelectMany(Function(name) Process.GetProcessesByName(name)).Select(Function(p) p.Id).ToList()
    End Function

    Private Shared Sub Raise(target As Object, name As String, e As EventArgs)
        ' Calls a protected On* method through reflection, so the form's handlers run at once on
        ' the test thread without real input.
        target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

    Private Shared Function Shown() As Global.LOFIX.lofix
        Dim form As New Global.LOFIX.lofix()
        ' Show raises Load, so anything Load writes is already there when Shown returns.
        form.Show()
        Return form
    End Function

    ' Runs the form in a message loop of its own, as the program does; True when that loop ends within 5 s.
    Private Shared Function Ends(act As Action(Of Global.LOFIX.lofix)) As Boolean
        Dim runner As New Thread(Sub()
                                     Dim form As New Global.LOFIX.lofix()
                                     ' The action runs once the form is shown, after Load, inside
                                     ' the new loop; Join returns False if that loop is still
                                     ' running at 5 s, and IsBackground keeps a hung loop from
                                     ' holding the test host open.
                                     AddHandler form.Shown, Sub() act(form)
                                     Application.Run(form)
                                 End Sub) With {.IsBackground = True}
        runner.Start()
        Return runner.Join(5000)
    End Function

    <Fact>
    Public Sub LoadEndsTheRunningSuiteAndStartsBothExecutables()
        Stub("start", "LogiOptions", "LogiOptionsMgr")
        ' Both files are laid out, so Load finds each version.
        Stub("lay", "9", dir)
        Stub("lay", "8", dir)
        Dim old = Running()
        Using form = Shown()
            Dim console = form.RichTextBox_Console.Text
            ' Nothing named LogiOverlay was started, so Load reports its fix as unnecessary.
            Assert.Contains("Fix LogiOverlay unnecessary.", console)
            Assert.Contains("Fix LogiOptions it was done successfully.", console)
            Assert.Contains("Fix LogiOptionsMgr it was done successfully.", console)
            Assert.Contains("The LogiOptions 9.x.x file has been fixed successfully.", console)
            Assert.Contains("The LogiOptions 8.x.x file has been fixed successfully.", console)
            ' Found files set the countdown: both give 10, only 9.x.x gives 20, neither gives 100.
            Assert.Equal(10, form.countdown)
        End Using
        ' The old processes are gone; each started executable brings up the suite's three.
        Assert.True(SpinWait.SpinUntil(Function() Running().Count = 6 AndAlso Not Running().Intersect(old).Any(), 5000))
    End Sub

    <Fact>
    Public Sub LoadCountsFromWhatItFound()
        Stub("lay", "9", dir)
        Using form = Shown()
            ' Only the 9.x.x file is present here, so the countdown is 20.
            Assert.Equal(20, form.countdown)
        End Using
        Stub("clear", dir)
        Using form = Shown()
            Dim console = form.RichTextBox_Console.Text
            ' With no files, each message carries the path that was searched, on the line after
            ' it.
            Assert.Contains("The LogiOptions 9.x.x file was not found in the specified path." & vbCrLf & "C:\Program Files\Logitech\LogiOptions\", console)
            Assert.Contains("The LogiOptions 8.x.x file was not found in the specified path." & vbCrLf & "C:\ProgramData\Logishrd\LogiOptions\Software\Current\", console)
            Assert.Equal(100, form.countdown)
        End Using
    End Sub

    <Fact>
    Public Sub WithoutAdministratorRightsItExitsAndTouchesNothing()
        Stub("start")
        Stub("lay", "9", dir)
        Stub("lay", "8", dir)
        Dim old = Running()
        For Each file In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            ' Copies the build output so LOFIX.exe runs from dir.
            System.IO.File.Copy(file, Path.Combine(dir, Path.GetFileName(file)))
        Next
        ' The second run stands for a declined prompt: its copy of mono loses its run bit once it
        ' runs, so the restart is refused.
        System.IO.File.Copy("/usr/bin/mono", Path.Combine(dir, "refused"))
        For Each launcher In {"mono", "./refused"}
            ' runuser as nobody takes away administrator rights; xvfb-run -a picks a free display
            ' for each run.
            Dim info As New ProcessStartInfo("runuser", "-u nobody -- xvfb-run -a " & launcher & " LOFIX.exe") With {.WorkingDirectory = dir, .UseShellExecute = False, .RedirectStandardOutput = True}
            Using program = Process.Start(info)
                If launcher = "./refused" Then
                    ' Waits up to 60 s for the copied launcher to appear, then clears its run bit.
                    SpinWait.SpinUntil(Function() Process.GetProcessesByName("refused").Any(), 60000)
                    Process.Start("chmod", "a-x refused").WaitForExit()
                End If
                Assert.True(program.WaitForExit(60000))
                ' Each run must exit with code 0 and print no exception.
                Assert.Equal(0, program.ExitCode)
                Assert.DoesNotContain("Exception", program.StandardOutput.ReadToEnd())
            End Using
        Next
        Thread.Sleep(1000)
        ' A second later the same process IDs are running, in the same order, so nothing was ended
        ' or started.
        Assert.Equal(old, Running())
    End Sub

    <Fact>
    Public Sub CountdownShowsTheValueThenLowersItAndExitsPastZero()
        Using form = Shown()
            form.countdown = 11
            Raise(form.Timer1, "OnTick", EventArgs.Empty)
            ' Trace: countdown 11 shows "11" with its step text, then drops to 10; the next tick
            ' shows "10" and leaves 9.
            Assert.Equal(("11", "Load FIX LogiOptions", 10), (form.Label1.Text, form.Label2.Text, form.countdown))
            Raise(form.Timer1, "OnTick", EventArgs.Empty)
            Assert.Equal(("10", "Run LogiOptions", 9), (form.Label1.Text, form.Label2.Text, form.countdown))
        End Using
        Dim last As Global.LOFIX.lofix = Nothing
        Assert.True(Ends(Sub(form)
                             last = form
                             ' At 0 the tick shows "0", stops the timer and ends the loop, which
                             ' makes Ends return True.
                             form.countdown = 0
                         End Sub))
        Assert.Equal("0", last.Label1.Text)
        Assert.False(last.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub DragMovesTheFormByTheGrabPointWhileTheLeftButtonIsDown()
        Using form = Shown()
            For Each grip As Control In {form.Label_Title, form.Panel_Footer, form}
                form.Location = Point.Empty
                ' Grab at (50, 10) within the grip; after the cursor moves to (400, 300), the form
                ' moves so that the grab point lands there.
                Raise(grip, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 50, 10, 0))
                Cursor.Position = New Point(400, 300)
                Raise(grip, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 50, 10, 0))
                ' The grab point stays under the cursor.
                Assert.Equal(Cursor.Position, grip.PointToScreen(New Point(50, 10)))
                Dim moved = form.Location
                ' After release, a move with no button and a right-button drag must both leave the
                ' form where it is.
                Raise(grip, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 50, 10, 0))
                Cursor.Position = New Point(420, 320)
                Raise(grip, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 70, 30, 0))
                Raise(grip, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 70, 30, 0))
                Raise(grip, "OnMouseMove", New MouseEventArgs(MouseButtons.Right, 0, 70, 30, 0))
                Assert.Equal(moved, form.Location)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub CloseEndsTheProgramAndMinimiseMinimises()
        ' Under Xvfb no window manager iconifies a shown window, so this form is left unshown.
        Using form As New Global.LOFIX.lofix()
            ' The form is never shown, so the click only sets WindowState.
            Raise(form.Label_Minimize, "OnClick", EventArgs.Empty)
            Assert.Equal(FormWindowState.Minimized, form.WindowState)
        End Using
        ' A click on the close label must end the form's message loop within 5 s.
        Assert.True(Ends(Sub(form) Raise(form.Label_Close, "OnClick", EventArgs.Empty)))
    End Sub
End Class
