' Plays sounds through winmm's PlaySound and declares the wave-out volume calls. The file helper
' adds the file-name flag and plays asynchronously. The system-sound helper passes an enum
' member's name as the sound string, so that name must match a sound the system can look up.
Imports System.Runtime.InteropServices

Public Class WinMM
    Public Class Constants
        Public Const SND_ASYNC = &H1
        Public Const SND_NODEFAULT = &H2

    End Class
    <DllImport("winmm.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Shared Function PlaySound(ByVal pszSound As String, _
                                 ByVal hmod As Integer, ByVal fdwSound As Integer) As Boolean
    End Function
    <DllImport("winmm.dll", EntryPoint:="waveOutSetVolume", CharSet:=CharSet.Unicode, SetLastError:=True)> Shared Function waveoutSetVolume(ByVal hwo As IntPtr, ByVal dwVolume As Integer) As Integer

    End Function
    <DllImport("winmm.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Overloads Function waveOutGetVolume(ByVal uDeviceID As Integer, ByRef lpdwVolume As Integer) As Integer

    End Function
    ''' <summary>
    ''' SND_ASYNC makes the call return while the sound is still playing, instead of blocking until
    ''' it ends.
    ''' </summary>
    Public Shared Sub PlaySound(ByVal Filename As String)
        ' &H20000 = SND_FILENAME
        PlaySound(Filename, 0, Constants.SND_ASYNC Or &H20000)
    End Sub
    Public Enum SystemSound
        AppGPFault
        BlockedPopup
        Close
        CriticalBatteryAlarm
        DeviceDisconnect
        DeviceConnect
        DeviceFail
        EmptyRecycleBin
        LowBatteryAlarm
        MailBeep
        Maximize
        MenuCommand
        MenuPopup
        Minimize
        MoveMenuItem
        MSNMessenger_Buzz
        MSNMessenger_ContactOnline
        MSNMessenger_NewAlert
        MSNMessenger_NewMail
        MSNMessenger_NewMessage
        Navigating
        Open
        PrintComplete
        RestoreDown
        RestoreUp
        SecurityBand
        ShowBand
        SystemAsterisk
        SystemExclamation
        SystemExit
        SystemHand
        SystemNotification
        SystemInformation
        SystemQuestion
        SystemStart
        WindowsLogoff
        WindowsLogon

    End Enum
    ''' <summary>
    ''' Sound.ToString yields the member's name, for example SystemAsterisk, which PlaySound looks
    ''' up as a registered sound name. Because SND_NODEFAULT is not set, a name the system does not
    ''' know plays the default sound instead.
    ''' </summary>
    Public Shared Sub PlaySystemSound(ByVal Sound As SystemSound)
        PlaySound(Sound.ToString, 0, Constants.SND_ASYNC)
    End Sub

End Class
