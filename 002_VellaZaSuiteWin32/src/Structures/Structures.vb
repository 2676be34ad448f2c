Imports System.Runtime.InteropServices

''' <summary>
''' Structures laid out as in Windows' own headers, for passing to the user32 and gdi32 calls.
''' </summary>
Namespace Structures
    ''' <summary>
    ''' Sequential layout keeps the fields in their declared order, which the native calls read by
    ''' position.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Structure RECT
        Public left As Integer
        Public top As Integer
        Public right As Integer
        Public bottom As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Public Structure SIZE
        Public cx As Integer
        Public cy As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Public Structure POINT
        Public x As Integer
        Public y As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Public Structure SCROLLINFO
        ''' <summary>
        ''' Set to Marshal.SizeOf(SCROLLINFO) before passing: seven 4-byte Integers give 28.
        ''' </summary>
        Public cbSize As Integer
        Public fMask As Integer
        Public nMin As Integer
        Public nMax As Integer
        Public nPage As Integer
        Public nPos As Integer
        Public nTrackPos As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Public Structure WINDOWPLACEMENT
        ''' <summary>
        ''' Set to Marshal.SizeOf(WINDOWPLACEMENT) before passing: three Integers (12), two POINTs
        ''' (8 each) and a RECT (16) give 44.
        ''' </summary>
        Public length As Integer
        Public flags As Integer
        Public showCmd As Integer
        Public ptMinPosition As POINT
        Public ptMaxPosition As POINT
        Public rcNormalPosition As RECT
    End Structure

    <StructLayout(LayoutKind.Sequential)> _
    Public Structure FLASHWINDOWEX
        ''' <summary>
        ''' IntPtr hwnd follows this field and is pointer-sized, so the size is 20 in a 32-bit
        ''' process and 32 in a 64-bit one, counting alignment padding.
        ''' </summary>
        Public cbSize As Integer
        Public hwnd As IntPtr
        Public dwFlags As Integer
        Public uCount As Integer
        Public dwTimeout As Integer
    End Structure
End Namespace
