Imports VellaZa.Suite.Win32

Module Program
    Sub Main()
        ' Packed as a Windows COLORREF with red in the low byte, so (255, 128, 0) gives &H80FF.
        Dim colorRef As Integer = Gdi32.RGB(255, 128, 0)
        Console.WriteLine("RGB(255, 128, 0):        &H" & Hex(colorRef))
        Console.WriteLine("RGB(Color.DodgerBlue):   &H" & Hex(Gdi32.RGB(Color.DodgerBlue)))
        Console.WriteLine("ToColor(&H80FF):         " & Gdi32.ToColor(colorRef).ToString())
    End Sub
End Module
