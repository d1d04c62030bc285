Imports System.Reflection

' All tests run on one STA thread, as the program's forms, My.Application and My.Settings do.
<Assembly: Apartment(Threading.ApartmentState.STA)>

''' <summary>
''' The screen as the tests use it: windows of known colours at known places, the real pointer and
''' keyboard (through xdotool), and waiting while the program handles its messages.
''' </summary>
Public Module Desktop

    Private Structure XSetWindowAttributes
        Dim backgroundPixmap, backgroundPixel, borderPixmap, borderPixel As IntPtr
        Dim bitGravity, winGravity, backingStore As Integer
        Dim backingPlanes, backingPixel As IntPtr
        Dim saveUnder As Integer
        Dim eventMask, doNotPropagateMask As IntPtr
        Dim overrideRedirect As Integer
        Dim colormap, cursor As IntPtr
    End Structure

    Private Declare Function XOpenDisplay Lib "libX11.so.6" (name As IntPtr) As IntPtr
    Private Declare Function XDefaultRootWindow Lib "libX11.so.6" (display As IntPtr) As IntPtr
    Private Declare Function XCreateWindow Lib "libX11.so.6" (display As IntPtr, parent As IntPtr, x As Integer, y As Integer,
        width As Integer, height As Integer, borderWidth As Integer, depth As Integer, windowClass As Integer, visual As IntPtr,
        valueMask As IntPtr, ByRef attributes As XSetWindowAttributes) As IntPtr
    Private Declare Function XMapWindow Lib "libX11.so.6" (display As IntPtr, window As IntPtr) As Integer
    Private Declare Function XLowerWindow Lib "libX11.so.6" (display As IntPtr, window As IntPtr) As Integer
    Private Declare Function XDestroyWindow Lib "libX11.so.6" (display As IntPtr, window As IntPtr) As Integer
    Private Declare Function XSync Lib "libX11.so.6" (display As IntPtr, discard As Boolean) As Integer

    Private xDisplay As IntPtr
    Private ReadOnly xWindows As New List(Of IntPtr)

    ''' <summary>
    ''' A plain X window of one colour at a place on the screen (or inside parent), that no window
    ''' manager moves or frames, below the program's windows. The X server paints it, so it is always up
    ''' to date.
    ''' </summary>
    Public Function ShowWindow(bounds As Rectangle, color As Color, Optional parent As IntPtr = Nothing) As IntPtr
        If xDisplay = IntPtr.Zero Then xDisplay = XOpenDisplay(IntPtr.Zero)
        Dim topLevel = parent = IntPtr.Zero
        If topLevel Then parent = XDefaultRootWindow(xDisplay)
        Dim attributes As New XSetWindowAttributes With {.backgroundPixel = New IntPtr(color.ToArgb And &HFFFFFF), .overrideRedirect = 1}
        Dim window = XCreateWindow(xDisplay, parent, bounds.X, bounds.Y, bounds.Width, bounds.Height, 0, 0, 1, IntPtr.Zero,
                                   New IntPtr(2 Or 512), attributes)
        XMapWindow(xDisplay, window)
        XLowerWindow(xDisplay, window)
        XSync(xDisplay, False)
        ' A window inside another goes when that one does.
        If topLevel Then xWindows.Add(window)
        Pump(100)
        Return window
    End Function

    Public Sub CloseWindows()
        For Each window In xWindows
            XDestroyWindow(xDisplay, window)
        Next
        xWindows.Clear()
        If xDisplay <> IntPtr.Zero Then XSync(xDisplay, False)
    End Sub

    ''' <summary>Real pointer and keyboard input, which the program then handles.</summary>
    Public Sub Xdotool(arguments As String)
        SendInput(arguments)
        Pump(200)
    End Sub

    Public Sub SendInput(arguments As String)
        Using tool = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False})
            tool.WaitForExit()
        End Using
    End Sub

    ''' <summary>
    ''' Runs the message loop for a while. It is the loop Application.Run runs, since under Mono only
    ''' that one hands keys such as Escape to a form's CancelButton (DoEvents does not).
    ''' </summary>
    Public Sub Pump(milliseconds As Integer)
        Dim deadline = Now.AddMilliseconds(milliseconds)
        Using loopContext As New ApplicationContext, stopper As New Timer With {.Interval = 20}
            AddHandler stopper.Tick,
                Sub()
                    ' A modal dialog's own loop runs inside this one; the loop ends after it. One that
                    ' nothing answers is closed 10 s on, so that no test waits on it. A closed dialog's
                    ' loop can still be running, and ExitThread ends this loop only while it runs, so
                    ' it is asked on each tick until this loop ends.
                    Dim modal = Application.OpenForms.Cast(Of Form).Where(Function(form) form.Modal).ToList()
                    If Now > deadline.AddSeconds(10) Then modal.ForEach(Sub(form) form.Close())
                    If Now < deadline OrElse modal.Count > 0 Then Return
                    loopContext.ExitThread()
                End Sub
            stopper.Start()
            Application.Run(loopContext)
        End Using
    End Sub

    ''' <summary>Where a control really is on the screen: a window manager's frame moves it.</summary>
    Public Function OnScreen(control As Control) As Rectangle
        Dim bounds As New fenreMex.apiModule.windowRectangle
        fenreMex.apiModule.GetWindowRect(control.Handle, bounds)
        Return Rectangle.FromLTRB(bounds.Left, bounds.Top, bounds.Right, bounds.Bottom)
    End Function

    Public Sub Click(control As Control)
        Dim place = OnScreen(control)
        Xdotool($"mousemove {place.X + 10} {place.Y + 10} click 1")
    End Sub

    ''' <summary>The main window, shown, as a start leaves it once the greeting is closed.</summary>
    Public Function ShowMain() As fenreMex.frmMain
        Dim main = fenreMex.My.Forms.frmMain
        main.Show()
        Pump(300)
        main.Location = New Point(560, 560)
        Pump(300)
        Return main
    End Function
End Module

''' <summary>
''' Every test starts from the default settings, past the first-run greeting, with no target and
''' no capture, and leaves no window behind. A started program takes My.Application.Info from
''' fenreMex.exe, its entry assembly; under the test runner it is pointed there too.
''' </summary>
Public MustInherit Class DesktopTest

    ''' <summary>What the program's event handlers threw; the host only reports it.</summary>
    Private ReadOnly thrown As New List(Of Exception)

    <SetUp>
    Public Sub StartFresh()
        thrown.Clear()
        AddHandler Application.ThreadException, AddressOf Record
        GetType(ApplicationServices.ApplicationBase).GetField("m_AssemblyInfo", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .SetValue(fenreMex.My.Application, New ApplicationServices.AssemblyInfo(GetType(fenreMex.frmMain).Assembly))
        fenreMex.My.Settings.Reset()
        fenreMex.My.Settings.isProgramsFirstRun = False
        fenreMex.apiModule.whPoint = IntPtr.Zero
        fenreMex.screenShotModule.drawBitmapBuffer = Nothing
        fenreMex.screenShotModule.drawX = 0 : fenreMex.screenShotModule.drawY = 0
        fenreMex.screenShotModule.drawWidth = 0 : fenreMex.screenShotModule.drawHeight = 0
    End Sub

    Private Sub Record(sender As Object, e As Threading.ThreadExceptionEventArgs)
        thrown.Add(e.Exception)
    End Sub

    <TearDown>
    Public Sub CloseWindows()
        For Each window In Application.OpenForms.Cast(Of Form).ToList()
            window.Dispose()
        Next
        Desktop.CloseWindows()
        SendInput("mouseup 1 mouseup 2")
        Pump(200)
        RemoveHandler Application.ThreadException, AddressOf Record
        Assert.IsEmpty(thrown)
    End Sub
End Class
