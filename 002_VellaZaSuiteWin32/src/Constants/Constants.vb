' Groups the numeric Win32 values that the wrappers pass to native calls into typed enums, so that
' signatures such as GetWindowLong, SetScrollInfo or GetDCEx can take a named member instead of a
' bare integer. Each enum's underlying type is Integer, except the Byte-based alpha flags. Several
' members are built by Or-ing earlier members of the same enum, so changing a base flag also
' changes every combined member that names it. The numbers are fixed by the operating system, so
' renumbering any member breaks the native calls that receive it.
Namespace Constants
#Region "Activate State"
    Public Enum ActivateState As Integer
        WA_INACTIVE = 0
        WA_ACTIVE = 1
        WA_CLICKACTIVE = 2
    End Enum
#End Region
#Region "SetWindowLong Offsets"
    ''' <summary>
    ''' The negative indexes select the predefined window slots read and written by GetWindowLong
    ''' and SetWindowLong. Non-negative indexes would address extra per-window bytes instead.
    ''' </summary>
    Public Enum SetWindowLongOffsets As Integer
        GWL_WNDPROC = -4
        GWL_HINSTANCE = -6
        GWL_ID = -12
        GWL_STYLE = -16
        GWL_EXSTYLE = -20
        GWL_USERDATA = -21
    End Enum
#End Region

#Region "Enable Scroll Bar"
    ''' <summary>
    ''' The values combine as bits: disabling both arrows (3) is disabling the left/up arrow (1) Or
    ''' the right/down arrow (2). Zero enables both.
    ''' </summary>
    Public Enum EnableScrollBarFlags As Integer
        ESB_ENABLE_BOTH = &H0
        ESB_DISABLE_LTUP = &H1
        ESB_DISABLE_RTDN = &H2
        ESB_DISABLE_BOTH = &H3
    End Enum
#End Region
#Region "Scroll Bar Types"
    ''' <summary>
    ''' SB_CTL addresses a standalone scroll bar control rather than a window's built-in bar.
    ''' SB_BOTH lets ShowScrollBar act on both bars in one call.
    ''' </summary>
    Public Enum ScrollBarTypes As Integer
        SB_HORZ = 0
        SB_VERT = 1
        SB_CTL = 2
        SB_BOTH = 3
    End Enum
#End Region

#Region "Common Control Init Flags"
    Public Enum CommonControlInitFlags As Integer
        ICC_LISTVIEW_CLASSES = &H1
        ICC_TREEVIEW_CLASSES = &H2
        ICC_BAR_CLASSES = &H4
        ICC_TAB_CLASSES = &H8
        ICC_UPDOWN_CLASS = &H10
        ICC_PROGRESS_CLASS = &H20
        ICC_HOTKEY_CLASS = &H40
        ICC_ANIMATE_CLASS = &H80
        ''' <summary>
        ''' The first eight flags, &amp;H1 through &amp;H80, Or together to &amp;HFF, so this member
        ''' registers all of them at once.
        ''' </summary>
        ICC_WIN95_CLASSES = &HFF
        ICC_DATE_CLASSES = &H100
        ICC_USEREX_CLASSES = &H200
        ICC_COOL_CLASSES = &H400
        ICC_INTERNET_CLASSES = &H800
        ICC_PAGESCROLLER_CLASS = &H1000
        ICC_NATIVEFNTCTL_CLASS = &H2000
    End Enum
#End Region
#Region "Class Styles"
    Public Enum ClassStyles As Integer
        CS_DBLCLKS = &H8
        CS_SAVEBITS = &H800
        CS_DROPSHADOW = &H20000
    End Enum
#End Region
#Region "Background Mode"
    Public Enum BackgroundMode As Integer
        TRANSPARENT = 1
        [OPAQUE] = 2
    End Enum
#End Region
#Region "Scroll Bar Info Flags"
    Public Enum ScrollBarInfoFlags As Integer
        SIF_RANGE = &H1
        SIF_PAGE = &H2
        SIF_POS = &H4
        SIF_DISABLENOSCROLL = &H8
        SIF_TRACKPOS = &H10
        ''' <summary>
        ''' This evaluates to &amp;H17 and leaves out SIF_DISABLENOSCROLL, so asking for everything
        ''' does not change whether a bar with nothing to scroll is disabled or hidden.
        ''' </summary>
        SIF_ALL = (SIF_RANGE Or SIF_PAGE Or SIF_POS Or SIF_TRACKPOS)
    End Enum
#End Region
#Region "Advanced Window Styles"
    Public Enum WindowStyles As Integer
        WS_OVERLAPPED = &H0
        ''' <summary>
        ''' &amp;H80000000 fits Integer only as -2147483648. The member still Ors and masks
        ''' correctly, but it prints as a negative number.
        ''' </summary>
        WS_POPUP = &H80000000
        WS_CHILD = &H40000000
        WS_MINIMIZE = &H20000000
        WS_VISIBLE = &H10000000
        WS_DISABLED = &H8000000
        WS_CLIPSIBLINGS = &H4000000
        WS_CLIPCHILDREN = &H2000000
        WS_MAXIMIZE = &H1000000
        WS_CAPTION = &HC00000
        WS_BORDER = &H800000
        WS_DLGFRAME = &H400000
        WS_VSCROLL = &H200000
        WS_HSCROLL = &H100000
        WS_SYSMENU = &H80000
        WS_THICKFRAME = &H40000
        WS_MINIMIZEBOX = &H20000
        WS_MAXIMIZEBOX = &H10000
    End Enum
#End Region
#Region "Hit Test"
    Public Enum HitTest As Integer
        HTCLIENT = 1
        HTCAPTION = 2
        HTLEFT = 10
        HTRIGHT = 11
        HTTOP = 12
        HTTOPLEFT = 13
        HTTOPRIGHT = 14
        HTBOTTOM = 15
        HTBOTTOMLEFT = 16
        HTBOTTOMRIGHT = 17
    End Enum
#End Region
#Region "Extended Text Out"
    Public Enum ETOConsts As Integer
        ETO_OPAQUE = &H2
        ETO_CLIPPED = &H4
        ETO_GLYPH_INDEX = &H10
        ETO_RTLREADING = &H80
    End Enum
#End Region
#Region "Draw Text Format Flags"
    Public Enum DrawTextFormatFlags As Integer
        ''' <summary>
        ''' DT_TOP and DT_LEFT are both zero: top-left alignment is what you get when no alignment
        ''' bit is set. Testing either one with And always yields zero.
        ''' </summary>
        DT_TOP = &H0
        DT_LEFT = &H0
        DT_CENTER = &H1
        DT_RIGHT = &H2
        DT_VCENTER = &H4
        DT_BOTTOM = &H8
        DT_WORDBREAK = &H10
        DT_SINGLELINE = &H20
        DT_EXPANDTABS = &H40
        DT_NOCLIP = &H100
        DT_CALCRECT = &H400
        DT_NOPREFIX = &H800
        DT_END_ELLIPSIS = &H8000
    End Enum
#End Region
#Region "Message Box Flags"
    Public Enum MessageBoxFlags As Integer
        MB_OK = &H0
        MB_ICONHAND = &H10
        MB_ICONQUESTION = &H20
        MB_ICONEXCLAMATION = &H30
        MB_ICONASTERISK = &H40
    End Enum
#End Region
#Region "Window Messages"
    Public Enum WindowMessages As Integer
        WM_PAINT = &HF
        WM_NCPAINT = &H85
        WM_NCLBUTTONDOWN = &HA1
    End Enum
#End Region
#Region "Show Window Styles"
    Public Enum ShowWindowStyles As Integer
        SW_HIDE = 0
        SW_SHOWNORMAL = 1
        SW_SHOWMINIMIZED = 2
        SW_SHOWMAXIMIZED = 3
        SW_SHOWNOACTIVATE = 4
        SW_SHOW = 5
        SW_MINIMIZE = 6
        SW_RESTORE = 9
    End Enum
#End Region
#Region "GetDCEx Flags"
    Public Enum GetDCExFlags As Integer
        DCX_WINDOW = &H1
        DCX_CACHE = &H2
        DCX_CLIPCHILDREN = &H8
        DCX_CLIPSIBLINGS = &H10
        DCX_EXCLUDERGN = &H40
        DCX_INTERSECTRGN = &H80
    End Enum
#End Region
#Region "Common Control Styles"
    Public Enum CommonControlStyles As Integer
        CCS_TOP = &H1
        CCS_NOMOVEY = &H2
        CCS_BOTTOM = &H3
        CCS_NORESIZE = &H4
        CCS_NOPARENTALIGN = &H8
        CCS_ADJUSTABLE = &H20
        CCS_NODIVIDER = &H40
        CCS_VERT = &H80
        ''' <summary>
        ''' CCS_LEFT is &amp;H81, CCS_RIGHT is &amp;H83 and CCS_NOMOVEX is &amp;H82. Each reuses a
        ''' horizontal flag with CCS_VERT set, so the same low bit reads as its vertical
        ''' counterpart.
        ''' </summary>
        CCS_LEFT = (CCS_VERT Or CCS_TOP)
        CCS_RIGHT = (CCS_VERT Or CCS_BOTTOM)
        CCS_NOMOVEX = (CCS_VERT Or CCS_NOMOVEY)
    End Enum
#End Region
#Region "Alpha Flags"
    ''' <summary>
    ''' These are Byte-based, so a member fits a single-byte field without conversion.
    ''' </summary>
    Public Enum AlphaFlags As Byte
        AC_SRC_OVER = &H0 ''The source bitmap is placed over the destination bitmap based on the alpha value of the source pixels.
        AC_SRC_ALPHA = &H1 ''The source bitmap has an alpha channel (that is, per-pixel alpha). In this case, the source bitmap must be 32 bits per pixel.
    End Enum
#End Region
#Region "Cursor Types"
    Public Enum CursorType As Integer
        IDC_ARROW = 32512
        IDC_IBEAM = 32513
        IDC_WAIT = 32514
        IDC_CROSS = 32515
        IDC_UPARROW = 32516
        IDC_SIZE = 32640
        IDC_ICON = 32641
        IDC_SIZENWSE = 32642
        IDC_SIZENESW = 32643
        IDC_SIZEWE = 32644
        IDC_SIZENS = 32645
        IDC_SIZEALL = 32646
        IDC_NO = 32648
        IDC_HAND = 32649
        IDC_APPSTARTING = 32650
        IDC_HELP = 32651
    End Enum
#End Region
#Region "Custom Draw Draw State Flags"
    Public Enum CustomDrawDrawStateFlags As Integer
        CDDS_PREPAINT = &H1
        CDDS_POSTPAINT = &H2
        CDDS_PREERASE = &H3
        CDDS_POSTERASE = &H4
        CDDS_ITEM = &H10000
        ''' <summary>
        ''' Each item stage is CDDS_ITEM (&amp;H10000) Or'd with the matching whole-control stage,
        ''' for example CDDS_ITEMPREPAINT = &amp;H10001. Masking with &amp;HFFFF gets back the plain
        ''' stage, 1.
        ''' </summary>
        CDDS_ITEMPREPAINT = (CDDS_ITEM Or CDDS_PREPAINT)
        CDDS_ITEMPOSTPAINT = (CDDS_ITEM Or CDDS_POSTPAINT)
        CDDS_ITEMPREERASE = (CDDS_ITEM Or CDDS_PREERASE)
        CDDS_ITEMPOSTERASE = (CDDS_ITEM Or CDDS_POSTERASE)
        CDDS_SUBITEM = &H20000
    End Enum
#End Region
#Region "Combo Box Messages"
    Public Enum ComboBoxMessages As Integer
        CB_GETDROPPEDSTATE = &H157
    End Enum
#End Region
#Region "Browse For Folder Call Back Event Flags"
    Public Enum CallBackEventFlags As Integer
        BFFM_INITIALIZED = 1

        BFFM_SELCHANGED = 2

        BFFM_VALIDATEFAILEDA = 3

        BFFM_VALIDATEFAILEDW = 4

        BFFM_IUNKNOWN = 5
    End Enum
#End Region
#Region "Standard Clipboard Formats"
    Public Enum ClipboardFormats As Integer
        CF_TEXT = 1
        CF_BITMAP = 2
        CF_METAFILEPICT = 3
        CF_SYLK = 4
        CF_DIF = 5
        CF_TIFF = 6
        CF_OEMTEXT = 7
        CF_DIB = 8
        CF_PALETTE = 9
        CF_PENDATA = 10
        CF_RIFF = 11
        CF_WAVE = 12
        CF_UNICODETEXT = 13
        CF_ENHMETAFILE = 14
        CF_HDROP = 15
        CF_LOCALE = 16
        CF_MAX = 17
        CF_OWNERDISPLAY = &H80
        CF_DSPTEXT = &H81
        CF_DSPBITMAP = &H82
        CF_DSPMETAFILEPICT = &H83
        CF_DSPENHMETAFILE = &H8E
        ''' <summary>
        ''' The FIRST/LAST pairs mark the ends of ranges, not single formats. Check a format against
        ''' both bounds with &gt;= and &lt;=.
        ''' </summary>
        CF_PRIVATEFIRST = &H200
        CF_PRIVATELAST = &H2FF
        CF_GDIOBJFIRST = &H300
        CF_GDIOBJLAST = &H3FF
    End Enum
#End Region
End Namespace
