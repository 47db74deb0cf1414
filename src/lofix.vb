' On load, the form writes a banner to its console box and then checks whether the current user
' holds administrator rights. Without them, it relaunches its own executable with an elevation
' request and ends the current process. With them, it kills every running process under three
' fixed names, logs the result for each name, and starts whichever of two fixed executables
' exists, lowering the shared countdown field. A timer then shows the countdown on each tick and
' exits the application once the count drops below zero. The mouse handlers share a pressed flag
' and a grab offset so the window can be dragged from the form, footer panel or title label.
Imports System.Security.Principal
Public Class lofix
    ''' <summary>
    ''' Ticks left before the application exits. RunScript sets it to 20 or 10 when it starts an
    ''' executable; if both executables exist, the later assignment leaves 10.
    ''' </summary>
    Public countdown As Integer = 100
    Private isMouseDown As Boolean = False
    Private startPoint As Point

    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, Panel_Footer.MouseDown, Label_Title.MouseDown
        If e.Button = MouseButtons.Left Then
            isMouseDown = True
            ' The sender converts the click point to screen coordinates, and PointToClient turns
            ' that into form coordinates, so a grab on the footer panel or title label still gives
            ' an offset relative to the form itself.
            startPoint = PointToClient(sender.PointToScreen(New Point(e.X, e.Y)))
        End If
    End Sub

    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, Panel_Footer.MouseMove, Label_Title.MouseMove
        If isMouseDown Then
            ' Screen cursor position minus the grab offset within the form: cursor at (400, 300)
            ' grabbed at (50, 10) of the form moves the form to (350, 290).
            Me.Location = New Point(Cursor.Position.X - startPoint.X, Cursor.Position.Y - startPoint.Y)
        End If
    End Sub

    Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, Panel_Footer.MouseUp, Label_Title.MouseUp
        If e.Button = MouseButtons.Left Then
            isMouseDown = False
        End If
    End Sub
    Private Sub StartCountdown()
        Timer1.Enabled = True
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The label shows the value before the decrement, so starting from 100 the timer shows 100
        ' down to 0 and exits on the 101st tick, when countdown reaches -1.
        Label1.Text = countdown.ToString()
        countdown -= 1

        If countdown < 0 Then
            Timer1.Enabled = False ' Detener el temporizador
            Label1.Text = "0"
            Application.Exit()
        End If

        ' The threshold is checked after the decrement, so the text switches on the tick that
        ' shows 10.
        If countdown < 10 Then
            Label2.Text = "Run LogiOptions"
        Else
            Label2.Text = "Load FIX LogiOptions"
        End If
    End Sub
    Private Sub RunScript()
        Dim principal As New WindowsPrincipal(WindowsIdentity.GetCurrent())

        If Not principal.IsInRole(WindowsBuiltInRole.Administrator) Then
            Dim startInfo As New ProcessStartInfo()
            startInfo.FileName = Process.GetCurrentProcess.MainModule.FileName
            startInfo.Verb = "runas" ' "runas" directs the operating system to request elevated privileges
            Try
                Process.Start(startInfo)
            Catch ex As System.ComponentModel.Win32Exception
                ' The prompt was declined or the start failed: this copy exits all the same.
            End Try
            ' Runs whether or not the relaunch succeeded, so a copy without administrator rights
            ' never reaches the kill loop below.
            Environment.Exit(0)
        End If

        Dim processNames As String() = {"LogiOverlay", "LogiOptions", "LogiOptionsMgr"}
        For Each processName In processNames
            Dim processes = Process.GetProcessesByName(processName)

            ' Every instance with the name is killed, and one log line is written per name rather
            ' than per process.
            If processes.Length > 0 Then
                For Each process In processes
                    process.Kill()
                Next
                RichTextBox_Console.Text &= vbCrLf & "Fix " & processName & " it was done successfully."
            Else
                RichTextBox_Console.Text &= vbCrLf & "Fix " & processName & " unnecessary."

            End If
        Next
        Dim executablePath9 As String = "C:\Program Files\Logitech\LogiOptions\LogiOptions.exe"
        ' This check and the next are independent, so both executables may be started in the same
        ' run.
        If System.IO.File.Exists(executablePath9) Then
            Process.Start(executablePath9)
            RichTextBox_Console.Text &= vbCrLf & "The LogiOptions 9.x.x file has been fixed successfully."
            countdown = 20
        Else
            RichTextBox_Console.Text &= vbCrLf & "The LogiOptions 9.x.x file was not found in the specified path."
            RichTextBox_Console.Text &= vbCrLf & "C:\Program Files\Logitech\LogiOptions\"
        End If
        Dim executablePath8 As String = "C:\ProgramData\Logishrd\LogiOptions\Software\Current\LogiOptionsUI.exe"
        If System.IO.File.Exists(executablePath8) Then
            Process.Start(executablePath8)
            RichTextBox_Console.Text &= vbCrLf & "The LogiOptions 8.x.x file has been fixed successfully."
            countdown = 10
        Else
            RichTextBox_Console.Text &= vbCrLf & "The LogiOptions 8.x.x file was not found in the specified path."
            RichTextBox_Console.Text &= vbCrLf & "C:\ProgramData\Logishrd\LogiOptions\Software\Current\"
        End If
    End Sub
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        RichTextBox_Console.Text = "Free Software MIT License"
        RichTextBox_Console.Text &= vbCrLf & "Buy me a beer🍻, a pizza🍕, or both 🧡!"
        RichTextBox_Console.Text &= vbCrLf & "LinkPayPal https://www.paypal.com/donate/?hosted_button_id=PLACEHOLDER_BUTTON_ID" & vbCrLf

        ' Start the script and the countdown
        RunScript()
        ' Comes after RunScript, so a copy that relaunches itself exits before its timer ever
        ' starts.
        StartCountdown()

    End Sub
    Private Sub Label_Close_Click(sender As Object, e As EventArgs) Handles Label_Close.Click
        Application.Exit()
    End Sub

    Private Sub label_minimize_Click(sender As Object, e As EventArgs) Handles Label_Minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub RichTextBox_Console_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox_Console.TextChanged

    End Sub

    Private Sub Label_Donate_Click(sender As Object, e As EventArgs) Handles Label_Donate.Click
        ' Opens the same donation address that the load banner prints.
        System.Diagnostics.Process.Start("https://www.paypal.com/donate/?hosted_button_id=PLACEHOLDER_BUTTON_ID")
    End Sub

End Class
