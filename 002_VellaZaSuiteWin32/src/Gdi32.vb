Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports VellaZa.Suite.Win32.Constants
Imports RECT = VellaZa.Suite.Win32.Structures.RECT

''' <summary>
''' Shared wrappers around GDI and text calls. Every method that selects a font or sets a text color
''' into an HDC restores the previous one before returning. Background mode 1 is left set on the HDC
''' afterwards.
''' </summary>
Public Class Gdi32

    ''' <summary>
    ''' Raw declarations with no checks. Callers select and restore objects themselves, and delete
    ''' any handle they create.
    ''' </summary>
    Public Class UnsafeNativeMethods

        ''' <summary>
        ''' Every caller passes mode 1 (TRANSPARENT), so glyph cells are not filled with the
        ''' background color.
        ''' </summary>
        <DllImport("gdi32.dll", EntryPoint:="SetBkMode")> _
        Public Shared Function SetBkMode(ByVal hdc As IntPtr, ByVal mode As Integer) As Integer
        End Function

        <DllImport("gdi32.dll", EntryPoint:="SelectObject")> _
        Public Shared Function SelectObject(ByVal hdc As IntPtr, ByVal hgdiObj As IntPtr) As IntPtr
        End Function

        <DllImport("gdi32.dll", EntryPoint:="SetTextColor")> _
        Public Shared Function SetTextColor(ByVal hdc As IntPtr, ByVal color As Integer) As Integer
        End Function

        <DllImport("gdi32.dll", EntryPoint:="GetTextExtentPoint32")> _
        Public Shared Function GetTextExtentPoint32(ByVal hdc As IntPtr, ByVal str As String, ByVal len As Integer, ByRef siz As Structures.SIZE) As Integer
        End Function

        ''' <summary>
        ''' spacings is always IntPtr.Zero here, which gives the font's default character spacing.
        ''' </summary>
        <DllImport("gdi32.dll", EntryPoint:="ExtTextOut")> _
        Public Shared Function ExtTextOut(ByVal hdc As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal options As Integer, ByRef clip As RECT, ByVal str As String, ByVal len As Integer, ByVal spacings As IntPtr) As Integer
        End Function

        ''' <summary>
        ''' DrawText comes from user32, not gdi32. lpRect is ByRef because some format flags make
        ''' DrawText write a computed rectangle back.
        ''' </summary>
        <DllImport("user32.dll", EntryPoint:="DrawText")> _
        Public Shared Function DrawText(ByVal hDC As IntPtr, ByVal lpString As String, ByVal nCount As Integer, ByRef lpRect As Structures.RECT, ByVal uFormat As Constants.DrawTextFormatFlags) As Integer
        End Function

        <DllImport("gdi32.dll", EntryPoint:="DeleteObject")> _
        Public Shared Function DeleteObject(ByVal hgdiobj As IntPtr) As Integer
        End Function

        <DllImport("gdi32.dll", EntryPoint:="AddFontResource")> _
        Public Shared Function AddFontResource(ByVal lpszFilename As String) As Integer
        End Function

        <DllImport("gdi32.dll", EntryPoint:="RemoveFontResource")> _
        Public Shared Function RemoveFontResource(ByVal lpszFilename As String) As Integer
        End Function

        <DllImport("gdi32.dll", EntryPoint:="CreateCompatibleDC")> _
        Public Shared Function CreateCompatibleDC(ByVal hwnd As IntPtr) As IntPtr
        End Function

        ''' <summary>
        ''' col is a COLORREF laid out as 0x00BBGGRR. Build it with RGB, not Color.ToArgb.
        ''' </summary>
        <DllImport("gdi32.dll", EntryPoint:="SetPixel")> _
        Public Shared Function SetPixel(ByVal hdc As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal col As Integer) As Integer
        End Function

        <DllImport("gdi32.dll", EntryPoint:="GetPixel")> _
        Public Shared Function GetPixel(ByVal hdc As IntPtr, ByVal x As Integer, ByVal y As Integer) As Integer
        End Function

        <DllImport("gdi32.dll", EntryPoint:="CreateSolidBrush")> _
        Public Shared Function CreateSolidBrush(ByVal crColor As Integer) As IntPtr
        End Function

        <DllImport("gdi32.dll", EntryPoint:="FillRgn")> _
        Public Shared Function FillRgn(ByVal hdc As IntPtr, ByVal hrgn As IntPtr, ByVal hbr As IntPtr) As Boolean
        End Function

        <DllImport("gdi32.dll", EntryPoint:="CreateRectRgn")> _
        Public Shared Function CreateRectRgn(ByVal nLeftRect As Integer, ByVal nTopRect As Integer, ByVal nRightRect As Integer, ByVal nBottomRect As Integer) As IntPtr
        End Function

        <DllImport("gdi32.dll", EntryPoint:="SelectClipRgn")> _
        Public Shared Function SelectClipRgn(ByVal hdc As IntPtr, ByVal hrgn As IntPtr) As Integer
        End Function

    End Class


#Region "Measuring glyphs"

    ''' <summary>
    ''' Result of FixStringWidth. Text is the string to draw. OrigTextSize is the full text
    ''' measured. ClippedTextSize is the kept text before the ellipsis was appended, or the original
    ''' size when nothing was cut. EllipsisSize is the ellipsis alone.
    ''' </summary>
    Public Class FitStringArgs

        Public Text As String = ""
        Public OrigTextSize As Size
        Public ClippedTextSize As Size
        Public EllipsisSize As Size

    End Class

    ''' <summary>
    ''' Fits Text into Width pixels using the caller's HDC and HFONT; neither is deleted. Example:
    ''' Width 100, ellipsis 12 wide, text 130 wide. Characters are dropped from the end until the
    ''' text is at most 88 wide, then the ellipsis is appended.
    ''' </summary>
    Public Shared Function FixStringWidth(ByVal Text As String, ByVal HDC As IntPtr, ByVal HFONT As IntPtr, ByVal Width As Integer, Optional ByVal Ellipsis As String = "...") As FitStringArgs
        Dim args As New FitStringArgs
        ' Measured first because both the no-room test and the trimming loop compare against it.
        args.EllipsisSize = MeasureString(HDC, HFONT, Ellipsis)
        Dim sz As Size = MeasureString(HDC, HFONT, Text)
        args.OrigTextSize = sz
        ' The comparison is strict, so text exactly Width wide is returned unchanged with
        ' ClippedTextSize equal to OrigTextSize.
        If sz.Width > Width Then
            ' When Width is no more than the ellipsis width, no text is kept and Text becomes the
            ' ellipsis alone, whatever its width.
            If Not Width <= args.EllipsisSize.Width Then
                'the width for the string is higher than the available width, so too long
                'remove each last character and re-measure until it's shorter than available width
                While sz.Width + args.EllipsisSize.Width > Width
                    If Text.Length = 0 Then
                        'if string has no width (eg. string of os 'i's was too narrow so all was removed), use ellipsis only.
                        Text = Ellipsis
                        Exit While
                    End If
                    ' Removes one UTF-16 character per pass and re-measures, so the cost is one
                    ' GDI call per removed character.
                    Text = Text.Substring(0, Text.Length - 1)
                    sz = MeasureString(HDC, HFONT, Text)
                End While
                ' Everything was removed, so ClippedTextSize carries the original measurement
                ' instead of the size of an empty string.
                If Text.Length = 0 Then
                    'ref: (see above)
                    sz = args.OrigTextSize
                End If
                Text = Text & Ellipsis
            Else
                'no room for text: use ellipsis
                Text = Ellipsis
            End If
        End If
        args.Text = Text
        args.ClippedTextSize = sz
        Return args
    End Function

    ''' <summary>
    ''' Gets the width and height of the specified string of text using the specified graphic object
    ''' </summary>
    ''' <param name="gfx">The graphic object to use for size calculations</param>
    ''' <param name="fon">The font to use for size calulations</param>
    ''' <param name="str">The string to measure</param>
    ''' <returns>A Size structure specifying the width and height of the string</returns>
    ''' <remarks>Includes leading whitespace in the width, but not trailing whitespace, even if the string is just spaces</remarks>
    Public Shared Function MeasureString(ByVal gfx As Graphics, ByVal fon As Font, ByVal str As String) As Size
        ' While the HDC is held, GDI+ calls on gfx fail, so nothing may draw on gfx until
        ' ReleaseHdc.
        Dim hdc As IntPtr = gfx.GetHdc
        ' ToHfont creates a new GDI font owned here. It is deleted only after the old font is
        ' selected back, because a font still selected into a DC cannot be deleted.
        Dim hfon As IntPtr = fon.ToHfont
        UnsafeNativeMethods.SetBkMode(hdc, 1)
        Dim oldfon As IntPtr = UnsafeNativeMethods.SelectObject(hdc, hfon)
        Dim sz As Size = GetTextExtent(hdc, str)
        UnsafeNativeMethods.SelectObject(hdc, oldfon)
        UnsafeNativeMethods.DeleteObject(hfon)
        gfx.ReleaseHdc(hdc)
        Return sz
    End Function

    ''' <summary>
    ''' Gets the width and height of the specified string of text, by temporarily selecting the user specified font into the given HDC
    ''' </summary>
    ''' <param name="gfx_hdc">The HDC to measure the text</param>
    ''' <param name="fon">The Font to select into the HDC for measurement</param>
    ''' <param name="str">The string to measure</param>
    ''' <returns>A Size structure specifying the width and height of the string</returns>
    ''' <remarks>Includes leading whitespace in the width, but not trailing whitespace, even if the string is just spaces</remarks>
    Public Shared Function MeasureString(ByVal gfx_hdc As IntPtr, ByVal fon As Font, ByVal str As String) As Size
        ' The HDC belongs to the caller and is left in transparent mode. The HFONT is created and
        ' deleted here.
        Dim hfon As IntPtr = fon.ToHfont
        UnsafeNativeMethods.SetBkMode(gfx_hdc, 1)
        Dim oldfon As IntPtr = UnsafeNativeMethods.SelectObject(gfx_hdc, hfon)
        Dim sz As Size = GetTextExtent(gfx_hdc, str)
        UnsafeNativeMethods.SelectObject(gfx_hdc, oldfon)
        UnsafeNativeMethods.DeleteObject(hfon)
        Return sz
    End Function

    ''' <summary>
    ''' Gets the width and height of the specified string of text, without temporarily selecting the user specified font into the given HDC
    ''' </summary>
    ''' <param name="gfx_hdc">The HDC to measure the text</param>
    ''' <param name="hfont">The Font to temporarily select into the HDC for measurement</param>
    ''' <param name="str">The string to measure</param>
    ''' <returns>A Size structure specifying the width and height of the string</returns>
    ''' <remarks>Includes leading whitespace in the width, but not trailing whitespace, even if the string is just spaces</remarks>
    Public Shared Function MeasureString(ByVal gfx_hdc As IntPtr, ByVal hfont As IntPtr, ByVal str As String) As Size
        ' Both handles belong to the caller and nothing is deleted, so FixStringWidth can reuse
        ' the same HFONT on every pass.
        UnsafeNativeMethods.SetBkMode(gfx_hdc, 1)
        Dim oldfon As IntPtr = UnsafeNativeMethods.SelectObject(gfx_hdc, hfont)
        Dim sz As Size = GetTextExtent(gfx_hdc, str)
        UnsafeNativeMethods.SelectObject(gfx_hdc, oldfon)
        Return sz
    End Function

    ''' <summary>
    ''' Gets the width and height of the specified string of text, without temporarily selecting the user specified font into the given HDC
    ''' </summary>
    ''' <param name="gfx">The Graphics object to measure the text</param>
    ''' <param name="hfont">The HFONT to temporarily select into the HDC for measurement</param>
    ''' <param name="str">The string to measure</param>
    ''' <returns>A Size structure specifying the width and height of the string</returns>
    ''' <remarks>Includes leading whitespace in the width, but not trailing whitespace, even if the string is just spaces</remarks>
    Public Shared Function MeasureString(ByVal gfx As Graphics, ByVal hfont As IntPtr, ByVal str As String) As Size
        ' The HFONT belongs to the caller; only the HDC borrowed from gfx is released.
        Dim gfx_hdc As IntPtr = gfx.GetHdc()
        UnsafeNativeMethods.SetBkMode(gfx_hdc, 1)
        Dim oldfon As IntPtr = UnsafeNativeMethods.SelectObject(gfx_hdc, hfont)
        Dim sz As Size = GetTextExtent(gfx_hdc, str)
        UnsafeNativeMethods.SelectObject(gfx_hdc, oldfon)
        gfx.ReleaseHdc(gfx_hdc)
        Return sz
    End Function

#End Region

#Region "Drawing glyphs to a device context"

    ''' <summary>
    ''' Deletes the specified logical pen, brush, font, bitmap, region, or palette, freeing all system resources associated with the object. After the object is deleted, the specified handle is no longer valid. 
    ''' </summary>
    ''' <param name="hgdiobj">Handle to a logical pen, brush, font, bitmap, region, or palette.</param>
    ''' <returns>Nonzero indicates success. Zero indicates that the specified handle is not valid or that the handle is currently selected into a device context.</returns>
    Public Shared Function DeleteObject(ByVal hgdiobj As IntPtr) As Integer
        Return UnsafeNativeMethods.DeleteObject(hgdiobj)
    End Function

    ''' <summary>
    ''' Draws text using the currently selected font, background color, and text color. You can optionally provide dimensions to be used for clipping, opaquing, or both. 
    ''' </summary>
    ''' <param name="hdc">Handle to the device context.</param>
    ''' <param name="x">Specifies the starting x-coordinate of the reference point that will be used to position the string. The reference point is specified by the TextAlign function, depending upon the current text alignment.</param>
    ''' <param name="y">Specifies the starting y-coordinate of the reference point that will be used to position the string. The reference point is specified by the TextAlign function, depending upon the current text alignment.</param>
    ''' <param name="options">Specifies how to use the application-defined rectangle. You can use the application-defined rectangle for clipping, opaquing, or both. The value of options can be one of the following:</param>
    ''' <param name="clip">Points to a Rectangle structure that specifies the dimensions of an optional clipping and/or opaquing rectangle.
    '''  If values for the options parameter specify that neither the clipping nor the opaquing rectangle is used, the lpRect parameter can be a NULL value. </param>
    ''' <param name="str">Points to a character string to be drawn.</param>
    ''' <returns>If the string is drawn, the return value is a Boolean value of True.</returns>
    Public Shared Function ExtTextOut(ByVal hdc As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal options As Constants.ETOConsts, ByVal clip As Rectangle, ByVal str As String) As Integer
        ' Rectangle and RECT both treat Right and Bottom as exclusive. Example: Rectangle(10, 20,
        ' 30, 40) becomes left 10, top 20, right 40, bottom 60.
        Dim rct As Structures.RECT
        rct.top = clip.Top
        rct.left = clip.Left
        rct.bottom = clip.Bottom
        rct.right = clip.Right
        Return UnsafeNativeMethods.ExtTextOut(hdc, x, y, options, rct, str, str.Length, IntPtr.Zero)
    End Function

    ''' <summary>
    ''' Draws the specified string of text using the specified graphic object and color, font and brush objects
    ''' </summary>
    ''' <param name="gfx">The graphic context to draw the text to.</param>
    ''' <param name="fon">The Font to be used for the text.</param>
    ''' <param name="color">The Color used for the text.</param>
    ''' <param name="str">The string to be drawn.</param>
    ''' <param name="x">Specifies the starting x-coordinate of the reference point that will be used to position the string.</param>
    ''' <param name="y">Specifies the starting y-coordinate of the reference point that will be used to position the string.</param>
    ''' <param name="opts">Specifies how to use the application-defined rectangle. You can use the application-defined rectangle for clipping, opaquing, or both. The value of options can be one of the following:</param>
    ''' <param name="clipping">A Rectangle structure that specifies the dimensions of an optional clipping and/or opaquing rectangle.
    ''' If values for the options parameter specify that neither the clipping nor the opaquing rectangle is used, the lpRect parameter can be a NULL value.</param>
    ''' <remarks>Erasing the background behind the text can be done by calling ExtTextOut or running a loop through DrawString making sure the new text X coord overlaps the
    ''' last by the amount of characters to delete. CopyRect the unerase area to the unerase position with the bounds of the erase rect
    ''' and the height of the text or clear the area manually before resuming text render</remarks>
    Public Shared Sub DrawString(ByVal gfx As Graphics, ByVal fon As Font, ByVal color As Color, ByVal str As String, ByVal x As Integer, ByVal y As Integer, ByVal opts As ETOConsts, ByVal clipping As Rectangle)
        ' Set-up order is mode, color, font. Restore runs in reverse, then the font is deleted
        ' once deselected, and the HDC is released last.
        Dim IntPtrHdc As IntPtr = gfx.GetHdc()
        Dim IntPtrFon As IntPtr = fon.ToHfont()
        UnsafeNativeMethods.SetBkMode(IntPtrHdc, 1)
        ' The returned value is the previous COLORREF, passed back to the raw SetTextColor to
        ' restore it.
        Dim oldColor As Integer = SetTextColor(IntPtrHdc, color)
        Dim oldFon As IntPtr = UnsafeNativeMethods.SelectObject(IntPtrHdc, IntPtrFon)
        ExtTextOut(IntPtrHdc, x, y, opts, clipping, str)
        UnsafeNativeMethods.SelectObject(IntPtrHdc, oldFon)
        UnsafeNativeMethods.SetTextColor(IntPtrHdc, oldColor)
        UnsafeNativeMethods.DeleteObject(IntPtrFon)
        gfx.ReleaseHdc(IntPtrHdc)
    End Sub

    ''' <summary>
    ''' Draws the specified string of text using the specified graphic object and color, font and brush objects
    ''' </summary>
    ''' <param name="gfx">The graphic context to draw the text to.</param>
    ''' <param name="fon">The Font to be used for the text.</param>
    ''' <param name="color">The Color used for the text.</param>
    ''' <param name="str">The string to be drawn.</param>
    ''' <param name="x">Specifies the starting x-coordinate of the reference point that will be used to position the string.</param>
    ''' <param name="y">Specifies the starting y-coordinate of the reference point that will be used to position the string.</param>
    ''' <param name="opts">Specifies how to use the application-defined rectangle. You can use the application-defined rectangle for clipping, opaquing, or both. The value of options can be one of the following:</param>
    ''' <remarks>Erasing the background behind the text can be done by calling ExtTextOut or running a loop through DrawString making sure the new text X coord overlaps the
    ''' last by the amount of characters to delete. CopyRect the unerase area to the unerase position with the bounds of the erase rect
    ''' and the height of the text or clear the area manually before resuming text render</remarks>
    Public Shared Sub DrawString(ByVal gfx As Graphics, ByVal fon As Font, ByVal color As Color, ByVal str As String, ByVal x As Integer, ByVal y As Integer, ByVal opts As ETOConsts)
        ' rct is never assigned, so ExtTextOut receives an all-zero RECT with whatever opts are
        ' given.
        Dim rct As Structures.RECT
        Dim hdc As IntPtr = gfx.GetHdc()
        Dim hfont As IntPtr = fon.ToHfont()
        UnsafeNativeMethods.SetBkMode(hdc, 1)
        Dim SavedForeCol As Integer = SetTextColor(hdc, color)
        Dim saved As IntPtr = UnsafeNativeMethods.SelectObject(hdc, hfont)
        UnsafeNativeMethods.ExtTextOut(hdc, x, y, opts, rct, str, str.Length, IntPtr.Zero)
        UnsafeNativeMethods.SelectObject(hdc, saved)
        UnsafeNativeMethods.SetTextColor(hdc, SavedForeCol)
        UnsafeNativeMethods.DeleteObject(hfont)
        gfx.ReleaseHdc(hdc)
    End Sub

    ''' <summary>
    ''' Caller owns both handles; neither is deleted. Any rectangle DrawText writes back stays in
    ''' the local rct, so the caller's Rectangle is unchanged.
    ''' </summary>
    Public Shared Sub DrawString(ByVal gfx_hdc As IntPtr, ByVal hfont As IntPtr, ByVal color As Color, ByVal str As String, ByVal clippingrect As Rectangle, ByVal flags As Constants.DrawTextFormatFlags)
        Dim rct As Structures.RECT
        rct.bottom = clippingrect.Bottom
        rct.left = clippingrect.Left
        rct.right = clippingrect.Right
        rct.top = clippingrect.Top
        UnsafeNativeMethods.SetBkMode(gfx_hdc, 1)
        Dim oldfore As Integer = SetTextColor(gfx_hdc, color)
        Dim old As IntPtr = UnsafeNativeMethods.SelectObject(gfx_hdc, hfont)
        UnsafeNativeMethods.DrawText(gfx_hdc, str, str.Length, rct, flags)
        UnsafeNativeMethods.SelectObject(gfx_hdc, old)
        UnsafeNativeMethods.SetTextColor(gfx_hdc, oldfore)
    End Sub

    ''' <summary>
    ''' Creates the HFONT from Font and deletes it only after the HDC overload has deselected it.
    ''' </summary>
    Public Shared Sub DrawString(ByVal Graphics As Graphics, ByVal Font As Font, ByVal color As Color, ByVal str As String, ByVal clippingrect As Rectangle, ByVal flags As Constants.DrawTextFormatFlags)
        Dim hdc As IntPtr = Graphics.GetHdc()
        Dim hfont As IntPtr = Font.ToHfont()
        DrawString(hdc, hfont, color, str, clippingrect, flags)
        UnsafeNativeMethods.DeleteObject(hfont)
        Graphics.ReleaseHdc(hdc)
    End Sub


    ''' <summary>
    ''' Draws the specified text using the specified hDC, color, font and brush
    ''' </summary>
    ''' <param name="gfx_hdc">The HDC to draw the text to.</param>
    ''' <param name="hfont">The HFONT to be used for the text.</param>
    ''' <param name="color">The Color used for the text.</param>
    ''' <param name="str">The string to be drawn.</param>
    ''' <param name="x">Specifies the starting x-coordinate of the reference point that will be used to position the string.</param>
    ''' <param name="y">Specifies the starting y-coordinate of the reference point that will be used to position the string.</param>
    ''' <param name="opts">Specifies how to use the application-defined rectangle. You can use the application-defined rectangle for clipping, opaquing, or both. The value of options can be one of the following:</param>
    Public Shared Sub DrawString(ByVal gfx_hdc As IntPtr, ByVal hfont As IntPtr, ByVal color As Integer, ByVal str As String, ByVal x As Integer, ByVal y As Integer, ByVal opts As ETOConsts)
        ' color is a raw COLORREF passed straight through, so &HFF draws red, not blue.
        UnsafeNativeMethods.SetBkMode(gfx_hdc, 1)
        Dim rct As Structures.RECT
        Dim oldcolor As Integer = UnsafeNativeMethods.SetTextColor(gfx_hdc, color)
        Dim old As IntPtr = UnsafeNativeMethods.SelectObject(gfx_hdc, hfont)
        UnsafeNativeMethods.ExtTextOut(gfx_hdc, x, y, opts, rct, str, str.Length, IntPtr.Zero)
        UnsafeNativeMethods.SelectObject(gfx_hdc, old)
        UnsafeNativeMethods.SetTextColor(gfx_hdc, oldcolor)
    End Sub

    ''' <summary>
    ''' Draws the specified text using the specified hDC, color and font
    ''' </summary>
    ''' <param name="gfx_hdc">The HDC to draw the text to.</param>
    ''' <param name="hfont">The HFONT to be used for the text.</param>
    ''' <param name="color">The Color used for the text.</param>
    ''' <param name="str">The string to be drawn.</param>
    ''' <param name="x">Specifies the starting x-coordinate of the reference point that will be used to position the string.</param>
    ''' <param name="y">Specifies the starting y-coordinate of the reference point that will be used to position the string.</param>
    ''' <param name="opts">Specifies how to use the application-defined rectangle. You can use the application-defined rectangle for clipping, opaquing, or both. The value of options can be one of the following:</param>
    Public Shared Sub DrawString(ByVal gfx_hdc As IntPtr, ByVal hfont As IntPtr, ByVal color As Color, ByVal str As String, ByVal x As Integer, ByVal y As Integer, ByVal opts As ETOConsts)
        UnsafeNativeMethods.SetBkMode(gfx_hdc, 1)
        Dim rct As Structures.RECT
        Dim oldcolor As Integer = SetTextColor(gfx_hdc, color)
        Dim old As IntPtr = UnsafeNativeMethods.SelectObject(gfx_hdc, hfont)
        UnsafeNativeMethods.ExtTextOut(gfx_hdc, x, y, opts, rct, str, str.Length, IntPtr.Zero)
        UnsafeNativeMethods.SelectObject(gfx_hdc, old)
        UnsafeNativeMethods.SetTextColor(gfx_hdc, oldcolor)
    End Sub

    ''' <summary>
    ''' Draws the specified text using the specified hDC, color, font and clipping rectangle
    ''' </summary>
    ''' <param name="gfx_hdc">The HDC to draw the text to.</param>
    ''' <param name="hfont">The HFONT to be used for the text.</param>
    ''' <param name="color">The Color used for the HFont and the background of the clipping rectangle.</param>
    ''' <param name="str">The string to be drawn.</param>
    ''' <param name="x">Specifies the starting x-coordinate of the reference point that will be used to position the string.</param>
    ''' <param name="y">Specifies the starting y-coordinate of the reference point that will be used to position the string.</param>
    ''' <param name="opts">Specifies how to use the application-defined rectangle. You can use the application-defined rectangle for clipping, opaquing, or both. The value of options can be one of the following:</param>
    ''' <param name="clipping">A Rectangle structure that specifies the dimensions of an optional clipping and/or opaquing rectangle.</param>
    Public Shared Sub DrawString(ByVal gfx_hdc As IntPtr, ByVal hfont As IntPtr, ByVal color As Color, ByVal str As String, ByVal x As Integer, ByVal y As Integer, ByVal opts As ETOConsts, ByVal clipping As Rectangle)
        ' Only the text color is set. An opaquing rectangle is filled with whatever background
        ' color the HDC already has.
        UnsafeNativeMethods.SetBkMode(gfx_hdc, 1)
        Dim oldcolor As Integer = SetTextColor(gfx_hdc, color)
        Dim old As IntPtr = UnsafeNativeMethods.SelectObject(gfx_hdc, hfont)
        ExtTextOut(gfx_hdc, x, y, opts, clipping, str)
        UnsafeNativeMethods.SelectObject(gfx_hdc, old)
        UnsafeNativeMethods.SetTextColor(gfx_hdc, oldcolor)
    End Sub

#End Region

#Region "Drawing graphics directly to desktop HDC"

    ''' <summary>
    ''' Draws on and reads from the whole-screen DC. Dispose must be called to release that DC.
    ''' </summary>
    Public Class DesktopGraphics
        Implements IDisposable

        ''' <summary>
        ''' Holds a pixel's color from before BufferedSetPixel changed it.
        ''' </summary>
        Private Class Pixel
            Public X As Integer
            Public Y As Integer
            Public Col As System.Drawing.Color
        End Class

        Private _DeskGraphics As Graphics
        Private _OriginalHDC As IntPtr
        Private _OriginalHWND As IntPtr
        ''' <summary>
        ''' A stack so Unbuffer restores in reverse order. Example: a pixel goes blue to red to
        ''' green. Popping writes red, then blue, ending at the true original.
        ''' </summary>
        Private _Buffer As New Stack

        Public Sub New()
            _OriginalHWND = User32.UnsafeNativeMethods.GetDesktopWindow()
            ' GetDC(0) returns the DC of the entire screen. It must be paired with ReleaseDC(0,
            ' ...) in Dispose.
            _OriginalHDC = User32.UnsafeNativeMethods.GetDC(IntPtr.Zero)
            _DeskGraphics = Graphics.FromHdc(_OriginalHDC)
        End Sub

        ''' <summary>
        ''' Copies from the screen DC at the window's screen rectangle. It captures whatever is
        ''' visible there, including windows that overlap it. The caller owns the returned Bitmap. A
        ''' zero-size window makes the Bitmap constructor throw ArgumentException.
        ''' </summary>
        Public Function GetWindowImage(ByVal Handle As IntPtr) As System.Drawing.Image
            Dim Window As Rectangle = User32.GetWindowRect(Handle)
            Dim gdiPic As New Bitmap(Window.Width, Window.Height)
            Dim gfx As Graphics = Graphics.FromImage(gdiPic)
            Dim DC1 As IntPtr = gfx.GetHdc()
            BitBlt(DC1, 0, 0, Window.Width, Window.Height, _OriginalHDC, Window.X, Window.Y, SRCCOPY)
            gfx.ReleaseHdc(DC1)
            gfx.Dispose()
            Return gdiPic
        End Function

        ''' <summary>
        ''' Rectangle is in screen coordinates; width and height must be above zero.
        ''' </summary>
        Public Function GetDesktopImage(ByVal Rectangle As Rectangle) As System.Drawing.Image
            Dim gdiPic As New Bitmap(Rectangle.Width, Rectangle.Height)
            Dim gfx As Graphics = Graphics.FromImage(gdiPic)
            Dim DC1 As IntPtr = gfx.GetHdc()
            BitBlt(DC1, 0, 0, Rectangle.Width, Rectangle.Height, _OriginalHDC, Rectangle.X, Rectangle.Y, SRCCOPY)
            gfx.ReleaseHdc(DC1)
            gfx.Dispose()
            Return gdiPic
        End Function

        ''' <summary>
        ''' Pixels drawn on the screen DC last only until the windows beneath repaint.
        ''' </summary>
        Public Sub SetPixel(ByVal x As Integer, ByVal y As Integer, ByVal col As System.Drawing.Color)
            Gdi32.UnsafeNativeMethods.SetPixel(_OriginalHDC, x, y, Gdi32.RGB(col))
        End Sub

        Public Function GetPixel(ByVal x As Integer, ByVal y As Integer) As System.Drawing.Color
            Return Gdi32.ToColor(Gdi32.UnsafeNativeMethods.GetPixel(_OriginalHDC, x, y))
        End Function

        ''' <summary>
        ''' The old color is read before the write, so the stack holds the original.
        ''' </summary>
        Public Sub BufferedSetPixel(ByVal x As Integer, ByVal y As Integer, ByVal col As System.Drawing.Color)
            Dim OldPixel As New Pixel
            OldPixel.Col = GetPixel(x, y)
            OldPixel.X = x
            OldPixel.Y = y
            _Buffer.Push(OldPixel)
            SetPixel(x, y, col)
        End Sub

        ''' <summary>
        ''' Forgets the saved pixels without restoring them; the drawn pixels stay until a repaint.
        ''' </summary>
        Public Sub FlushBuffer()
            _Buffer = New Stack
        End Sub

        ''' <summary>
        ''' Leaves the buffer empty once every saved pixel has been written back.
        ''' </summary>
        Public Sub Unbuffer()
            Do While _Buffer.Count > 0
                Dim pix As Pixel = _Buffer.Pop
                SetPixel(pix.X, pix.Y, pix.Col)
            Loop
        End Sub

        Public Sub Dispose() Implements System.IDisposable.Dispose
            ' The Graphics wraps _OriginalHDC, so it is disposed before the DC is released.
            _DeskGraphics.Dispose()
            User32.UnsafeNativeMethods.ReleaseDC(IntPtr.Zero, _OriginalHDC)
        End Sub

        Public Sub Refresh()
            ' A null window handle invalidates every window, so all of them repaint over what was
            ' drawn on the screen.
            User32.UnsafeNativeMethods.InvalidateRect(IntPtr.Zero, 0, 0)
        End Sub

        Public ReadOnly Property Graphics() As Graphics
            Get
                Return _DeskGraphics
            End Get
        End Property

        Private Declare Function BitBlt Lib "gdi32" (ByVal hDCDest As IntPtr, ByVal XDest As Integer, ByVal YDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hDCSrc As IntPtr, ByVal XSrc As Integer, ByVal YSrc As Integer, ByVal dwRop As Integer) As Integer
        Private Const SRCCOPY As Integer = &HCC0020

    End Class

#End Region

#Region "Converting color to other types"

    ''' <summary>
    ''' Packs bytes R, G, B, 0 in little-endian order into a COLORREF. Example: 255, 128, 0 gives
    ''' &amp;H80FF. CType to Byte throws OverflowException for values outside 0 to 255.
    ''' </summary>
    Public Shared Function RGB(ByVal r As Integer, ByVal g As Integer, ByVal b As Integer) As Integer
        Dim values(3) As Byte
        values(0) = CType(r, Byte)
        values(1) = CType(g, Byte)
        values(2) = CType(b, Byte)
        values(3) = CType(0, Byte)
        Dim tmpint As Integer = BitConverter.ToInt32(values, 0)
        Return tmpint
    End Function

    ''' <summary>
    ''' Alpha is dropped; COLORREF has no alpha channel.
    ''' </summary>
    Public Shared Function RGB(ByVal col As Color) As Integer
        Dim values(3) As Byte
        values(0) = col.R
        values(1) = col.G
        values(2) = col.B
        values(3) = CType(0, Byte)
        Dim tmpint As Integer = BitConverter.ToInt32(values, 0)
        Return tmpint
    End Function

    ''' <summary>
    ''' The low three bytes are read as R, G, B and the high byte is ignored. FromArgb with three
    ''' values sets alpha to 255.
    ''' </summary>
    Public Shared Function ToColor(ByVal COLORREF As Integer) As System.Drawing.Color
        Dim bytes() As Byte = BitConverter.GetBytes(COLORREF)
        Return System.Drawing.Color.FromArgb(bytes(0), bytes(1), bytes(2))
    End Function

    ''' <summary>
    ''' PrintWindow asks the window to paint itself into the bitmap, so covered parts are captured
    ''' too. Flag 1 limits the output to the client area. The bitmap is control-sized either way.
    ''' </summary>
    Public Shared Function WindowToImageXP(ByVal ctl As System.Windows.Forms.Control, Optional ByVal ClientOnly As Boolean = False) As System.Drawing.Image
        Dim PrintFlags As System.Int32
        Dim ctlBitmap As New Bitmap(ctl.Width, ctl.Height)
        Dim ctlgfx As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(ctlBitmap)
        Dim hdc As System.IntPtr = ctlgfx.GetHdc()
        If ClientOnly Then PrintFlags = 1
        User32.UnsafeNativeMethods.PrintWindow(ctl.Handle, hdc, PrintFlags)
        ctlgfx.ReleaseHdc(hdc)
        ctlgfx.Dispose()
        Return ctlBitmap
    End Function

    ''' <summary>
    ''' Converts the control to an Bitmap image that includes a title bar (for forms), scroll bars (if present and required) and borders.
    ''' </summary>
    ''' <param name="ctl">The control to be converted.</param>
    ''' <param name="Flags">The drawing options passed with the print message. The default, 6, draws the non-client area (2) and the client area (4).</param>
    ''' <returns>A Bitmap of the specifed window that includes it's borders</returns>
    ''' <remarks>FromImage required IDisposable. This control is only for Win2000 and earlier. For WinXP use WindowToImageXP for higher quality and support for anti aliasing</remarks>
    Public Shared Function WindowToImage(ByVal ctl As System.Windows.Forms.Control, Optional ByVal Flags As Integer = 6) As System.Drawing.Image
        'output to bitmap
        Dim ctlBitmap As New Bitmap(ctl.Width, ctl.Height)
        Dim ctlgfx As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(ctlBitmap)

        'get HDC of bitmap
        Dim hdc As System.IntPtr = ctlgfx.GetHdc()

        'ask control to render itself into the bitmap
        User32.UnsafeNativeMethods.SendMessage(ctl.Handle, &H317, hdc, Flags)
        ' SendMessage returns only after the control has drawn into hdc, so releasing the HDC here
        ' comes after the drawing.
        ctlgfx.ReleaseHdc(hdc)
        ctlgfx.Dispose()

        ' Return the form image.
        Return ctlBitmap
    End Function

#End Region

#Region "Other API calls"

    ''' <summary>
    ''' Returns a region handle that the caller must free with DeleteObject.
    ''' </summary>
    Public Shared Function CreateRectRgn(ByVal Rect As Rectangle) As IntPtr
        Return UnsafeNativeMethods.CreateRectRgn(Rect.Left, Rect.Top, Rect.Right, Rect.Bottom)
    End Function

    Public Shared Sub SetPixel(ByVal hdc As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal col As System.Drawing.Color)
        UnsafeNativeMethods.SetPixel(hdc, x, y, RGB(col))
    End Sub

    Public Shared Function GetPixel(ByVal hdc As IntPtr, ByVal x As Integer, ByVal y As Integer) As System.Drawing.Color
        Return ToColor(UnsafeNativeMethods.GetPixel(hdc, x, y))
    End Function

    ''' <summary>
    ''' Returns the previous text color as a COLORREF for restoring later.
    ''' </summary>
    Public Shared Function SetTextColor(ByVal hdc As IntPtr, ByVal color As System.Drawing.Color) As Integer
        Dim col As Integer = RGB(color.R, color.G, color.B)
        Return UnsafeNativeMethods.SetTextColor(hdc, col)
    End Function

    ''' <summary>
    ''' Gets the width and height of specified text
    ''' </summary>
    ''' <param name="hdc">The HDC to obtain text extent information</param>
    ''' <param name="str">The text to obtain size information from</param>
    ''' <returns>A Size structure specifying the width and height of the string</returns>
    Public Shared Function GetTextExtent(ByVal hdc As IntPtr, ByVal str As String) As Size
        ' ret is not checked. A failed call leaves sz zeroed, giving a 0 by 0 Size.
        Dim sz As Structures.SIZE
        sz.cx = 0
        sz.cy = 0
        Dim ret As Integer = UnsafeNativeMethods.GetTextExtentPoint32(hdc, str, str.Length, sz)
        Return New Size(sz.cx, sz.cy)
    End Function

#End Region

End Class
