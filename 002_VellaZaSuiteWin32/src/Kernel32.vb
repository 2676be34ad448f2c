' Wraps a few kernel32 calls and turns their raw results into .NET values: a volume label, free
' and total disk space at several scales, the Windows directory and a drive type. GetFreeDiskSpace
' normalises the drive string before calling the API and returns Nothing on failure. GetDriveName
' and GetWindowsDirectory return an empty string on failure. The only shared piece is the nested
' UnsafeNativeMethods class, which every helper calls through.
Imports System.Runtime.InteropServices

Public Class Kernel32

    Public Class UnsafeNativeMethods

        Declare Sub ZeroMemory Lib "kernel32.dll" Alias "RtlZeroMemory" (ByVal Destination As String, ByVal Length As Integer)
        Declare Auto Function GetShortPathName Lib "kernel32.dll" (ByVal lpszLongPath As String, ByVal lpszShortPath As String, ByVal cchBuffer As Integer) As Integer
        Declare Auto Function CreateMutex Lib "kernel32.dll" (ByVal lpMutexAttributes As IntPtr, ByVal bInitialOwner As Integer, ByVal lpName As String) As IntPtr

        <DllImport("KERNEL32", EntryPoint:="Sleep")> _
        Public Shared Sub Sleep(ByVal dwMilliseconds As Integer)
        End Sub

        <DllImport("KERNEL32", EntryPoint:="GetTickCount")> _
        Public Shared Function GetTickCount() As Integer
        End Function

        ''' <summary>
        ''' The ANSI entry point fills the byte buffer with single-byte characters, which is why
        ''' GetWindowsDirectory decodes it as ASCII.
        ''' </summary>
        Declare Auto Function GetWindowsDirectory Lib "kernel32" Alias "GetWindowsDirectoryA" (ByVal lpBuffer() As Byte, ByVal nSize As Integer) As Integer

        <DllImport("KERNEL32", EntryPoint:="GetDriveType")> _
        Public Shared Function GetDriveType(ByVal driveLetter As String) As Integer
        End Function

        <DllImport("KERNEL32", EntryPoint:="GetVolumeInformation")> _
        Public Shared Function GetVolumeInformation(ByVal strPathName As String, ByVal strVolumeNameBuffer As System.Text.StringBuilder, ByVal lngVolumeNameSize As Integer, ByRef lngVolumeSerialNumber As Integer, ByRef lngMaximumComponentLength As Integer, ByRef lngFileSystemFlags As Integer, ByVal strFileSystemNameBuffer As System.Text.StringBuilder, ByVal lngFileSystemNameSize As Integer) As Integer
        End Function

        <DllImport("KERNEL32", EntryPoint:="GetDiskFreeSpaceEx")> _
        Public Shared Function GetDiskFreeSpaceEx(ByVal Path As String, ByRef bytesAvail As Int64, ByRef bytesOnDisk As Int64, ByRef freeBytesOnDisk As Int64) As Boolean
        End Function

    End Class

#Region "Getting free disk space and volume name"

    ''' <summary>
    ''' Retrieve information about the file system on a given drive.
    ''' </summary>
    ''' <param name="Drive">Specifies the drive letter, followed by a colon.</param>
    ''' <returns>Returns the name (if available) that the volume was formatted with. If unable to retrieve volume information, a blank string is returned</returns>
    Public Shared Function GetDriveName(ByVal Drive As String) As String

        ' These variables only receive ByRef outputs; bytValueSize actually gets the maximum
        ' component length, and the serial number, flags and file-system name are read but
        ' discarded.
        Dim bytValueSize, q, lngVolumeSerialNumber, lngFileSystemFlags As Integer
        Dim cp2 As System.Text.StringBuilder
        Dim cp1 As New System.Text.StringBuilder(256)
        lngVolumeSerialNumber = 0
        bytValueSize = 0
        lngFileSystemFlags = 0
        cp2 = New System.Text.StringBuilder(256)
        q = 0
        ' The capacity of 256 passed for each buffer matches the StringBuilder capacities, so the
        ' API cannot write past them.
        q = UnsafeNativeMethods.GetVolumeInformation(Drive, cp1, 256, lngVolumeSerialNumber, bytValueSize, lngFileSystemFlags, cp2, 256)
        ' A zero return means the call failed, so an empty string is returned instead of whatever
        ' the buffer holds.
        GetDriveName = If(q <> 0, cp1.ToString, "")

    End Function

    Public Shared Function GetFreeDiskSpace(ByVal Drive As String) As FreeDiskSpace

        Dim value As New FreeDiskSpace

        'format drive name: "C", "C:" and "C:\" all give "C:\"
        If Drive.EndsWith(":") Then Drive = Drive & "\"
        ' Worked cases: "C" fails both tests and gets ":\" appended; "C:" gets "\" from the first
        ' test and then passes the second; "C:\" is left unchanged.
        If Not Drive.EndsWith(":\") Then Drive = Drive & ":\"

        'get free bytes
        Dim bytesAvail As Int64
        Dim bytesOnDisk As Int64
        Dim freeBA As Int64

        ' The API's outputs are, in order, bytes free to the calling user, total bytes for that
        ' user, and total free bytes. So freeBA, bytesOnDisk and bytesAvail receive those values,
        ' despite their names.
        If UnsafeNativeMethods.GetDiskFreeSpaceEx(Drive, freeBA, bytesOnDisk, bytesAvail) Then
            value.DriveLetter = Drive
            value.UserSpaceFreeB = freeBA
            value.TotalUserSpaceB = bytesOnDisk
            value.TotalFreeSpaceB = bytesAvail
            ' The \ operator truncates at each step. For example, 1,610,612,736 bytes gives
            ' 1,572,864 KB, then 1,536 MB, then 1 GB rather than 1.5.
            value.UserSpaceFreeKB = (freeBA) \ 1024
            value.TotalUserSpaceKB = (bytesOnDisk) \ 1024
            value.TotalFreeSpaceKB = (bytesAvail) \ 1024
            value.UserSpaceFreeMB = (freeBA) \ 1024 \ 1024
            value.TotalUserSpaceMB = (bytesOnDisk) \ 1024 \ 1024
            value.TotalFreeSpaceMB = (bytesAvail) \ 1024 \ 1024
            value.UserSpaceFreeGB = (freeBA) \ 1024 \ 1024 \ 1024
            value.TotalUserSpaceGB = (bytesOnDisk) \ 1024 \ 1024 \ 1024
            value.TotalFreeSpaceGB = (bytesAvail) \ 1024 \ 1024 \ 1024

            Return value
        Else
            ' Callers must check for Nothing before reading any field.
            Return Nothing
        End If

    End Function

    Public Class FreeDiskSpace
        Public DriveLetter As String
        Public UserSpaceFreeB As Int64
        Public TotalUserSpaceB As Int64
        Public TotalFreeSpaceB As Int64
        Public UserSpaceFreeKB As Int64
        Public TotalUserSpaceKB As Int64
        Public TotalFreeSpaceKB As Int64
        Public UserSpaceFreeMB As Int64
        Public TotalUserSpaceMB As Int64
        Public TotalFreeSpaceMB As Int64
        Public UserSpaceFreeGB As Int64
        Public TotalUserSpaceGB As Int64
        Public TotalFreeSpaceGB As Int64
    End Class

    Public Shared Function GetWindowsDirectory() As String

        Dim Buffer() As Byte
        Dim Retval As Integer
        ' ReDim with an upper bound of 512 allocates 513 bytes, and that full length is passed as
        ' the buffer size.
        ReDim Buffer(512)
        Retval = UnsafeNativeMethods.GetWindowsDirectory(Buffer, Buffer.Length)
        If Retval > 0 Then
            ' Retval is the number of characters copied, not counting the terminating null, so
            ' Substring drops the null and the unused zero bytes after it.
            GetWindowsDirectory = System.Text.Encoding.ASCII.GetString(Buffer).Substring(0, Retval)
        Else
            GetWindowsDirectory = ""
        End If

    End Function

    Public Shared Function GetDriveType(ByVal DriveLetter As String) As DriveTypes
        Return CType(UnsafeNativeMethods.GetDriveType(DriveLetter), DriveTypes)
    End Function

    ''' <summary>
    ''' The numeric values mirror the codes returned by the Win32 GetDriveType function, which lets
    ''' the raw integer be cast directly to this enum.
    ''' </summary>
    Public Enum DriveTypes
        Unknown = 0
        ROOT_ERROR = 1
        Removable = 2
        Fixed = 3
        Remote = 4
        CDDVD = 5
        RAM = 6
    End Enum

#End Region

End Class
