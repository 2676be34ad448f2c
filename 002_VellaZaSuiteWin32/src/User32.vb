' Wraps user32 window, scroll bar, painting and placement calls in shared helpers that take
' handles or WinForms controls and return managed types such as String and Rectangle. The nested
' UnsafeNativeMethods class holds the raw declarations, and the outer helpers fill the required
' structures, set their size fields and call through it. All the scroll bar helpers reuse one
' shared SCROLLINFO field, so each one sets its mask and size before calling. The painting helpers
' push WM_PAINT or WM_NCPAINT directly, using a device context or region that they create and free
' around a synchronous SendMessage, and they catch and discard any exception.
Imports VellaZa.Suite.Win32.Constants
Imports VellaZa.Suite.Win32.Structures
Imports System.Windows.Forms
Imports System.Drawing
Public Class User32
    ''' <summary>
    ''' Calls lpEnumFunc once for each child window of hWndParent until the callback returns False,
    ''' which stops the enumeration.
    ''' </summary>
    Public Declare Function EnumChildWindows Lib "user32" (ByVal hWndParent As IntPtr, ByVal lpEnumFunc As WNDENUMPROC, ByVal lParam As Long) As Boolean
    Public Declare Function GetWindow Lib "user32" (ByVal hwnd As IntPtr, ByVal wCmd As Integer) As IntPtr
    Public Delegate Function WNDENUMPROC(ByVal hwnd As IntPtr, ByVal lParam As IntPtr) As Boolean

    ''' <summary>
    ''' Raw declarations that pass their arguments straight to user32. Structure setup and
    ''' conversion to managed types happen in the outer helpers.
    ''' </summary>
    Public Class UnsafeNativeMethods
        <Runtime.InteropServices.DllImport("USER32.dll")> _
        Public Shared Function GetActiveWindow() As IntPtr
        End Function
        ''' <summary>
        ''' The StringBuilder's capacity must be at least nMaxCount, because the function writes up
        ''' to nMaxCount characters, including the terminating null, into it.
        ''' </summary>
        <Runtime.InteropServices.DllImport("USER32.dll")> _
        Public Shared Function GetWindowText(ByVal hWnd As IntPtr, ByVal lpString As System.Text.StringBuilder, ByVal nMaxCount As Integer) As Integer
        End Function

        <Runtime.InteropServices.DllImport("USER32.DLL")> _
Public Shared Function SetWindowText(ByVal hWnd As IntPtr, ByVal lpString As String) As Integer
        End Function

        <Runtime.InteropServices.DllImport("USER32.DLL")> _
Public Shared Function GetClassName(ByVal hWnd As IntPtr, ByVal lpClassName As System.Text.StringBuilder, ByVal nMaxCount As Integer) As Integer
        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
        Public Shared Function SetWindowPos(ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As _
                Integer, ByVal uFlags As Integer) As Integer
        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
        Public Shared Function SetParent(ByVal hWndChild As IntPtr, ByVal hWndNewParent As IntPtr) As Integer
        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
        Public Shared Function MoveWindow(ByVal hWnd As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal bRepaint As Integer) As Integer
        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
        Public Shared Function FindWindow(ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
        End Function
        ''' <summary>
        ''' Passing the previous match as hWndChildAfter lets a caller loop through all matching
        ''' children. IntPtr.Zero as the parent searches top-level windows.
        ''' </summary>
        <Runtime.InteropServices.DllImport("user32.dll", CharSet:=Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> _
Public Shared Function FindWindowEx(ByVal hWndParent As IntPtr, ByVal hWndChildAfter As IntPtr, <Runtime.InteropServices.In(), Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal lpszClass As String, <Runtime.InteropServices.In(), Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal lpszWindow As String) As IntPtr
        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
        Public Shared Function IsWindow(ByVal hWnd As IntPtr) As Boolean
        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
        Public Shared Function IsWindowVisible(ByVal hWnd As IntPtr) As Boolean
        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
        Public Shared Function IsIconic(ByVal hwnd As IntPtr) As Boolean
        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
        Public Shared Function IsZoomed(ByVal hwnd As IntPtr) As Boolean
        End Function
        <Runtime.InteropServices.DllImport("USER32.DLL")> _
        Public Shared Function WindowFromPoint(ByVal xPoint As Integer, ByVal yPoint As Integer) As IntPtr
        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
        Public Shared Function GetWindowPlacement(ByVal hWnd As IntPtr, ByRef lpwndpl As WINDOWPLACEMENT) As Integer
        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
Public Shared Function SetWindowPlacement(ByVal hWnd As IntPtr, ByRef lpwndpl As WINDOWPLACEMENT) As Integer
        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
Public Shared Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean
        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
        Public Shared Function ShowWindow(ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
        Public Shared Function GetParent(ByVal Handle As IntPtr) As IntPtr
        End Function
        ''' <summary>
        ''' PostMessage queues the message and returns at once, whereas SendMessage waits until the
        ''' window's handler has run.
        ''' </summary>
        <Runtime.InteropServices.DllImport("USER32.dll", CharSet:=Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> _
         Public Shared Function PostMessage(ByVal hWnd As IntPtr, ByVal Msg As UInt32, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Boolean
        End Function
        ''' <summary>
        ''' The SendMessage overloads differ in how wParam and lParam are marshalled. Visual Basic
        ''' picks one from the argument types at the call site, so passing an IntPtr instead of an
        ''' Integer changes both the signature used and its return type.
        ''' </summary>
        <Runtime.InteropServices.DllImport("USER32.dll")> _
   Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Boolean
        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
       Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As Integer) As Boolean
        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
       Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As String, ByVal lParam As Integer) As Integer
        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
       Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Boolean
        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Structures.POINT) As IntPtr

        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As String) As Integer

        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
Public Shared Function UpdateWindow(ByVal hWnd As IntPtr) As Boolean

        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
Public Shared Function RedrawWindow(ByVal hWnd As IntPtr, ByVal lprcUpdate As IntPtr, ByVal hrgnUpdate As IntPtr, ByVal flags As Integer) As Boolean

        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
Public Shared Function GetScrollRange(ByVal hWnd As IntPtr, ByVal nBar As Integer, ByRef lpMinPos As Integer, ByRef lpMaxPos As Integer) As Boolean

        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
        Public Shared Function ReleaseCapture() As Boolean

        End Function
        <Runtime.InteropServices.DllImport("USER32.dll")> _
         Public Shared Function MessageBeep(ByVal uType As MessageBoxFlags) As Boolean
        End Function
        <Runtime.InteropServices.DllImport("user32.dll")> _
        Public Shared Function GetDC(ByVal hWnd As IntPtr) As IntPtr
        End Function
        <Runtime.InteropServices.DllImport("user32.dll")> _
        Public Shared Function GetWindowDC(ByVal hWnd As IntPtr) As IntPtr
        End Function
        <Runtime.InteropServices.DllImport("user32.dll")> _
        Public Shared Function ReleaseDC(ByVal hWnd As IntPtr, ByVal hdc As IntPtr) As Integer
        End Function
        <Runtime.InteropServices.DllImport("user32.dll")> _
        Public Shared Function GetDCEx(ByVal hWnd As IntPtr, ByVal hrgnClip As IntPtr, ByVal flags As GetDCExFlags) As IntPtr
        End Function
        <Runtime.InteropServices.DllImport("user32.dll")> _
        Public Shared Function GetWindowRect(ByVal hWnd As IntPtr, ByRef lpRect As RECT) As Boolean
        End Function
        <Runtime.InteropServices.DllImport("user32.dll")> _
        Public Shared Function ShowScrollBar(ByVal hWnd As IntPtr, ByVal wBar As ScrollBarTypes, ByVal bShow As Boolean) As Boolean
        End Function
        <Runtime.InteropServices.DllImport("user32.dll")> _
        Public Shared Function EnableScrollBar(ByVal hWnd As IntPtr, ByVal wSBflags As ScrollBarTypes, ByVal wArrows As EnableScrollBarFlags) As Boolean
        End Function
        ''' <summary>
        ''' The return value is the thumb's resulting position. With fRedraw True, the bar repaints
        ''' to show the change.
        ''' </summary>
        <Runtime.InteropServices.DllImport("user32.dll")> _
        Public Shared Function SetScrollInfo(ByVal hWnd As IntPtr, ByVal fnBar As ScrollBarTypes, ByRef lpsi As Structures.SCROLLINFO, ByVal fRedraw As Boolean) As Integer

        End Function
        <Runtime.InteropServices.DllImport("user32.dll")> _
        Public Shared Function GetScrollInfo(ByVal hWnd As IntPtr, ByVal fnBar As ScrollBarTypes, ByRef lpsi As Structures.SCROLLINFO) As Boolean
        End Function
        <Runtime.InteropServices.DllImport("user32.dll")> _
         Public Shared Function SetScrollRange(ByVal hWnd As IntPtr, ByVal nBar As ScrollBarTypes, ByVal nMinPos As Integer, ByVal nMaxPos As Integer, ByVal bRedraw As Boolean) As Boolean
        End Function
        <Runtime.InteropServices.DllImport("user32.dll")> _
        Public Shared Function SetScrollPos(ByVal hWnd As IntPtr, ByVal nBar As ScrollBarTypes, ByVal nPos As Integer, ByVal bRedraw As Boolean) As Boolean
        End Function
        <Runtime.InteropServices.DllImport("user32.dll")> _
        Public Shared Function GetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As SetWindowLongOffsets) As Integer
        End Function
        <Runtime.InteropServices.DllImport("user32.dll")> _
        Public Shared Function SetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As SetWindowLongOffsets, ByVal dwNewLong As Integer) As Integer
        End Function
        <Runtime.InteropServices.DllImport("user32.dll")> _
        Public Shared Function GetFocus() As IntPtr
        End Function
        <Runtime.InteropServices.DllImport("user32.dll")> _
       Public Shared Function SetFocus(ByVal hWnd As IntPtr) As IntPtr
        End Function
        ''' <summary>
        ''' Only one window in the system can be locked at a time. Passing IntPtr.Zero unlocks it.
        ''' </summary>
        <Runtime.InteropServices.DllImport("user32.dll")> _
        Public Shared Function LockWindowUpdate(ByVal hWndLock As IntPtr) As Boolean

        End Function
        <Runtime.InteropServices.DllImport("user32.dll")> _
        Public Shared Function PrintWindow(ByVal hWnd As IntPtr, ByVal hdcBlt As IntPtr, ByVal nFlags As Integer) As Integer

        End Function
        <Runtime.InteropServices.DllImport("user32.dll")> _
        Public Shared Function GetDesktopWindow() As IntPtr

        End Function
        ''' <summary>
        ''' An lpRect of 0 invalidates the whole client area.
        ''' </summary>
        <Runtime.InteropServices.DllImport("user32.dll")> _
        Public Shared Function InvalidateRect(ByVal hwnd As IntPtr, ByVal lpRect As Integer, ByVal bErase As Integer) As Integer

        End Function
        <Runtime.InteropServices.DllImport("user32.dll")> _
        Public Shared Function FlashWindow(ByVal Handle As IntPtr, ByVal b As Boolean) As Integer

        End Function
        <Runtime.InteropServices.DllImport("user32.dll")> _
        Public Shared Function FlashWindowEx(ByRef EX As FLASHWINDOWEX) As Integer

        End Function
    End Class
    ''' <summary>
    ''' Shared scratch SCROLLINFO reused by every scroll bar helper below. Fields written by earlier
    ''' calls stay in it, so each helper sets fMask to name only the fields it means and recomputes
    ''' cbSize before the native call.
    ''' </summary>
    Private Shared _INFO As SCROLLINFO
    ''' <summary>
    ''' Flashes the given window through FlashWindowEx. A uCount of 5 asks for five flashes, and a
    ''' dwTimeout of 0 makes the interval follow the system cursor blink rate.
    ''' </summary>
    Public Shared Sub FlashWindow(ByVal Window As IntPtr)
        Dim tmr As New FLASHWINDOWEX
        With tmr
            .cbSize = Len(tmr)
            .hwnd = Window.ToInt32
            .dwFlags = 3
            .uCount = 5
            .dwTimeout = 0
        End With
        UnsafeNativeMethods.FlashWindowEx(tmr)
    End Sub
    ''' <summary>
    ''' Makes Windows act as if the left button had been pressed on the given non-client area. With
    ''' HTCAPTION a borderless window can be dragged; with HTLEFT, HTBOTTOMRIGHT and the like it can
    ''' be resized from that edge or corner. ReleaseCapture comes first so the control that got the
    ''' real button press no longer captures the mouse, and the system move or size loop can then
    ''' track it until release.
    ''' </summary>
    Public Shared Sub BeginMouseHTEmulation(ByVal Window As IntPtr, ByVal Test As HitTest)
        UnsafeNativeMethods.ReleaseCapture()
        UnsafeNativeMethods.SendMessage(Window, WindowMessages.WM_NCLBUTTONDOWN, Test, 0)
    End Sub
    ''' <summary>
    ''' Suspends drawing of the control's window until UnlockWindowUpdate is called. Returns False
    ''' if the native call fails, for example when another window is already locked.
    ''' </summary>
    Public Shared Function LockWindowUpdate(ByVal Ctl As Control) As Boolean
        Return UnsafeNativeMethods.LockWindowUpdate(Ctl.Handle)
    End Function
    Public Shared Sub UnlockWindowUpdate()
        UnsafeNativeMethods.LockWindowUpdate(IntPtr.Zero)
    End Sub
    ''' <summary>
    ''' Reads at most 511 characters into a 512-capacity buffer, leaving room for the terminating
    ''' null. Longer captions come back truncated, and a window without text yields an empty string.
    ''' </summary>
    Public Shared Function WindowText(ByVal Handle As IntPtr) As String
        Dim buff As New System.Text.StringBuilder(512)
        Dim lenght As Integer = User32.UnsafeNativeMethods.GetWindowText(Handle, buff, buff.Capacity)
        Return buff.ToString
    End Function
    Public Shared Function WindowText(ByVal Control As Control) As String
        Return WindowText(Control.Handle)
    End Function
    ''' <summary>
    ''' The buffer has capacity 255, so class names are cut to 254 characters plus the terminator.
    ''' </summary>
    Public Shared Function ClassName(ByVal Handle As IntPtr) As String
        Dim buff As New System.Text.StringBuilder(" ", 255)
        UnsafeNativeMethods.GetClassName(Handle, buff, 255)
        Return buff.ToString
    End Function
    ''' <summary>
    ''' Replaces the window's whole GWL_STYLE value with Styles rather than adding to it. For
    ''' example, a window with WS_CHILD Or WS_VISIBLE given WS_BORDER ends up with only WS_BORDER,
    ''' so to keep existing bits, pass them Or'd in.
    ''' </summary>
    Public Shared Sub SetWindowStyles(ByVal hWnd As IntPtr, ByVal Styles As Constants.WindowStyles)
        Dim WS As Integer = UnsafeNativeMethods.GetWindowLong(hWnd, Constants.SetWindowLongOffsets.GWL_STYLE)
        UnsafeNativeMethods.SetWindowLong(hWnd, Constants.SetWindowLongOffsets.GWL_STYLE, Styles)
    End Sub
    ''' <summary>
    ''' Sets only the bar's minimum and maximum and redraws it. With DisableNoScroll, a range that
    ''' leaves nothing to scroll shows the bar disabled instead of hiding it. Other fields left in
    ''' _INFO are ignored because fMask names only SIF_RANGE.
    ''' </summary>
    Public Shared Sub SetScrollBarRange(ByVal hWnd As IntPtr, ByVal BarType As Constants.ScrollBarTypes, ByVal Min As Integer, ByVal Max As Integer, ByVal DisableNoScroll As Boolean)
        _INFO.fMask = Constants.ScrollBarInfoFlags.SIF_RANGE
        If DisableNoScroll = True Then
            _INFO.fMask = _INFO.fMask Or Constants.ScrollBarInfoFlags.SIF_DISABLENOSCROLL
        End If
        _INFO.nMax = Max
        _INFO.nMin = Min
        _INFO.cbSize = Runtime.InteropServices.Marshal.SizeOf(_INFO)
        UnsafeNativeMethods.SetScrollInfo(hWnd, BarType, _INFO, True)

    End Sub
    ''' <summary>
    ''' The system keeps Pos inside the bar's current range. On a 0 to 100 bar with no page size, a
    ''' Pos of 150 lands at 100.
    ''' </summary>
    Public Shared Sub SetScrollBarPos(ByVal hWnd As IntPtr, ByVal BarType As Constants.ScrollBarTypes, ByVal Pos As Integer, ByVal DisableNoScroll As Boolean)
        _INFO.fMask = Constants.ScrollBarInfoFlags.SIF_POS
        If DisableNoScroll = True Then
            _INFO.fMask = _INFO.fMask Or Constants.ScrollBarInfoFlags.SIF_DISABLENOSCROLL
        End If
        _INFO.nPos = Pos
        _INFO.cbSize = Runtime.InteropServices.Marshal.SizeOf(_INFO)
        UnsafeNativeMethods.SetScrollInfo(hWnd, BarType, _INFO, True)

    End Sub
    ''' <summary>
    ''' nPage sets the thumb's proportional size and lowers the largest reachable position to nMax -
    ''' nPage + 1. With a range of 0 to 99 and a page of 10, the position can reach at most 90.
    ''' </summary>
    Public Shared Sub SetScrollBarPage(ByVal hWnd As IntPtr, ByVal BarType As Constants.ScrollBarTypes, ByVal PageSize As Integer, ByVal DisableNoScroll As Boolean)
        _INFO.fMask = Constants.ScrollBarInfoFlags.SIF_PAGE
        If DisableNoScroll = True Then
            _INFO.fMask = _INFO.fMask Or Constants.ScrollBarInfoFlags.SIF_DISABLENOSCROLL
        End If
        _INFO.nPage = PageSize
        _INFO.cbSize = Runtime.InteropServices.Marshal.SizeOf(_INFO)
        UnsafeNativeMethods.SetScrollInfo(hWnd, BarType, _INFO, True)

    End Sub
    ''' <summary>
    ''' Each getter asks GetScrollInfo only for the field it returns. Minimum and maximum both come
    ''' from SIF_RANGE, but each is returned by its own call.
    ''' </summary>
    Public Shared Function GetScrollBarMinimum(ByVal hWnd As IntPtr, ByVal BarType As Constants.ScrollBarTypes) As Integer
        _INFO.fMask = Constants.ScrollBarInfoFlags.SIF_RANGE
        _INFO.cbSize = Runtime.InteropServices.Marshal.SizeOf(_INFO)
        UnsafeNativeMethods.GetScrollInfo(hWnd, BarType, _INFO)
        Return _INFO.nMin
    End Function
    Public Shared Function GetScrollBarMaximum(ByVal hWnd As IntPtr, ByVal BarType As Constants.ScrollBarTypes) As Integer
        _INFO.fMask = Constants.ScrollBarInfoFlags.SIF_RANGE
        _INFO.cbSize = Runtime.InteropServices.Marshal.SizeOf(_INFO)
        UnsafeNativeMethods.GetScrollInfo(hWnd, BarType, _INFO)
        Return _INFO.nMax
    End Function
    Public Shared Function GetScrollBarPos(ByVal hWnd As IntPtr, ByVal BarType As Constants.ScrollBarTypes) As Integer
        _INFO.fMask = Constants.ScrollBarInfoFlags.SIF_POS
        _INFO.cbSize = Runtime.InteropServices.Marshal.SizeOf(_INFO)
        UnsafeNativeMethods.GetScrollInfo(hWnd, BarType, _INFO)
        Return _INFO.nPos

    End Function
    Public Shared Function GetScrollBarPage(ByVal hWnd As IntPtr, ByVal BarType As Constants.ScrollBarTypes) As Integer
        _INFO.fMask = Constants.ScrollBarInfoFlags.SIF_PAGE
        _INFO.cbSize = Runtime.InteropServices.Marshal.SizeOf(_INFO)
        UnsafeNativeMethods.GetScrollInfo(hWnd, BarType, _INFO)
        Return _INFO.nPage

    End Function
    ''' <summary>
    ''' nTrackPos is the thumb position while the user is dragging it and can differ from nPos until
    ''' the drag ends. It is meaningful only while handling thumb-tracking scroll messages.
    ''' </summary>
    Public Shared Function GetScrollTrackPos(ByVal hWnd As IntPtr, ByVal BarType As Constants.ScrollBarTypes) As Integer
        _INFO.fMask = Constants.ScrollBarInfoFlags.SIF_TRACKPOS
        _INFO.cbSize = Runtime.InteropServices.Marshal.SizeOf(_INFO)
        UnsafeNativeMethods.GetScrollInfo(hWnd, BarType, _INFO)
        Return _INFO.nTrackPos

    End Function
    ''' <summary>
    ''' Converts the native edge coordinates to a position and size. For example, left 100, top 50,
    ''' right 500 and bottom 350 give X 100, Y 50, width 400 and height 300, in screen coordinates
    ''' and including the frame.
    ''' </summary>
    Public Shared Function GetWindowRect(ByVal hWnd As IntPtr) As Rectangle
        Dim wndRect As New RECT
        UnsafeNativeMethods.GetWindowRect(hWnd, wndRect)
        Dim c As New Rectangle(wndRect.left, wndRect.top, wndRect.right - wndRect.left, wndRect.bottom - wndRect.top)
        Return c
    End Function
    ''' <summary>
    ''' Null update rectangle and region make the redraw cover the entire window.
    ''' </summary>
    Public Shared Sub RefreshWindow(ByVal hWnd As IntPtr)
        UnsafeNativeMethods.RedrawWindow(hWnd, New IntPtr(0), New IntPtr(0), &H180)
    End Sub
    ''' <summary>
    ''' Returns the bounds the form would have when restored, even while it is maximized or
    ''' minimized, by reading rcNormalPosition. The length field is set first because
    ''' GetWindowPlacement requires it.
    ''' </summary>
    Public Shared Function GetFormRestoredMetics(ByVal Form As Form) As Rectangle
        Dim pl As New WINDOWPLACEMENT
        pl.length = Runtime.InteropServices.Marshal.SizeOf(pl)
        UnsafeNativeMethods.GetWindowPlacement(Form.Handle, pl)
        Dim bounds As New Rectangle(pl.rcNormalPosition.left, pl.rcNormalPosition.top, pl.rcNormalPosition.right - pl.rcNormalPosition.left, pl.rcNormalPosition.bottom - pl.rcNormalPosition.top)
        Return bounds

    End Function
    ''' <summary>
    ''' Maps State to a show command: Maximized to SW_SHOWMAXIMIZED, Minimized to SW_MINIMIZE and
    ''' Normal to SW_SHOWNORMAL. Rect.Right and Rect.Bottom are X + Width and Y + Height, matching
    ''' the native edges, so a Rect read by GetFormRestoredMetics round-trips unchanged.
    ''' </summary>
    Public Shared Sub SetFormRestoredMetics(ByVal Form As Form, ByVal Rect As Rectangle, ByVal Location As System.Drawing.Point, ByVal State As FormWindowState)
        Dim pl As New WINDOWPLACEMENT
        pl.rcNormalPosition.bottom = Rect.Bottom
        pl.rcNormalPosition.top = Rect.Top
        pl.rcNormalPosition.right = Rect.Right
        pl.rcNormalPosition.left = Rect.Left
        Select Case State
            Case FormWindowState.Maximized
                pl.showCmd = ShowWindowStyles.SW_SHOWMAXIMIZED
            Case FormWindowState.Minimized
                pl.showCmd = ShowWindowStyles.SW_MINIMIZE
            Case FormWindowState.Normal
                pl.showCmd = ShowWindowStyles.SW_SHOWNORMAL
        End Select
        ' SetWindowPlacement needs the length field set to the structure size before the call.
        pl.length = Runtime.InteropServices.Marshal.SizeOf(pl)
        UnsafeNativeMethods.SetWindowPlacement(Form.Handle, pl)

    End Sub
    ''' <summary>
    '''  Fixes GDI caused transparency problems
    ''' </summary>
    Public Shared Sub ForcePaint(ByVal form As Control)
        ' Sends WM_PAINT with the control's own device context in wParam, which controls that
        ' honour a supplied DC paint into directly. SendMessage returns only after the handler has
        ' run, so the DC is released once painting has finished. Any exception, such as one from
        ' reading Handle, is discarded.
        Try
            Dim hdc As IntPtr = User32.UnsafeNativeMethods.GetDC(form.Handle)
            User32.UnsafeNativeMethods.SendMessage(form.Handle, Constants.WindowMessages.WM_PAINT, hdc, 0)
            User32.UnsafeNativeMethods.ReleaseDC(form.Handle, hdc)
        Catch

        End Try
    End Sub

    ''' <summary>
    '''  Fixes GDI caused transparency problems (Non sized control)
    ''' </summary>
    Public Shared Sub ForceNonClientPaint(ByVal form As Control)
        ' Creates a region of the control's width and height at the origin and passes it as the
        ' WM_NCPAINT update region. The region is deleted only after SendMessage returns, when the
        ' handler is done with it. The variable named hdc holds a region handle here, not a device
        ' context.
        Try
            Dim hdc As IntPtr = Gdi32.UnsafeNativeMethods.CreateRectRgn(0, 0, form.Width, form.Height)
            User32.UnsafeNativeMethods.SendMessage(form.Handle, Constants.WindowMessages.WM_NCPAINT, hdc, 0)
            Gdi32.UnsafeNativeMethods.DeleteObject(hdc)
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Walks the control tree depth first, force-painting each child before descending into that
    ''' child's own children. The control passed in is not painted itself, and a control without
    ''' children does nothing.
    ''' </summary>
    Public Shared Sub RecursiveForcePaint_OLD(ByVal form As Control)

        For Each ctrl As Control In form.Controls
            Try
                ForcePaint(ctrl)
            Catch
            End Try
            RecursiveForcePaint_OLD(ctrl)
        Next
    End Sub
End Class
