Imports System.IO
Imports System.Runtime.ExceptionServices
Imports System.Runtime.InteropServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's own forms as the program runs them: each test on a UI thread of its own (My.Forms'
''' default instances are per thread), on real X windows, with keys pressed through XTEST (xdotool) and
''' dialogs answered from within their modal loops.
''' </summary>
Module Ui
    Private ReadOnly Started As New List(Of Process)
    Public ReadOnly Answered As New List(Of String)

    ReadOnly Property Forms As Global.Hide.My.MyProject.MyForms
        Get
            Return Global.Hide.My.MyProject.Forms
        End Get
    End Property

    Sub Run(ByVal body As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim thread As New Thread(
            Sub()
                ndShown = True : ndCanToggle = True : ndPasswordProtect = False : ndPassword = "" : ndInput = ""
                Answered.Clear()
                Try
                    body()
                Catch ex As Exception
                    failure = ExceptionDispatchInfo.Capture(ex)
                Finally
                    ' A form that Hide withdrew is no longer among Mono's open forms.
                    Dim made As Form() = {Forms.Main, Forms.frmControls, Forms.frmHelp, Forms.frmAbout, Forms.EnterPassword}
                    For Each f As Form In Application.OpenForms.Cast(Of Form).Concat(made).ToList()
                        f.Dispose()
                    Next
                    Application.DoEvents() ' sends Mono's pending window destructions to the X server
                    For Each p In Started
                        If Not p.HasExited Then p.Kill()
                    Next
                    Started.Clear()
                End Try
            End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        If Not thread.Join(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("A dialog was left open")
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>Main as the program makes it: the default instance, shown.</summary>
    Function ShowMain() As Global.Hide.Main
        Forms.Main.Show()
        Application.DoEvents()
        Return Forms.Main
    End Function

    ''' <summary>Pumps the UI thread's messages until the condition holds or the time is up.</summary>
    Function Until(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 8) As Boolean
        Dim ends = Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(5)
        Loop While Now < ends
        Return False
    End Function

    ''' <summary>Holds the keys down (xdotool's names, such as shift+F6) until the condition holds.</summary>
    Function Hold(ByVal keys As String, ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 8) As Boolean
        Sh("xdotool keydown " & keys)
        Try
            Return Until(condition, seconds)
        Finally
            Sh("xdotool keyup " & keys)
        End Try
    End Function

    ''' <summary>Runs the action once the condition holds, from the UI thread's message loop, modal ones too.</summary>
    Sub Later(ByVal ready As Func(Of Boolean), ByVal action As Action)
        Dim timer As New Windows.Forms.Timer With {.Interval = 20}
        AddHandler timer.Tick, Sub()
                                   If Not ready() Then Exit Sub
                                   timer.Dispose()
                                   action()
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Clicks the button of the next dialog with this title once it shows.</summary>
    Sub Answer(ByVal title As String, ByVal button As String)
        Later(Function() Dialog(title) IsNot Nothing,
              Sub()
                  Answered.Add(title)
                  Dialog(title).Controls.OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
              End Sub)
    End Sub

    Function Dialog(ByVal title As String) As Form
        Return Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.Text = title)
    End Function

    ''' <summary>Types the password into EnterPassword once it shows, and clicks OK.</summary>
    Sub TypePassword(ByVal password As String, Optional ByVal confirm As String = Nothing, Optional ByVal release As String = "")
        Later(Function() Forms.EnterPassword.Visible,
              Sub()
                  If release <> "" Then Sh("xdotool keyup " & release)
                  Forms.EnterPassword.Text1.Text = password
                  Forms.EnterPassword.Text2.Text = If(confirm, password)
                  Forms.EnterPassword.Okay.PerformClick()
              End Sub)
    End Sub

    ''' <summary>Runs a shell command and returns what it prints.</summary>
    Function Sh(ByVal command As String) As String
        Dim info As New ProcessStartInfo("bash", "-c ""timeout 20 " & command.Replace("""", "\""") & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Process.Start(info)
            Dim output = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output.Trim()
        End Using
    End Function

    Function Start(ByVal file As String, ByVal arguments As String, Optional ByVal proxy As String = Nothing) As Process
        Dim info As New ProcessStartInfo(file, arguments) With {.UseShellExecute = False}
        If proxy IsNot Nothing Then info.EnvironmentVariables("http_proxy") = proxy
        Dim p = Process.Start(info)
        Started.Add(p)
        Return p
    End Function

    ''' <summary>Starts an xlogo window with this title and returns the window.</summary>
    Function Xlogo(ByVal title As String) As String
        Start("xlogo", "-title " & title)
        Return Sh("xdotool search --sync --name ^" & title & "$").Split(CChar(vbLf)).First()
    End Function

    Function Mapped(ByVal window As String) As Boolean
        Return Sh("xwininfo -id " & window).Contains("IsViewable")
    End Function

    Sub Focus(ByVal window As String)
        Sh("xdotool windowfocus " & window)
    End Sub

    ''' <summary>Focuses the window and holds F9, Hide's default key for hiding it, until it is hidden.</summary>
    Sub HideByF9(ByVal window As String)
        Focus(window)
        Hold("F9", Function() Not Mapped(window))
    End Sub

    ''' <summary>The top-level X window of a form, which carries its title (Form.Handle is a child of it).</summary>
    Function Top(ByVal form As Form) As String
        Return Sh("xwininfo -tree -id " & form.Handle.ToString() & " | sed -n 's/.*Parent window id: \(0x[0-9a-f]*\).*/\1/p'")
    End Function

    ''' <summary>Clicks the middle of a control with the mouse, count times.</summary>
    Sub Click(ByVal control As Control, Optional ByVal area As Drawing.Rectangle = Nothing, Optional ByVal count As Integer = 1)
        If area.IsEmpty Then area = control.ClientRectangle
        Dim p = control.PointToScreen(New Drawing.Point(area.X + area.Width \ 2, area.Y + area.Height \ 2))
        Sh("xdotool mousemove " & p.X & " " & p.Y & " click --repeat " & count & " --delay 80 1")
        Until(Function() False, 0.5)
    End Sub

    ''' <summary>A copy of the built program in a folder of its own, for runs that write or end it.</summary>
    Function CopyOfProgram() As String
        Dim built = Path.GetDirectoryName(New Uri(GetType(Global.Hide.Main).Assembly.CodeBase).LocalPath)
        Dim folder = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        For Each file In Directory.GetFiles(built).Where(Function(f) Path.GetFileName(f).StartsWith("Hide.exe") OrElse Path.GetFileName(f).StartsWith("System."))
            IO.File.Copy(file, Path.Combine(folder, Path.GetFileName(file)))
        Next
        Return folder
    End Function

    ''' <summary>Starts the program as its users do and returns its main window.</summary>
    Function StartProgram(ByVal folder As String, Optional ByVal proxy As String = Nothing) As String
        Start("mono", Path.Combine(folder, "Hide.exe"), proxy)
        Return Sh("xdotool search --sync --name '^Hide! v'").Split(CChar(vbLf)).First()
    End Function

    <DllImport("libX11.so.6")> Private Function XOpenDisplay(ByVal name As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Function XInternAtom(ByVal display As IntPtr, ByVal name As String, ByVal onlyIfExists As Boolean) As Long
    End Function
    <DllImport("libX11.so.6")> Private Function XSendEvent(ByVal display As IntPtr, ByVal window As Long, ByVal propagate As Boolean, ByVal mask As Long, ByVal xevent As Long()) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Function XCloseDisplay(ByVal display As IntPtr) As Integer
    End Function

    ''' <summary>Asks a window to close as its title bar's close button does (WM_DELETE_WINDOW).</summary>
    Sub CloseWindow(ByVal window As String)
        Dim display = XOpenDisplay(IntPtr.Zero)
        Dim xevent(23) As Long ' an XClientMessageEvent in the 192 bytes of an XEvent
        xevent(0) = 33
        xevent(4) = CLng(window)
        xevent(5) = XInternAtom(display, "WM_PROTOCOLS", False)
        xevent(6) = 32
        xevent(7) = XInternAtom(display, "WM_DELETE_WINDOW", False)
        XSendEvent(display, CLng(window), False, 0, xevent)
        XCloseDisplay(display)
    End Sub
End Module
