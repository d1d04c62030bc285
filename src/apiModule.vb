' Gathers Win32 declarations from user32, gdi32 and msimg32, with the message, flag and style
' constants and the structures those calls take, and adds a few helpers that walk window handles
' and read class names and titles. Callers reach it through module-level state. Fixed
' 255-character string buffers are handed to the native calls to fill. whPoint is the handle
' doWindowFlash acts on. Cursor coordinates and window image sizes are also kept as fields. The
' helpers return those shared buffer fields, so a later helper call refills what an earlier one
' returned. Window walks move IntPtr handles through GetWindow chains into Collections returned to
' callers.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System
Imports System.Drawing
Imports System.ValueType
''' <summary>
''' A Module makes every Public member reachable without qualification anywhere in the project, so
''' these declarations and fields act as program-wide globals.
''' </summary>
Module apiModule
    ''' <summary>
    ''' A synthesized key press takes two calls: one with KEYEVENTF_KEYDOWN and one with
    ''' KEYEVENTF_KEYUP for the same bVk. If the second call is left out, the system treats the key
    ''' as still held down.
    ''' </summary>
    Public Declare Sub keybd_event Lib "user32" Alias "keybd_event" _
    (ByVal bVk As Byte,
    ByVal bScan As Byte,
    ByVal dwFlags As Integer,
    ByVal dwExtraInfo As Integer)
    Public Const VK_LWIN As Integer = &H5B
    Public Const KEYEVENTF_EXTENDEDKEY As Integer = &H1
    Public Const KEYEVENTF_KEYDOWN As Integer = &H0
    Public Const KEYEVENTF_KEYUP As Integer = &H2
    ''' <summary>
    ''' Sending this virtual key through keybd_event as a down/up pair acts like pressing Print
    ''' Screen.
    ''' </summary>
    Public Const VK_SNAPSHOT As Integer = &H2C
    ''' <summary>
    ''' lpBits is a raw address held in an Integer. Passing 0 creates the bitmap without supplying
    ''' initial pixel data.
    ''' </summary>
    Public Declare Function CreateBitmap Lib "gdi32" Alias "CreateBitmap" _
    (ByVal nWidth As Integer,
    ByVal nHeight As Integer,
    ByVal nPlanes As Integer,
    ByVal nBitCount As Integer,
    ByVal lpBits As Integer) As IntPtr

    ''' <summary>
    ''' A memory DC made here pairs with a bitmap from CreateCompatibleBitmap as an off-screen
    ''' drawing surface for BitBlt. It is freed with DeleteDC, and the bitmap with DeleteObject.
    ''' </summary>
    Public Declare Function CreateCompatibleDC Lib "gdi32" Alias "CreateCompatibleDC" _
    (ByVal hdc As IntPtr) As IntPtr

    Public Declare Function CreateCompatibleBitmap Lib "gdi32" Alias "CreateCompatibleBitmap" _
    (ByVal hdc As IntPtr,
    ByVal nWidth As Integer,
    ByVal nHeight As Integer) As IntPtr

    ''' <summary>
    ''' doWindowFlash passes this as bInvert. A nonzero value toggles the window between its active
    ''' and inactive caption look once.
    ''' </summary>
    Public Const Invert As Integer = &H1

    'The FLASHW_STOP, FLASHW_CAPTION, FLASHW_TRAY, FLASHW_ALL, FLASHW_TIMER, FLASHW_TIMERNOFG
    'constants define the actions to perform and the method of flash. These values are for use
    'with the FlashWindowEx function.Setting a value of FLASHW_STOP flashes and stops and returns the window
    'to its original state. FLASHW_CAPTION flashes the title and taskbar items. FLASHW_TRAY flashes
    'the taskbar items. FLASHW_ALL flashes the title and taskbar items. Setting a value of FLASHW_TIMER
    'flashes continuously until the window comes to the foreground. FLASHW_TIMERNOFG flashes continuously
    'until the window comes to the foreground.
    Public Const FLASHW_STOP As Integer = 0 'stops flashing of window 
    Public Const FLASHW_CAPTION As Integer = &H1 ' flashes caption bar 
    Public Const FLASHW_TRAY As Integer = &H2 'flashes task bar button 
    ''' <summary>
    ''' Equals FLASHW_CAPTION Or FLASHW_TRAY, that is &amp;H1 Or &amp;H2 = &amp;H3.
    ''' </summary>
    Public Const FLASHW_ALL As Integer = &H3 'flashes all 
    Public Const FLASHW_TIMER As Integer = &H4 'flashes continuously 
    ''' <summary>
    ''' Equals FLASHW_TIMER (&amp;H4) combined with the &amp;H8 bit, giving &amp;HC.
    ''' </summary>
    Public Const FLASHW_TIMERNOFG As Integer = &HC 'same as timer until foreground

    ''' <summary>
    ''' Index values for a system-metrics query, selecting the primary screen width (0) and height
    ''' (1) in pixels.
    ''' </summary>
    Public Const SM_CXSCREEN As Integer = 0
    Public Const SM_CYSCREEN As Integer = 1
    ''' <summary>
    ''' After GetCursorInfo, the cursor is visible when (flags And CURSOR_SHOWING) is nonzero.
    ''' </summary>
    Public Const CURSOR_SHOWING As Integer = &H1

    Public Declare Auto Function FlashWindow Lib "user32" Alias "FlashWindow" _
    (ByVal hwnd As IntPtr,
    ByVal bInvert As Integer) As Integer

    Public Declare Function CreateCaret Lib "user32" Alias "CreateCaret" _
    (ByVal hwnd As IntPtr,
    ByVal hBitmap As Integer,
    ByVal nWidth As Integer,
    ByVal nHeight As Integer) As Integer

    Public Declare Function ShowCaret Lib "user32" Alias "ShowCaret" _
    (ByVal hwnd As IntPtr) As Integer

    ''' <summary>
    ''' Mouse input goes to the captured window until ReleaseCapture runs, so each SetCapture needs
    ''' a matching release.
    ''' </summary>
    Public Declare Function SetCapture Lib "user32" Alias "SetCapture" _
    (ByVal hwnd As IntPtr) As Integer

    Public Declare Function ReleaseCapture Lib "user32" Alias "ReleaseCapture" _
    () As Integer

    Public Const WM_SYSCOMMAND = &H112
    Public Const WM_ACTIVATE = &H6
    Public Const WM_SETFOCUS = &H7
    Public Const WM_LBUTTONDOWN = &H201
    Public Const WM_LBUTTONUP = &H202
    Public Const WM_LBUTTONDBLCLK = &H203
    Public Const WM_NCMBUTTONDOWN = &HA7
    Public Const WM_NCMBUTTONUP = &HA8
    ''' <summary>
    ''' Posting WM_NCLBUTTONDOWN with HTCAPTION as wParam makes a window behave as if its title bar
    ''' were pressed, which lets a drag move a borderless window.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN = &HA1
    Public Const WM_NCLBUTTONUP = &HA2

    ''' <summary>
    ''' Fills screen coordinates of the whole window. Width is Right - Left, so Left 100 and Right
    ''' 740 give 640.
    ''' </summary>
    Public Declare Function GetWindowRect Lib "user32" Alias "GetWindowRect" _
    (ByVal hwnd As IntPtr,
    ByRef lpRect As windowRectangle) As Integer

    ''' <summary>
    ''' Client coordinates always have Left and Top at 0, so Right and Bottom are the client width
    ''' and height.
    ''' </summary>
    Public Declare Function GetClientRect Lib "user32" Alias "GetClientRect" _
    (ByVal hwnd As IntPtr,
    ByRef lpRect As windowRectangle) As Integer

    ''' <summary>
    ''' Marshalled ByRef as the native RECT, so the four 32-bit fields must stay in this order.
    ''' </summary>
    Public Structure windowRectangle
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer
    End Structure

    Public cHwnd As IntPtr = Nothing
    ''' <summary>
    ''' The caller passes a preallocated buffer and its length. The return value is the number of
    ''' characters written, or 0 on failure.
    ''' </summary>
    Public Declare Auto Function GetClassName Lib "user32" _
    Alias "GetClassNameW" _
    (ByVal hwnd As IntPtr,
    ByVal lpClassName As String,
    ByVal nMaxCount As Integer) As Integer

    Public Declare Auto Function GetClassInfo Lib "user32" _
    Alias "GetClassInfoW" _
    (ByVal hInstance As Integer,
    ByVal lpClassName As String,
    ByRef lpWndClass As WNDCLASS) As Integer
    ''' <summary>
    ''' The native call expects cbSize in the WndClassEX passed in to hold the structure's size
    ''' before the call.
    ''' </summary>
    Public Declare Auto Function GetClassInfoEx Lib "user32" Alias "GetClassInfoExW" _
    (ByVal hInstance As Integer,
    ByVal lpClassName As String,
    ByRef lpWndClass As WndClassEX) As Integer

    ''' <summary>
    ''' Before the call, cbSize must hold Marshal.SizeOf of FLASHWINFO and dwFlags a combination of
    ''' the FLASHW_* constants. uCount sets how many flashes occur, and dwTimeout 0 uses the default
    ''' blink rate.
    ''' </summary>
    Public Declare Auto Function FlashWindowEx Lib "user32" Alias "FlashWindowEx" _
    (ByRef pfwi As FLASHWINFO) As Boolean

    ''' <summary>
    ''' Passing Nothing for either argument leaves that criterion unmatched. The result is a zero
    ''' handle when no top-level window fits.
    ''' </summary>
    Public Declare Auto Function FindWindow Lib "user32" Alias "FindWindow" _
    (ByVal lpClassName As String,
    ByVal lpWindowName As String) As IntPtr

    ''' <summary>
    ''' hWnd2 names the child after which the search continues. 0 starts with the first child of
    ''' hWnd1.
    ''' </summary>
    Public Declare Auto Function FindWindowEx Lib "user32" Alias "FindWindowEx" _
    (ByVal hWnd1 As IntPtr,
    ByVal hWnd2 As Integer,
    ByVal lpsz1 As String,
    ByVal lpsz2 As String) As Integer

    ''' <summary>
    ''' CloseWindow minimizes the window, while DestroyWindow below removes it. DestroyWindow only
    ''' succeeds for windows created by the calling thread.
    ''' </summary>
    Public Declare Auto Function CloseWindow Lib "user32" Alias "CloseWindow" _
    (ByVal hwnd As IntPtr) As Integer

    Public Declare Auto Function DestroyWindow Lib "user32" Alias "DestroyWindow" _
    (ByVal hwnd As IntPtr) As Integer

    ''' <summary>
    ''' A nonzero bRepaint makes the window repaint after the move.
    ''' </summary>
    Public Declare Auto Function MoveWindow Lib "user32" Alias "MoveWindow" _
    (ByVal hwnd As IntPtr,
    ByVal x As Integer,
    ByVal y As Integer,
    ByVal nWidth As Integer,
    ByVal nHeight As Integer,
    ByVal bRepaint As Integer) As Integer

    ''' <summary>
    ''' Used as hWndInsertAfter in SetWindowPos. Combining SWP_NOSIZE Or SWP_NOMOVE (1 Or 2 = 3)
    ''' changes only the z-order and leaves position and size alone.
    ''' </summary>
    Public Const HWND_TOPMOST As Integer = -1
    Public Const HWND_NOTOPMOST As Integer = -2
    Public Const SWP_NOSIZE As Integer = &H1
    Public Const SWP_NOMOVE As Integer = &H2
    Public Const WM_ENABLE As Integer = &HA
    Private Const BM_SETSTATE As Integer = &HF3
    ''' <summary>
    ''' 42 is the character code of an asterisk. As wParam of EM_SETPASSWORDCHAR it sets the mask
    ''' character of an edit control. EM_GETPASSWORDCHAR returns 0 when no mask is set.
    ''' </summary>
    Public Const asteriskKeyCode As Integer = 42
    Public Const EM_SETPASSWORDCHAR As Integer = &HCC
    Public Const EM_GETPASSWORDCHAR As Integer = &HD2
    Public Const ES_PASSWORD As Integer = &H20

    Public Declare Auto Function ShowWindow Lib "user32" Alias "ShowWindow" _
    (ByVal hwnd As IntPtr,
    ByVal nCmdShow As Integer) As Integer

    ''' <summary>
    ''' A DC obtained here has to be released with ReleaseDC, using the same hwnd.
    ''' </summary>
    Public Declare Auto Function GetDC Lib "user32" Alias "GetDC" _
    (ByVal hWnd As IntPtr) As IntPtr

    Public Declare Auto Function ReleaseDC Lib "user32" Alias "ReleaseDC" _
    (ByVal hwnd As IntPtr,
    ByVal hdc As IntPtr) As Integer

    Public Declare Auto Function GetDCEx Lib "user32" Alias "GetDCEx" _
    (ByVal hwnd As IntPtr,
    ByVal hrgnClip As IntPtr,
    ByVal flags As Integer) As IntPtr

    ''' <summary>
    ''' The result is a color value in 0x00BBGGRR order, so red is (value And &amp;HFF) and blue is
    ''' ((value &gt;&gt; 16) And &amp;HFF).
    ''' </summary>
    Public Declare Auto Function GetPixel Lib "gdi32" Alias "GetPixel" _
    (ByVal hdc As Integer,
    ByVal X As Integer,
    ByVal Y As Integer) As Integer

    ''' <summary>
    ''' The empty body is never run. The DllImport attribute makes the runtime bind the native
    ''' export instead. A copied icon must later go to DestroyIcon.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="CopyIcon")>
    Public Function CopyIcon(ByVal hIcon As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' On success the native call creates the hbmMask and hbmColor bitmaps, which the caller then
    ''' owns and frees with DeleteObject. hbmColor is zero for monochrome cursors.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="GetIconInfo")>
    Public Function GetIconInfo(ByVal hIcon As IntPtr,
    ByRef piconinfo As ICONINFO) As Boolean
    End Function

    <DllImport("user32.dll", EntryPoint:="DestroyIcon")>
    Public Function DestroyIcon(ByVal hIcon As IntPtr) As Boolean
    End Function

    Public Declare Function DeleteObject Lib "gdi32" Alias "DeleteObject" _
    (ByVal hObject As IntPtr) As Boolean

    ''' <summary>
    ''' The caller sets pci.cbSize to the structure size first, or the call fails.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="GetCursorInfo")>
    Public Function GetCursorInfo(ByRef pci As CURSORINFO) As Boolean
    End Function

    ''' <summary>
    ''' Calls whose arguments are all Integer bind to this Sub. Long arguments bind to the Function
    ''' overload declared further down.
    ''' </summary>
    Public Declare Sub SetWindowPos Lib "User32" Alias "SetWindowPos" _
    (ByVal hWnd As IntPtr,
    ByVal hWndInsertAfter As Integer,
    ByVal X As Integer,
    ByVal Y As Integer,
    ByVal cx As Integer,
    ByVal cy As Integer,
    ByVal wFlags As Integer)

    ''' <summary>
    ''' Returns the previous value at nIndex. Changing style bits such as ES_PASSWORD this way may
    ''' need a repaint before it shows.
    ''' </summary>
    Public Declare Auto Function SetWindowLong Lib "user32" Alias "SetWindowLongW" _
    (ByVal hwnd As IntPtr,
    ByVal nIndex As Integer,
    ByVal dwNewLong As Integer) As Integer

    Public Declare Auto Function GetActiveWindow Lib "user32" Alias "GetActiveWindow" _
    () As IntPtr

    Public Declare Auto Function GetDesktopWindow Lib "user32" Alias "GetDesktopWindow" _
    () As IntPtr

    ''' <summary>
    ''' GetActiveWindow answers for the calling thread only, whereas GetForegroundWindow reports the
    ''' window the user is working in, system-wide.
    ''' </summary>
    Public Declare Auto Function GetForegroundWindow Lib "user32" Alias "GetForegroundWindow" _
    () As IntPtr

    Public Declare Auto Function BringWindowToTop Lib "user32" Alias "BringWindowToTop" _
    (ByVal hwnd As IntPtr) As Boolean

    ''' <summary>
    ''' wCmd takes the GW_* constants below. A zero result marks the end of a chain, which is the
    ''' stop condition for the helper loops at the bottom.
    ''' </summary>
    Public Declare Auto Function GetWindow Lib "user32" Alias "GetWindow" _
    (ByVal hwnd As IntPtr,
    ByVal wCmd As Integer) As IntPtr

    ''' <summary>
    ''' WindowFromPoint takes screen coordinates. The ChildWindowFromPoint variants take coordinates
    ''' in the parent's client area and return only direct children.
    ''' </summary>
    Public Declare Auto Function WindowFromPoint Lib "user32" Alias "WindowFromPoint" _
    (ByVal xPoint As Integer,
    ByVal yPoint As Integer) As IntPtr

    Public Declare Auto Function ChildWindowFromPoint Lib "user32" Alias "ChildWindowFromPoint" _
    (ByVal hwnd As IntPtr,
    ByVal xPoint As Integer,
    ByVal yPoint As Integer) As IntPtr

    Public Declare Auto Function ChildWindowFromPointEx Lib "user32" Alias "ChildWindowFromPointEx" _
    (ByVal hwnd As IntPtr,
    ByVal xPoint As Integer,
    ByVal yPoint As Integer,
    ByVal flags As UInteger) As IntPtr

    Public Declare Auto Function RealChildWindowFromPoint Lib "user32" Alias "RealChildWindowFromPoint" _
    (ByVal hwnd As IntPtr,
    ByVal xPoint As Integer,
    ByVal yPoint As Integer) As IntPtr

    Public Declare Auto Function GetAncestor Lib "user32.dll" Alias "GetAncestor" _
    (ByVal hwnd As IntPtr,
    ByVal gaFlags As Integer) As IntPtr

    ''' <summary>
    ''' GW_HWNDFIRST/LAST pick the ends of hwnd's own sibling list, GW_HWNDNEXT steps down the
    ''' z-order, GW_CHILD enters the top child, and GW_OWNER gives the owner.
    ''' </summary>
    Public Const GW_CHILD As Integer = 5
    Public Const GW_OWNER As Integer = 4
    Public Const GW_HWNDFIRST As Integer = 0
    Public Const GW_HWNDNEXT As Integer = 2
    Public Const GW_HWNDLAST As Integer = 1
    ''' <summary>
    ''' List-box messages sent with SendMessage. LB_FINDSTRING matches a prefix, LB_FINDSTRINGEXACT
    ''' the whole item text.
    ''' </summary>
    Public Const LB_FINDSTRING As Integer = &H18F
    Public Const LB_FINDSTRINGEXACT As Integer = &H1A2
    Public Const LB_ITEMFROMPOINT As Integer = &H1A9
    Public Const LB_GETCOUNT As Integer = &H18B
    Public Const LB_GETTEXT As Integer = &H189
    Public Const LB_GETSELCOUNT As Integer = &H190
    Public Const LB_GETSELITEMS As Integer = &H191
    Public Const LB_ADDSTRING As Integer = &H180
    Public Const LB_GETHORIZONTALEXTENT As Integer = &H193
    Public Const LB_SETHORIZONTALEXTENT As Integer = &H194
    Public Const LB_SETSEL As Integer = &H185
    ''' <summary>
    ''' Each buffer holds 255 characters so native calls can write into it. Its length is what the
    ''' helpers below pass as the maximum count.
    ''' </summary>
    Public clsName As String = Space(255)
    Public pClsName As String = Space(255)
    Public pText As String = Space(255)
    Public wText As String = Space(255)
    ''' <summary>
    ''' Target handle for doWindowFlash, set by callers before flashing.
    ''' </summary>
    Public whPoint As IntPtr = 0
    Public pauseTimer As Boolean = False

    ''' <summary>
    ''' Unlike GetDC, this DC covers the whole window including title bar and borders. It is
    ''' released with ReleaseDC as well.
    ''' </summary>
    Public Declare Auto Function GetWindowDC Lib "user32" Alias "GetWindowDC" _
    (ByVal hwnd As IntPtr) As IntPtr

    ''' <summary>
    ''' This overload takes a DC held in an Integer. GetDC and GetWindowDC return pointer-sized
    ''' DCs, which go to the IntPtr overload above.
    ''' </summary>
    Public Declare Auto Function ReleaseDC Lib "user32" Alias "ReleaseDC" _
    (ByVal hWnd As IntPtr,
    ByVal hdc As Integer) As Integer

    ''' <summary>
    ''' For DCs from CreateCompatibleDC only. DCs from GetDC or GetWindowDC go to ReleaseDC.
    ''' </summary>
    Public Declare Auto Function DeleteDC Lib "gdi32" Alias "DeleteDC" _
    (ByVal hdc As IntPtr) As Integer

    ''' <summary>
    ''' cch counts the terminating null, so a buffer sized from GetWindowTextLength needs one extra
    ''' character.
    ''' </summary>
    Public Declare Auto Function GetWindowText Lib "user32" _
    Alias "GetWindowTextW" _
    (ByVal hwnd As IntPtr,
    ByVal lpString As String,
    ByVal cch As Integer) As Integer

    Public Declare Auto Function GetWindowTextLength Lib "user32" _
    Alias "GetWindowTextLengthW" _
    (ByVal hwnd As IntPtr) As Integer

    ''' <summary>
    ''' Blocks until a message arrives. It returns 0 for WM_QUIT and -1 on error, so a loop testing
    ''' only for nonzero also keeps running after an error.
    ''' </summary>
    Public Declare Auto Function GetMessage Lib "user32" Alias "GetMessageW" _
    (ByRef lpMsg As Msg,
    ByVal hwnd As IntPtr,
    ByVal wMsgFilterMin As Integer,
    ByVal wMsgFilterMax As Integer) As Integer

    Public Const WM_CHAR = &H102
    ''' <summary>
    ''' PostMessage queues the message and returns at once, nonzero on success. Overloads are chosen
    ''' by whether lParam is an Integer or a String.
    ''' </summary>
    Public declare Auto function PostMessage Lib "user32" Alias "PostMessageW" _
    (byVal hwnd As IntPtr, _
    byVal wMsg As Integer, _
    byVal wParam As Integer, _
    byVal lParam As Integer) As Integer

    Public Declare Auto Function PostMessage Lib "user32" Alias "PostMessageW" _
    (ByVal hwnd As IntPtr,
    ByVal wMsg As Integer,
    ByVal wParam As Integer,
    ByVal lParam As String) As Integer

    ''' <summary>
    ''' Bound to the ANSI entry point without Auto, so String lParam is marshalled as ANSI. The call
    ''' waits until the target window has handled the message.
    ''' </summary>
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" _
    (ByVal hwnd As IntPtr,
    ByVal wMsg As Integer,
    ByVal wParam As Integer,
    ByVal lParam As String) As Integer
    Public Const WM_COPY = &H301
    Public Const WM_CUT = &H300
    Public Const WM_PASTE = &H302
    Public Const WM_UNDO = &H304
    Public Const WM_CONTEXTMENU As Integer = &H7B
    ''' <summary>
    ''' wParam packs the virtual key in the low byte and modifier flags in the high byte. For
    ''' example, &amp;H241 is &amp;H02 (Ctrl) with &amp;H41 ('A'), and &amp;H45A is &amp;H04 (Alt)
    ''' with &amp;H5A ('Z').
    ''' </summary>
    Public Const WM_SETHOTKEY As Integer = &H32
    Public Const WM_SETTEXT As Integer = &HC
    Public Const WM_GETTEXT As Integer = &HD
    Public Const WM_SHOWWINDOW As Integer = &H18
    Public Const WM_USER As Integer = &H400
    Public Const WM_QUIT As Integer = &H12
    Public Const HK_SHIFTA As Integer = &H141
    Public Const HK_SHIFTB As Integer = &H142
    Public Const HK_CONTROLA As Integer = &H241
    Public Const HK_ALTZ As Integer = &H45A
    Public Const HTCAPTION As Integer = 2
    Public Const EM_UNDO As Integer = &HC7
    Public Const EM_SCROLLCARET As Integer = &HB7
    ''' <summary>
    ''' EM_GETSEL and EM_SETSEL use zero-based character positions. EM_SETSEL with 0 and -1 selects
    ''' all the text.
    ''' </summary>
    Public Const EM_GETSEL As Integer = &HB0
    Public Const EM_SETSEL As Integer = &HB1
    Public Const EM_GETLINE As Integer = &HC4
    Public Const EM_GETLINECOUNT As Integer = &HBA
    Public Const EM_LINEFROMCHAR As Integer = &HC9
    Public Const EM_LINEINDEX As Integer = &HBB
    Public Const EM_LINELENGTH As Integer = &HC1
    ''' <summary>
    ''' Scrolls an edit control by a line count given in lParam. Negative values scroll up.
    ''' </summary>
    Public Const EM_LINESCROLL As Integer = &HB6
    Public Const EM_SETREADONLY As Integer = &HCF
    Public Const CB_FINDSTRING As Integer = &H14C
    Public Const CB_SHOWDROPDOWN As Integer = &H14F
    Public Const CB_SETDROPPEDWIDTH As Integer = &H160

    ''' <summary>
    ''' System.Drawing.Point holds two 32-bit integers, X then Y, which matches the native point
    ''' layout filled here in screen pixels.
    ''' </summary>
    Public Declare Auto Function GetCursorPos Lib "User32.dll" Alias "GetCursorPos" _
    (ByRef lpPoint As Point) As Integer

    Public Declare Auto Function SetCursorPos Lib "user32" Alias "SetCursorPos" _
    (ByVal x As Integer,
    ByVal y As Integer) As Integer

    Public Declare Auto Function SetFocus Lib "user32" Alias "SetFocus" _
    (ByVal hwnd As IntPtr) As Integer

    Public Declare Auto Function SetWindowText Lib "user32" Alias "SetWindowTextW" _
    (ByVal hwnd As IntPtr,
    ByVal lpString As String) As Integer

    Public Declare Auto Function GetParent Lib "user32" Alias "GetParent" _
    (ByVal hwnd As IntPtr) As IntPtr

    ''' <summary>
    ''' Both handles travel as Integer here, unlike most declarations in this module, which use
    ''' IntPtr.
    ''' </summary>
    Public Declare Auto Function SetParent Lib "user32" Alias "SetParent" _
    (ByVal hWndChild As Integer,
    ByVal hWndNewParent As Integer) As Integer

    Public Declare Auto Function IsWindowEnabled Lib "user32" Alias "IsWindowEnabled" _
    (ByVal hwnd As IntPtr) As Integer

    ''' <summary>
    ''' fEnable 0 disables the window and nonzero enables it. The Boolean overloads below bind to
    ''' the same export.
    ''' </summary>
    Public Declare Auto Function EnableWindow Lib "user32" Alias "EnableWindow" _
    (ByVal hwnd As IntPtr,
    ByVal fEnable As Integer) As Integer

    ''' <summary>
    ''' Pair a down flag with its up flag to make a click. Without MOUSEEVENTF_ABSOLUTE, dx and dy
    ''' are relative moves. With it, they are normalised to 0-65535 across the screen, so 32768 is
    ''' the centre.
    ''' </summary>
    Public Declare Sub mouse_event Lib "user32" Alias "mouse_event" _
    (ByVal dwFlags As Integer,
    ByVal dx As Integer,
    ByVal dy As Integer,
    ByVal cButtons As Integer,
    ByVal dwExtraInfo As Integer)

    Public Const MOUSEEVENTF_LEFTDOWN As Integer = &H2 'left button down 
    Public Const MOUSEEVENTF_LEFTUP As Integer = &H4 'left button up 
    Public Const MOUSEEVENTF_MIDDLEDOWN As Integer = &H20 'middle button down 
    Public Const MOUSEEVENTF_MIDDLEUP As Integer = &H40 'middle button up 
    Public Const MOUSEEVENTF_MOVE As Integer = &H1 'mouse move 
    Public Const MOUSEEVENTF_ABSOLUTE As Integer = &H8000 'absolute move 
    Public Const MOUSEEVENTF_RIGHTDOWN As Integer = &H8 'right button down 
    Public Const MOUSEEVENTF_RIGHTUP As Integer = &H10 'right button up 
    ''' <summary>
    ''' With the shared As clause both names are Integer. They hold cursor coordinates for callers.
    ''' </summary>
    Public cursorX, cursorY As Integer

    ''' <summary>
    ''' Takes pointer-sized DCs, like those GetDC and GetWindowDC return above. SRCCOPY copies
    ''' source pixels unchanged.
    ''' </summary>
    Public Declare Auto Function BitBlt Lib "gdi32" Alias "BitBlt" _
    (ByVal hDestDC As IntPtr,
    ByVal x As Integer,
    ByVal y As Integer,
    ByVal nWidth As Integer,
    ByVal nHeight As Integer,
    ByVal hSrcDC As IntPtr,
    ByVal xSrc As Integer,
    ByVal ySrc As Integer,
    ByVal dwRop As Integer) As Integer

    ''' <summary>
    ''' Copies and, if sizes differ, stretches the source rectangle into the destination, skipping
    ''' source pixels equal to crTransparent.
    ''' </summary>
    Public Declare Function TransparentBlt Lib "msimg32.dll" _
    (hdc As IntPtr, x As Integer, y As Integer, nWidth As Integer, _
    nHeight As Integer, hSrcDC As IntPtr, xSrc As Integer, _
    ySrc As Integer, nSrcWidth As Integer, nSrcHeight As Integer, _
    crTransparent As Integer) As Boolean

    Public Const SRCCOPY As Integer = &HCC0020

    ''' <summary>
    ''' nIndex takes DeviceCapTechnology values. For example, HORZRES gives the width in pixels
    ''' while HORZSIZE gives it in millimetres.
    ''' </summary>
    Public Declare Auto Function GetDeviceCaps Lib "gdi32" Alias "GetDeviceCaps" _
    (ByVal hDC As IntPtr,
    ByVal nIndex As Integer) As Integer

    Public Enum DeviceCapTechnology
        DriverVersion = 0
        HORZSIZE = 4
        VERTSIZE = 6
        HORZRES = 8
        VERTRES = 10
        BITSPIXEL = 12
        PLANES = 14
        NUMBRUSHES = 16
        NUMPENS = 18
        NUMMARKERS = 20
        NUMFONTS = 22
        NUMCOLORS = 24
        PDEVICESIZE = 26
        CURVECAPS = 28
        LINECAPS = 30
        POLYGONALCAPS = 32
        TEXTCAPS = 34
        CLIPCAPS = 36
        RASTERCAPS = 38
        ASPECTX = 40
        ASPECTY = 42
        ASPECTXY = 44
        LOGPIXELSX = 88
        LOGPIXELSY = 90
        SIZEPALETTE = 104
        NUMRESERVED = 106
        COLORRES = 108
    End Enum

    ''' <summary>
    ''' Boolean is marshalled as a 4-byte value by default, which keeps this layout aligned with the
    ''' native structure.
    ''' </summary>
    Public Structure ICONINFO
        Dim fIcon As Boolean
        Dim xHotspot As Integer
        Dim yHotspot As Integer
        Dim hbmMask As IntPtr
        Dim hbmColor As IntPtr
    End Structure

    ''' <summary>
    ''' cbSize must be set before GetCursorInfo. ptScreenPos is in screen coordinates.
    ''' </summary>
    Public Structure CURSORINFO
        Dim cbSize As Integer
        Dim flags As Integer
        Dim hCursor As IntPtr
        Dim ptScreenPos As Point
    End Structure

    Public Structure WNDCLASS
        Dim style As Integer
        Dim lpfnwndproc As Integer
        Dim cbClsextra As Integer
        Dim cbWndExtra2 As Integer
        Dim hInstance As Integer
        Dim hIcon As Integer
        Dim hCursor As Integer
        Dim hbrBackground As Integer
        Dim lpszMenuName As String
        Dim lpszClassName As String
    End Structure
    Public Structure WndClassEX
        Dim cbSize As Integer
        Dim style As Integer
        Dim lpfnWndProc As Integer
        Dim cbClsExtra As Integer
        Dim cbWndExtra As Integer
        Dim hInstance As Integer
        Dim hIcon As Integer
        Dim hCursor As Integer
        Dim hbrBackground As Integer
        Dim lpszMenuName As String
        Dim lpszClassName As String
        Dim hIconSm As Integer
    End Structure
    Public Structure FLASHWINFO
        Dim cbSize As Integer
        Dim hwnd As IntPtr
        Dim dwFlags As Integer
        Dim uCount As Integer
        Dim dwTimeout As Integer
    End Structure
    ''' <summary>
    ''' Layout filled by GetMessage, so field order must stay as declared.
    ''' </summary>
    Public Structure Msg
        Dim hWnd As IntPtr
        Dim message As Integer
        Dim wParam As Integer
        Dim lParam As Integer
        Dim time As Integer
        Dim pnt As Point
    End Structure


    ''' <summary>
    ''' Long parameters are 64-bit in .NET, so calls passing Long arguments resolve to this overload
    ''' instead of the Sub above.
    ''' </summary>
    Public Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Long,
    ByVal hWndInsertAfter As Long,
    ByVal x As Long,
    ByVal y As Long,
    ByVal cx As Long,
    ByVal cy As Long,
    ByVal wFlags As Long) As Long
    Public Declare Auto Function EnableWindow Lib "user32" Alias "EnableWindow" (ByVal windowHandle As IntPtr, ByVal notModalWindow As Boolean) As Integer
    ''' <summary>
    ''' Bound to the same EnableWindow export under another name. Passing False disables the window
    ''' and True enables it, despite the name.
    ''' </summary>
    Public Declare Auto Function DisableWindow Lib "user32" Alias "EnableWindow" (ByVal windowHandle As IntPtr, ByVal notModalWindow As Boolean) As Integer
    ''' <summary>
    ''' Converted to Boolean, Modal (0) becomes False and Modalless (1) becomes True, matching the
    ''' notModalWindow argument above.
    ''' </summary>
    Public Enum MakeAsModal
        Modal = 0
        Modalless = 1
    End Enum
    ''' <summary>
    ''' Size fields shared across the program. They start at 0 until a caller assigns them.
    ''' </summary>
    Public windowImageWidth As Integer = 0
    Public windowImageHeight As Integer = 0
    Public newWindowImageWidth As Integer = 0
    Public newWindowImageHeight As Integer = 0

    ''' <summary>
    ''' Toggles whPoint's caption once through FlashWindow with Invert, so whPoint must be set
    ''' first. The flags argument does not reach the call, and with no value assigned the function
    ''' yields the Integer default 0.
    ''' </summary>
    Public Function doWindowFlash(ByVal flags As Integer) As Integer
        FlashWindow(whPoint, Invert)
    End Function

    ''' <summary>
    ''' The class name is written into the shared clsName field and that field is returned, so the
    ''' next call refills the same buffer.
    ''' </summary>
    Public ReadOnly Property getWinClassName(ByVal hwnd As IntPtr) As String
        Get
            GetClassName(hwnd, clsName, Len(clsName))
            Return clsName
        End Get
    End Property

    ''' <summary>
    ''' When hwnd has no parent, GetParent gives zero and the class name lookup fails. The buffer
    ''' length comes from clsName, which has the same 255 size as pClsName.
    ''' </summary>
    Function getParentClassName(ByVal hwnd As IntPtr) As String
        Dim parentWHandle As IntPtr

        parentWHandle = GetParent(hwnd)
        GetClassName(parentWHandle, pClsName, Len(clsName))
        Return pClsName
    End Function

    ''' <summary>
    ''' Same pattern as the parent class name, writing the parent's title into pText with a 255
    ''' limit taken from wText.
    ''' </summary>
    Function getParentText(ByVal hwnd As IntPtr) As String
        Dim parentWHandle As IntPtr

        parentWHandle = GetParent(hwnd)
        GetWindowText(parentWHandle, pText, Len(wText))
        Return pText
    End Function

    ''' <summary>
    ''' Returns the child at the top of the z-order, or zero when hwnd has none.
    ''' </summary>
    Function getChildWindow(ByVal hwnd As IntPtr) As IntPtr
        Return GetWindow(hwnd, GW_CHILD)
    End Function

    ''' <summary>
    ''' Returns the topmost window at hwnd's own level, which can be hwnd itself.
    ''' </summary>
    Function getSiblingHandle(ByVal hwnd As IntPtr) As IntPtr
        Return GetWindow(hwnd, GW_HWNDFIRST)
    End Function

    ''' <summary>
    ''' Walks from the first sibling through GW_HWNDNEXT until a zero handle, leaving out hwnd. For
    ''' siblings A, hwnd, C the collection ends up holding A and C, as boxed IntPtr values in a
    ''' 1-based Collection.
    ''' </summary>
    Function getAllSiblingWindows(ByVal hwnd As IntPtr) As Collection
        Dim siblingWindows As New Collection,
          siblingHandle As IntPtr = Nothing
        siblingHandle = GetWindow(hwnd, GW_HWNDFIRST)
        While siblingHandle.ToInt32 <> 0
            If siblingHandle.ToInt32 <> hwnd.ToInt32 Then
                siblingWindows.Add(siblingHandle)
            End If
            siblingHandle = GetWindow(siblingHandle, GW_HWNDNEXT)
        End While
        ' Runs on the zero handle the loop ended with. Any nonzero result is added as one more
        ' entry.
        siblingHandle = GetWindow(siblingHandle, GW_HWNDLAST)
        If siblingHandle.ToInt32 <> 0 Then siblingWindows.Add(siblingHandle)
        Return siblingWindows
    End Function

    ''' <summary>
    ''' Collects only direct children of hwnd in z-order, not grandchildren. Children X and Y give a
    ''' collection holding X then Y.
    ''' </summary>
    Public Function getAllChildWindows(ByVal hwnd As IntPtr) As Collection
        Dim totalWindowCollection As New Collection,
            childHandle As IntPtr = Nothing
        'First child window
        childHandle = GetWindow(hwnd, GW_HWNDFIRST)
        ' Replaces the GW_HWNDFIRST result just above, so the walk starts from hwnd's top child.
        childHandle = GetWindow(hwnd, GW_CHILD)
        While childHandle.ToInt32 <> 0
            If childHandle.ToInt32 <> hwnd.ToInt32 Then
                totalWindowCollection.Add(childHandle)
                childHandle = GetWindow(childHandle, GW_HWNDNEXT)
            End If
        End While

        ' As in the sibling walk, this runs on the zero handle left by the loop and adds only a
        ' nonzero result.
        childHandle = GetWindow(childHandle, GW_HWNDLAST)
        If childHandle.ToInt32 <> 0 Then totalWindowCollection.Add(childHandle)
        Return totalWindowCollection
    End Function


End Module
