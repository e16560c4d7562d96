' Declares user32 window-management functions, the flag and index constants they take, and the
' structures they read or fill, so the rest of the program can call Win32 directly. It also
' provides two helpers. Every window handle and pointer is passed as a 32-bit Integer, and every
' string-taking call binds to its A-suffixed ANSI entry point. Structures keep VB's default
' sequential layout, so their field order matches the native layout byte for byte. GetMultiString
' depends on the shared gString object being assigned before its first call. SetWindowTopMost
' combines SetWindowPos with the HWND and SWP constants declared further down. Option Strict stays
' Off because SetWindowTopMost passes the Object result of IIf to an Integer parameter, which only
' compiles with implicit narrowing allowed.
Option Strict Off
Option Explicit On
Module Module1

    ''' <summary>
    ''' Windows pass handles as Integers, so a caller turning an IntPtr handle into one with ToInt32
    ''' gets an OverflowException if the handle value does not fit in 32 bits.
    ''' </summary>
    Public Declare Function SetWindowPos Lib "user32" (ByVal hWnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' Grows the client-area rectangle in lpRect, in place, into the full window rectangle for the
    ''' given style. Passing a client rect of 0,0,200,100 returns a larger rect with negative Left
    ''' and Top that holds the borders and caption.
    ''' </summary>
    Public Declare Function AdjustWindowRect Lib "user32" (ByRef lpRect As RECT, ByVal dwStyle As Integer, ByVal bMenu As Integer) As Integer
    Public Declare Function AdjustWindowRectEx Lib "user32" (ByRef lpRect As RECT, ByVal dsStyle As Integer, ByVal bMenu As Integer, ByVal dwEsStyle As Integer) As Integer
    Public Declare Function AnyPopup Lib "user32" () As Integer
    Public Declare Function ArrangeIconicWindows Lib "user32" (ByVal hWnd As Integer) As Integer
    Public Declare Function AttachThreadInput Lib "user32" (ByVal idAttach As Integer, ByVal idAttachTo As Integer, ByVal fAttach As Integer) As Integer
    Public Declare Function BeginDeferWindowPos Lib "user32" (ByVal nNumWindows As Integer) As Integer
    Public Declare Function BringWindowToTop Lib "user32" (ByVal hWnd As Integer) As Integer
    Public Declare Function CascadeWindows Lib "user32" (ByVal hwndParent As Integer, ByVal wHow As Integer, ByRef lpRect As RECT, ByVal cKids As Integer, ByRef lpKids As Integer) As Short
    ''' <summary>
    ''' Same entry point as CascadeWindows, but it takes the rectangle and child-array pointers as
    ''' plain Integers so a caller can pass 0 for either. Per Win32, 0 for lpRect means the parent's
    ''' whole client area, and 0 for lpKids means all child windows.
    ''' </summary>
    Public Declare Function CascadeWindowsByNum Lib "user32" Alias "CascadeWindows" (ByVal hwndParent As Integer, ByVal wHow As Integer, ByVal lpRect As Integer, ByVal cKids As Integer, ByVal lpKids As Integer) As Short
    Public Declare Function ChildWindowFromPoint Lib "user32" (ByVal hWnd As Integer, ByVal x As Integer, ByVal y As Integer) As Integer
    Public Declare Function ChildWindowFromPointEx Lib "user32" (ByVal hwndParent As Integer, ByVal ptx As Integer, ByVal pty As Integer, ByVal uFlags As Integer) As Integer
    Public Declare Function ClientToScreen Lib "user32" (ByVal hWnd As Integer, ByRef lpPoint As POINTAPI) As Integer
    Public Declare Function CloseWindow Lib "user32" (ByVal hWnd As Integer) As Integer
    Public Declare Function CopyRect Lib "user32" (ByRef lpDestRect As RECT, ByRef lpSourceRect As RECT) As Integer
    Public Declare Function DeferWindowPos Lib "user32" (ByVal hWinPosInfo As Integer, ByVal hWnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    Public Declare Function DestroyWindow Lib "user32" (ByVal hWnd As Integer) As Integer
    Public Declare Function DrawAnimatedRects Lib "user32" (ByVal hWnd As Integer, ByVal idAni As Integer, ByRef lprcFrom As RECT, ByRef lprcTo As RECT) As Integer
    Public Declare Function EnableWindow Lib "user32" (ByVal hWnd As Integer, ByVal fEnable As Integer) As Integer
    Public Declare Function EndDeferWindowPos Lib "user32" (ByVal hWinPosInfo As Integer) As Integer
    ''' <summary>
    ''' The callback is passed as a raw Integer address, and lParam is handed unchanged to each
    ''' callback call. Enumeration stops early when the callback returns zero.
    ''' </summary>
    Public Declare Function EnumChildWindows Lib "user32" (ByVal hwndParent As Integer, ByVal lpEnumFunc As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function EnumThreadWindows Lib "user32" (ByVal dwThreadID As Integer, ByVal lpfn As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function EnumWindows Lib "user32" (ByVal lpEnumFunc As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function EqualRect Lib "user32" (ByRef lpRect1 As RECT, ByRef lpRect2 As RECT) As Integer
    ''' <summary>
    ''' With the ANSI alias, both strings are marshalled as ANSI. Passing Nothing for either
    ''' argument sends a null pointer, and Win32 treats a null argument as matching any class or any
    ''' title.
    ''' </summary>
    Public Declare Function FindWindow Lib "user32"  Alias "FindWindowA"(ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    Public Declare Function FindWindowEx Lib "user32"  Alias "FindWindowExA"(ByVal hwndParent As Integer, ByVal hWndChildAfter As Integer, ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    Public Declare Function FlashWindow Lib "user32" (ByVal hWnd As Integer, ByVal bInvert As Integer) As Integer
    Public Declare Function GetActiveWindow Lib "user32" () As Integer
    Public Declare Function GetCapture Lib "user32" () As Integer
    Public Declare Function GetClassInfo Lib "user32"  Alias "GetClassInfoA"(ByVal hInstance As Integer, ByVal lpClassName As String, ByRef lpWndClass As WNDCLASS) As Integer

    Public Declare Function GetClassInfoEx Lib "user32"  Alias "GetClassInfoExA"(ByVal hInstance As Integer, ByVal lpClassName As String, ByRef lpWndClassEx As WNDCLASSEX) As Integer
    Public Declare Function GetClassLong Lib "user32"  Alias "GetClassLongA"(ByVal hWnd As Integer, ByVal nIndex As Integer) As Integer

    ''' <summary>
    ''' lpClassName must already hold at least nMaxCount characters of space, because the function
    ''' writes up to nMaxCount characters into it, terminator included. The return value is the
    ''' number of characters copied, which the caller uses to trim the buffer.
    ''' </summary>
    Public Declare Function GetClassName Lib "user32"  Alias "GetClassNameA"(ByVal hWnd As Integer, ByVal lpClassName As String, ByVal nMaxCount As Integer) As Integer

    Public Declare Function GetClassWord Lib "user32" (ByVal hWnd As Integer, ByVal nIndex As Integer) As Integer

    Public Declare Function GetClientRect Lib "user32" (ByVal hWnd As Integer, ByRef lpRect As RECT) As Integer

    Public Declare Function GetDesktopWindow Lib "user32" () As Integer
    Public Declare Function GetFocus Lib "user32" () As Integer


    Public Declare Function GetForegroundWindow Lib "user32" () As Integer


    Public Declare Function GetLastActivePopup Lib "user32" (ByVal hwndOwnder As Integer) As Integer


    Public Declare Function GetParent Lib "user32" (ByVal hWnd As Integer) As Integer


    Public Declare Function GetTopWindow Lib "user32" (ByVal hWnd As Integer) As Integer


    Public Declare Function GetUpdateRect Lib "user32" (ByVal hWnd As Integer, ByRef lpRect As RECT, ByVal bErase As Integer) As Integer


    Public Declare Function GetWindow Lib "user32" (ByVal hWnd As Integer, ByVal wCmd As Integer) As Integer


    Public Declare Function GetWindowContextHelpId Lib "user32" (ByVal hWnd As Integer) As Integer


    Public Declare Function GetWindowLong Lib "user32"  Alias "GetWindowLongA"(ByVal hWnd As Integer, ByVal nIndex As Integer) As Integer


    Public Declare Function GetWindowPlacement Lib "user32" (ByVal hWnd As Integer, ByRef lpwndpl As WINDOWPLACEMENT) As Integer


    Public Declare Function GetWindowRect Lib "user32" (ByVal hWnd As Integer, ByRef lpRect As RECT) As Integer


    ''' <summary>
    ''' Uses the same buffer rule as GetClassName: size the string with GetWindowTextLength plus
    ''' one, and pass that count as cch. The return value gives the usable length.
    ''' </summary>
    Public Declare Function GetWindowText Lib "user32"  Alias "GetWindowTextA"(ByVal hWnd As Integer, ByVal lpString As String, ByVal cch As Integer) As Integer

    Public Declare Function GetWindowTextLength Lib "user32"  Alias "GetWindowTextLengthA"(ByVal hWnd As Integer) As Integer
    Public Declare Function GetWindowWord Lib "user32" (ByVal hWnd As Integer, ByVal nIndex As Integer) As Short
    Public Declare Function InflateRect Lib "user32" (ByRef lpRect As RECT, ByVal x As Integer, ByVal y As Integer) As Integer
    Public Declare Function IntersectRect Lib "user32" (ByRef lpDestRect As RECT, ByRef lpSrc1Rect As RECT, ByRef lpSrc2Rect As RECT) As Integer
    Public Declare Function InvalidateRect Lib "user32" (ByVal hWnd As Integer, ByRef lpRect As RECT, ByVal bErase As Integer) As Integer
    ''' <summary>
    ''' Integer-pointer form of InvalidateRect. Passing 0 for lpRect invalidates the window's entire
    ''' client area, which the ByRef RECT form above cannot express.
    ''' </summary>
    Public Declare Function InvalidateRectBynum Lib "user32" Alias "InvalidateRect" (ByVal hWnd As Integer, ByVal lpRect As Integer, ByVal bErase As Integer) As Integer
    Public Declare Function IsChild Lib "user32" (ByVal hwndParent As Integer, ByVal hWnd As Integer) As Integer
    Public Declare Function IsIconic Lib "user32" (ByVal hWnd As Integer) As Integer
    Public Declare Function IsRectEmpty Lib "user32" (ByRef lpRect As RECT) As Integer
    Public Declare Function IsWindow Lib "user32" (ByVal hWnd As Integer) As Integer
    Public Declare Function IsWindowEnabled Lib "user32" (ByVal hWnd As Integer) As Integer
    Public Declare Function IsWindowUnicode Lib "user32" (ByVal hWnd As Integer) As Integer
    Public Declare Function IsWindowVisible Lib "user32" (ByVal hWnd As Integer) As Integer
    Public Declare Function IsZoomed Lib "user32" (ByVal hWnd As Integer) As Integer
    Public Declare Function LockWindowUpdate Lib "user32" (ByVal hwndLock As Integer) As Integer
    ''' <summary>
    ''' Because lppt is a single ByRef POINTAPI, only one point's memory is passed. cPoints should
    ''' therefore be 1 with this declaration.
    ''' </summary>
    Public Declare Function MapWindowPoints Lib "user32" (ByVal hwndFrom As Integer, ByVal hwndTo As Integer, ByRef lppt As POINTAPI, ByVal cPoints As Integer) As Integer
    Public Declare Function MoveWindow Lib "user32" (ByVal hWnd As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal bRepaint As Integer) As Integer
    Public Declare Function OffsetRect Lib "user32" (ByRef lpRect As RECT, ByVal x As Integer, ByVal y As Integer) As Integer
    Public Declare Function OpenIcon Lib "user32" (ByVal hWnd As Integer) As Integer
    Public Declare Function PtInRect Lib "user32" (ByRef lpRect As RECT, ByVal ptx As Integer, ByVal pty As Integer) As Integer
    Public Declare Function RedrawWindow Lib "user32" (ByVal hWnd As Integer, ByRef lprcUpdate As RECT, ByVal hrgnUpdate As Integer, ByVal fuRedraw As Integer) As Integer
    Public Declare Function ReleaseCapture Lib "user32" () As Integer
    Public Declare Function ScreenToClient Lib "user32" (ByVal hWnd As Integer, ByRef lpPoint As POINTAPI) As Integer
    Public Declare Function ScrollWindow Lib "user32" (ByVal hWnd As Integer, ByVal XAmount As Integer, ByVal YAmount As Integer, ByRef lpRect As RECT, ByRef lpClipRect As RECT) As Integer
    Public Declare Function ScrollWindowEx Lib "user32" (ByVal hWnd As Integer, ByVal dx As Integer, ByVal dy As Integer, ByRef lprcScroll As RECT, ByRef lprcClip As RECT, ByVal hrgnUpdate As Integer, ByRef lprcUpdate As RECT, ByVal fuScroll As Integer) As Integer
    Public Declare Function SetActiveWindow Lib "user32" (ByVal hWnd As Integer) As Integer
    Public Declare Function SetCapture Lib "user32" (ByVal hWnd As Integer) As Integer
    Public Declare Function SetClassLong Lib "user32"  Alias "SetClassLongA"(ByVal hWnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Public Declare Function SetClassWord Lib "user32" (ByVal hWnd As Integer, ByVal nIndex As Integer, ByVal wNewWord As Integer) As Integer
    ''' <summary>
    ''' Binds user32 SetFocus under a different VB name. It returns the handle that held the
    ''' keyboard focus before the call, or 0.
    ''' </summary>
    Public Declare Function SetFocusAPI Lib "user32" Alias "SetFocus" (ByVal hWnd As Integer) As Integer
    Public Declare Function SetForegroundWindow Lib "user32" (ByVal hWnd As Integer) As Integer
    Public Declare Function SetParent Lib "user32" (ByVal hWndChild As Integer, ByVal hWndNewParent As Integer) As Integer
    ''' <summary>
    ''' Fills lpRect in the order left, top, right, bottom. For example, SetRect(r, 10, 20, 110, 70)
    ''' gives a rectangle 100 wide and 50 high.
    ''' </summary>
    Public Declare Function SetRect Lib "user32" (ByRef lpRect As RECT, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer) As Integer
    Public Declare Function SetRectEmpty Lib "user32" (ByRef lpRect As RECT) As Integer
    Public Declare Function SetWindowContextHelpId Lib "user32" (ByVal hWnd As Integer, ByVal dwContextHelpId As Integer) As Integer
    Public Declare Function SetWindowLong Lib "user32"  Alias "SetWindowLongA"(ByVal hWnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Public Declare Function SetWindowPlacement Lib "user32" (ByVal hWnd As Integer, ByRef lpwndpl As WINDOWPLACEMENT) As Integer


    Public Declare Function SetWindowText Lib "user32"  Alias "SetWindowTextA"(ByVal hWnd As Integer, ByVal lpString As String) As Integer

    Public Declare Function SetWindowWord Lib "user32" (ByVal hWnd As Integer, ByVal nIndex As Integer, ByVal wNewWord As Integer) As Integer
    Public Declare Function ShowOwnedPopups Lib "user32" (ByVal hWnd As Integer, ByVal fShow As Integer) As Integer
    Public Declare Function ShowWindow Lib "user32" (ByVal hWnd As Integer, ByVal nCmdShow As Integer) As Integer

    ''' <summary>
    ''' Posts the show command to the window's own thread instead of waiting for it. This lets it
    ''' target windows of other threads without blocking.
    ''' </summary>
    Public Declare Function ShowWindowAsync Lib "user32" (ByVal hWnd As Integer, ByVal nCmdShow As Integer) As Integer
    Public Declare Function SubtractRect Lib "user32" (ByRef lprcDst As RECT, ByRef lprcSrc1 As RECT, ByRef lprcSrc2 As RECT) As Integer


    Public Declare Function TileWindows Lib "user32" (ByVal hwndParent As Integer, ByVal wHow As Integer, ByRef lpRect As RECT, ByVal cKids As Integer, ByRef lpKids As Integer) As Short

    ''' <summary>
    ''' Integer-pointer form of TileWindows, with the same 0 meanings as CascadeWindowsByNum: the
    ''' parent's full client area and all child windows.
    ''' </summary>
    Public Declare Function TileWindowsBynum Lib "user32" Alias "TileWindows" (ByVal hwndParent As Integer, ByVal wHow As Integer, ByVal lpRect As Integer, ByVal cKids As Integer, ByVal lpKids As Integer) As Short


    Public Declare Function UnionRect Lib "user32" (ByRef lpDestRect As RECT, ByRef lpSrc1Rect As RECT, ByRef lpSrc2Rect As RECT) As Integer

    Public Declare Function UpdateWindow Lib "user32" (ByVal hWnd As Integer) As Integer

    Public Declare Function ValidateRect Lib "user32" (ByVal hWnd As Integer, ByRef lpRect As RECT) As Integer
    ''' <summary>
    ''' Passing 0 for lpRect validates the whole client area, which removes any pending paint
    ''' request for it.
    ''' </summary>
    Public Declare Function ValidateRectBynum Lib "user32" Alias "ValidateRect" (ByVal hWnd As Integer, ByVal lpRect As Integer) As Integer


    Public Declare Function WindowFromPoint Lib "user32" (ByVal x As Integer, ByVal y As Integer) As Integer

    ''' <summary>
    ''' Binds the same user32 entry point, DrawAnimatedRects, with the same parameters as the
    ''' DrawAnimatedRects declaration above.
    ''' </summary>
    Public Declare Function da Lib "user32" Alias "DrawAnimatedRects" (ByVal hWnd As Integer, ByVal idAni As Integer, ByRef lprcFrom As RECT, ByRef lprcTo As RECT) As Integer


    ''' <summary>
    ''' Negative indices for GetWindowLong and SetWindowLong. Each selects a fixed window attribute,
    ''' such as the style, the extended style or the window procedure, instead of a byte offset into
    ''' extra window memory.
    ''' </summary>
    Public Const GWL_WNDPROC As Short = (-4)
    Public Const GWL_HINSTANCE As Short = (-6)
    Public Const GWL_HWNDPARENT As Short = (-8)
    Public Const GWL_STYLE As Short = (-16)
    Public Const GWL_EXSTYLE As Short = (-20)
    Public Const GWL_USERDATA As Short = (-21)
    Public Const GWL_ID As Short = (-12)

    ''' <summary>
    ''' SWP flags are single bits and are combined with Or. For example, SWP_NOMOVE Or SWP_NOSIZE is
    ''' 3, which makes SetWindowPos ignore its x, y, cx and cy arguments.
    ''' </summary>
    Public Const SWP_NOSIZE As Short = 1
    Public Const SWP_NOMOVE As Short = 2
    Public Const SWP_NOZORDER As Short = 4
    Public Const SWP_NOREDRAW As Short = 8
    Public Const SWP_NOACTIVATE As Short = 16
    Public Const SWP_FRAMECHANGED As Short = 32
    Public Const SWP_SHOWWINDOW As Short = 64
    Public Const SWP_HIDEWINDOW As Short = 128
    Public Const SWP_NOCOPYBITS As Short = 256
    Public Const SWP_NOOWNERZORDER As Short = 512
    ''' <summary>
    ''' SWP_DRAWFRAME has the same bit as SWP_FRAMECHANGED (32), and SWP_NOREPOSITION has the same
    ''' bit as SWP_NOOWNERZORDER (512). Setting either name of a pair sets both meanings.
    ''' </summary>
    Public Const SWP_DRAWFRAME As Short = 32
    Public Const SWP_NOREPOSITION As Short = 512

    ''' <summary>
    ''' These special hWndInsertAfter values go to SetWindowPos. The Short -1 and -2 widen to
    ''' Integer -1 and -2, which are the values the API recognises as topmost and not-topmost.
    ''' </summary>
    Public Const HWND_TOP As Short = 0
    Public Const HWND_BOTTOM As Short = 1
    Public Const HWND_TOPMOST As Short = -1
    Public Const HWND_NOTOPMOST As Short = -2

    ''' <summary>
    ''' Bit flags for the uFlags argument of ChildWindowFromPointEx. They can be combined, and
    ''' CWP_ALL (0) skips no windows.
    ''' </summary>
    Public Const CWP_ALL As Short = 0
    Public Const CWP_SKIPINVISIBLE As Short = 1
    Public Const CWP_SKIPDISABLED As Short = 2
    Public Const CWP_SKIPTRANSPARENT As Short = 4

    ''' <summary>
    ''' ShowWindow and ShowWindowAsync commands. SW_NORMAL and SW_SHOWNORMAL share 1, SW_MAXIMIZE
    ''' and SW_SHOWMAXIMIZED share 3, and SW_MAX equals the highest command, SW_SHOWDEFAULT (10).
    ''' </summary>
    Public Const SW_HIDE As Short = 0
    Public Const SW_SHOWNORMAL As Short = 1
    Public Const SW_NORMAL As Short = 1
    Public Const SW_SHOWMINIMIZED As Short = 2
    Public Const SW_SHOWMAXIMIZED As Short = 3
    Public Const SW_MAXIMIZE As Short = 3
    Public Const SW_SHOWNOACTIVATE As Short = 4
    Public Const SW_SHOW As Short = 5
    Public Const SW_MINIMIZE As Short = 6
    Public Const SW_SHOWMINNOACTIVE As Short = 7
    Public Const SW_SHOWNA As Short = 8
    Public Const SW_RESTORE As Short = 9
    Public Const SW_SHOWDEFAULT As Short = 10
    Public Const SW_MAX As Short = 10

    ''' <summary>
    ''' Two 32-bit coordinates, in the order x then y, matching the native POINT passed to
    ''' ClientToScreen, ScreenToClient and MapWindowPoints.
    ''' </summary>
    Public Structure POINTAPI
        Dim x As Integer
        Dim y As Integer
    End Structure

    ''' <summary>
    ''' The field order left, top, right, bottom must match the native RECT layout. Width is
    ''' Right_Renamed minus Left_Renamed, so a RECT from 10 to 110 is 100 wide.
    ''' </summary>
    Public Structure RECT
        Dim Left_Renamed As Integer
        Dim Top As Integer
        Dim Right_Renamed As Integer
        Dim Bottom As Integer
    End Structure

    ''' <summary>
    ''' Width and height as two 32-bit values.
    ''' </summary>
    Public Structure SIZE
        Dim cx As Integer
        Dim cy As Integer
    End Structure

    ''' <summary>
    ''' Same order as RECT but with 16-bit fields, so the whole structure takes 8 bytes instead of
    ''' 16.
    ''' </summary>
    Public Structure SMALLRECT
        Dim Left_Renamed As Short
        Dim Top As Short
        Dim Right_Renamed As Short
        Dim Bottom As Short
    End Structure

    ''' <summary>
    ''' Before calling GetWindowPlacement or SetWindowPlacement, Length must hold the structure
    ''' size: 3 Integers plus 2 POINTAPI plus 1 RECT gives 12 + 16 + 16 = 44 bytes.
    ''' </summary>
    Public Structure WINDOWPLACEMENT
        Dim Length As Integer
        Dim flags As Integer
        Dim showCmd As Integer
        Dim ptMinPosition As POINTAPI
        Dim ptMaxPosition As POINTAPI
        Dim rcNormalPosition As RECT
    End Structure

    ''' <summary>
    ''' Ten 32-bit fields, 40 bytes in all, filled by GetClassInfo. The menu-name and class-name
    ''' fields arrive as raw string pointers, not as VB strings.
    ''' </summary>
    Public Structure WNDCLASS
        Dim style As Integer
        Dim lpfnwndproc As Integer
        Dim cbClsextra As Integer
        Dim cbWndExtra2 As Integer
        Dim hInstance As Integer
        Dim hIcon As Integer
        Dim hCursor As Integer
        Dim hbrBackground As Integer
        Dim lpszMenuName As Integer
        Dim lpszClassName As Integer
    End Structure

    ''' <summary>
    ''' Before calling GetClassInfoEx, cbSize must be set to the structure size: 12 Integers make 48
    ''' bytes.
    ''' </summary>
    Public Structure WNDCLASSEX
        Dim cbSize As Integer
        Dim style As Integer
        Dim lpfnwndproc As Integer
        Dim cbClsextra As Integer
        Dim cbWndExtra2 As Integer
        Dim hInstance As Integer
        Dim hIcon As Integer
        Dim hCursor As Integer
        Dim hbrBackground As Integer
        Dim lpszMenuName As Integer
        Dim lpszClassName As Integer
        Dim hIconSm As Integer
    End Structure


    Public gbInitialized As Boolean
    Public ghWndTop As Integer
    ''' <summary>
    ''' This is the shared string source read by GetMultiString. It must be assigned before that
    ''' function runs, because calling GetString on Nothing throws a NullReferenceException.
    ''' </summary>
    Public gString As NET_MultiString.clsMultiString

    ' Returns the string table's text for the id.
    Public Function GetMultiString(ByVal id As Integer) As String
        ' Passes the id straight to gString and returns its result unchanged, with no check or
        ' caching here.
        GetMultiString = gString.GetString(id)
    End Function

    ' Keeps the form above all other windows, or lets it go back among them.
    Public Sub SetWindowTopMost(ByVal frm As System.Windows.Forms.Form, ByVal bTopMost As Boolean)
        ' IIf evaluates both constants and returns an Object, which converts to Integer only
        ' because Option Strict is Off. The zero position and size are ignored because SWP_NOMOVE
        ' Or SWP_NOSIZE is 3, so only the Z order changes. Without SWP_NOACTIVATE, the form may
        ' also be activated.
        SetWindowPos(frm.Handle.ToInt32, IIf(bTopMost, HWND_TOPMOST, HWND_NOTOPMOST), 0, 0, 0, 0, SWP_NOMOVE Or SWP_NOSIZE)
    End Sub
End Module
