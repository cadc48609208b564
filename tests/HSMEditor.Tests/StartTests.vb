Imports System.IO
Imports System.Runtime.InteropServices
Imports HSM_Editor

Public Class StartTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    <Fact>
    Public Sub StartWithoutArgumentShowsMainWindowWithEmptyDocument()
        Run(Sub()
                StartEmpty()
                Assert.True(mainFrm.Visible)
                Assert.Equal(1, mainFrm.MdiChildren.Length)
                Assert.Equal("HSM_0000", Doc().Text)
                Assert.True(mainFrm.Toolbar1.Buttons.Item("sta").Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub StartWithHsmArgumentOpensThatDiagramMaximized()
        Dim file = TempHsm()
        Run(Sub()
                StartEmpty()
                Doc().AddFlow1.SaveFile(file)
            End Sub)
        CloseAll()
        ' modMain's CLAL_OPEN_FILE branch, after clsCmdLine accepted the argument, given relative
        ' to the working folder; opening the same file again brings its window to the front.
        Dim cwd = Environment.CurrentDirectory
        Environment.CurrentDirectory = Path.GetDirectoryName(file)
        Try
            Run(Sub()
                    Dim name = Path.GetFileName(file)
                    Assert.True(frmMain.IsThisAValidFile(name))
                    mainFrm = New frmMain
                    mainFrm.InitMainFrm(name, False)
                    Assert.Equal(Path.GetFileNameWithoutExtension(file), Doc().Text)
                    Assert.Equal(file, Doc().sFullDocname)
                    Assert.Equal(FormWindowState.Maximized, Doc().WindowState)
                    AnswerText(file)
                    mainFrm.mnuFileOpen.PerformClick()
                    Assert.Equal(1, mainFrm.MdiChildren.Length)
                End Sub)
        Finally
            Environment.CurrentDirectory = cwd
        End Try
    End Sub

    ''' <summary>The real program with a command line: /? shows help twice (help, then no file), a bad argument once.</summary>
    <Theory>
    <InlineData("/?", 2, "ProcessCmdLine: No file to open")>
    <InlineData("/tmp/nosuch.txt", 1, "ProcessCmdLine: Invalid command line")>
    Public Sub HelpSwitchOrBadArgumentShowsHelpBoxThenEnds(arg As String, boxes As Integer, logLine As String)
        Dim dir = LogFolder()
        Using p = StartProgram(dir, arg)
            Try
                For i = 1 To boxes
                    Assert.True(X11.CloseWindow("Command line help"), "help box " & i & " not shown")
                Next
                Assert.True(p.WaitForExit(20000), "program did not end")
            Finally
                If Not p.HasExited Then p.Kill()
            End Try
        End Using
        Assert.Contains(logLine, File.ReadAllText(Path.Combine(dir, "c:", "HSM.log")))
    End Sub

    ''' <summary>A quoted path with blanks is one argument, and a switch of the help text beside it still opens the file.</summary>
    <Fact>
    Public Sub StartWithAQuotedPathWithBlanksAndASwitchOpensThatDiagram()
        Dim dir = LogFolder(), file = Path.Combine(dir, "my dir", "a b.hsm")
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Run(Sub()
                StartEmpty()
                Doc().AddFlow1.SaveFile(file)
            End Sub)
        CloseAll()
        Using p = StartProgram(dir, """" & file & """ /D+")
            Try
                Assert.True(X11.CloseWindow(" - [a b]"), "the diagram's window not shown")
                Assert.True(p.WaitForExit(20000), "program did not end")
            Finally
                If Not p.HasExited Then p.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SecondInstanceHandOffFindsNoWindowAndLogsIt()
        Dim dir = LogFolder(), cwd = Environment.CurrentDirectory
        Environment.CurrentDirectory = dir
        Try
            prIns.ProcessNewInstances("/tmp/x.hsm")
        Finally
            Environment.CurrentDirectory = cwd
        End Try
        Assert.Contains("ProcessNewInstances: hFrm not found", File.ReadAllText(Path.Combine(dir, "c:", "HSM.log")))
    End Sub

    ''' <summary>The real program, started by Mono in that working folder with that command line.</summary>
    Private Shared Function StartProgram(dir As String, args As String) As Process
        Dim psi As New ProcessStartInfo("mono", """" & GetType(frmMain).Assembly.Location & """ " & args) With {.UseShellExecute = False, .WorkingDirectory = dir}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(psi)
    End Function

    ''' <summary>
    ''' A fresh working folder for the program's log: Mono 6.8 has no MONO_IOMAP, so c:\HSM.log is
    ''' the relative path c:/HSM.log, written only when a folder "c:" exists in the working folder.
    ''' </summary>
    Private Shared Function LogFolder() As String
        Dim dir = Path.Combine(Path.GetTempPath(), "hsmlog_" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(Path.Combine(dir, "c:"))
        Return dir
    End Function
End Class

''' <summary>Finds another process's top-level window by title on the X display and closes it as a window manager does.</summary>
Friend Module X11
    Private Declare Function XOpenDisplay Lib "libX11.so.6" (name As IntPtr) As IntPtr
    Private Declare Function XCloseDisplay Lib "libX11.so.6" (d As IntPtr) As Integer
    Private Declare Function XDefaultRootWindow Lib "libX11.so.6" (d As IntPtr) As IntPtr
    Private Declare Function XQueryTree Lib "libX11.so.6" (d As IntPtr, w As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef n As Integer) As Integer
    Private Declare Function XFetchName Lib "libX11.so.6" (d As IntPtr, w As IntPtr, ByRef name As IntPtr) As Integer
    Private Declare Function XFree Lib "libX11.so.6" (p As IntPtr) As Integer
    Private Declare Function XInternAtom Lib "libX11.so.6" (d As IntPtr, name As String, onlyIfExists As Boolean) As IntPtr
    Private Declare Function XSendEvent Lib "libX11.so.6" (d As IntPtr, w As IntPtr, propagate As Boolean, mask As IntPtr, ev As IntPtr()) As Integer
    Private Declare Function XFlush Lib "libX11.so.6" (d As IntPtr) As Integer

    Private Function FindWindow(d As IntPtr, title As String) As IntPtr
        Dim root, parent, children As IntPtr, n As Integer
        XQueryTree(d, XDefaultRootWindow(d), root, parent, children, n)
        Dim found = IntPtr.Zero
        For i = 0 To n - 1
            Dim w = Marshal.ReadIntPtr(children, i * IntPtr.Size), name As IntPtr
            If XFetchName(d, w, name) <> 0 AndAlso name <> IntPtr.Zero Then
                If Marshal.PtrToStringAnsi(name).EndsWith(title) Then found = w
                XFree(name)
            End If
        Next
        If children <> IntPtr.Zero Then XFree(children)
        Return found
    End Function

    ''' <summary>Waits up to 20 s for the window whose title ends so, sends it WM_DELETE_WINDOW and waits until it is gone.</summary>
    Public Function CloseWindow(title As String) As Boolean
        Dim d = XOpenDisplay(IntPtr.Zero)
        Try
            Dim w = IntPtr.Zero
            Dim limit = Now.AddSeconds(20)
            Do While w = IntPtr.Zero AndAlso Now < limit
                Threading.Thread.Sleep(200)
                w = FindWindow(d, title)
            Loop
            If w = IntPtr.Zero Then Return False
            ' XClientMessageEvent: type, serial, send_event, display, window, message_type, format, data.l
            Dim ev(23) As IntPtr
            ev(0) = New IntPtr(33) : ev(4) = w : ev(5) = XInternAtom(d, "WM_PROTOCOLS", False)
            ev(6) = New IntPtr(32) : ev(7) = XInternAtom(d, "WM_DELETE_WINDOW", False)
            XSendEvent(d, w, False, IntPtr.Zero, ev)
            XFlush(d)
            Do While FindWindow(d, title) = w AndAlso Now < limit
                Threading.Thread.Sleep(100)
            Loop
            Return FindWindow(d, title) <> w
        Finally
            XCloseDisplay(d)
        End Try
    End Function
End Module
