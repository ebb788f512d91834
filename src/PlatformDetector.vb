' Maps the running operating system to a Platform value. The desktop platform IDs map directly.
' Windows CE is refined by asking Coredll's SystemParametersInfo for the platform type string and
' matching that text.
Imports System
Imports System.Text

Public Enum Platform
    PocketPC
    WindowsCE
    Smartphone
    Win32NT
    Win32S
    Win32Windows
    Mobile2006
    Unknown
End Enum

Public Class PlatformDetector
    Public Declare Function SystemParametersInfo Lib "Coredll.dll" (ByVal uiAction As UInt32, ByVal uiParam As UInt32, ByVal pvParam As Text.StringBuilder, ByVal fWinIni As UInt32) As Boolean
    Private Shared SPI_GETPLATFORMTYPE As UInt32 = 257

    Public Shared Function GetPlatform() As Platform
        ' Any OS ID not listed below, such as a Unix one, leaves the result as Unknown.
        Dim p As Platform = Platform.Unknown
        Select Case Environment.OSVersion.Platform
            Case PlatformID.Win32NT
                p = Platform.Win32NT
            Case PlatformID.Win32S
                p = Platform.Win32S
            Case PlatformID.Win32Windows
                p = Platform.Win32Windows
            Case PlatformID.WinCE
                p = CheckWinCEPlatform()
        End Select
        Return p
    End Function

    Public Shared Function CheckWinCEPlatform() As Platform
        ' Every branch of the Select below reassigns p, so this method never actually returns
        ' WindowsCE.
        Dim p As Platform = Platform.WindowsCE
        Dim SysParamValue As String
        Dim sData As New StringBuilder(200)
        ' The 200 passed as uiParam matches the StringBuilder capacity. The Boolean result is
        ' ignored.
        SystemParametersInfo(SPI_GETPLATFORMTYPE, 200, sData, 0)
        SysParamValue = sData.ToString()

        ' Matching is exact and case-sensitive. Any other string containing "2006", such as
        ' "x2006y", becomes Mobile2006.
        Select Case SysParamValue
            Case "PocketPC"
                p = Platform.PocketPC
            Case "SmartPhone"
                p = Platform.Smartphone
            Case Else
                If InStr(SysParamValue, "2006") > 0 Then
                    p = Platform.Mobile2006
                Else
                    p = Platform.Unknown
                End If
        End Select
        Return p
    End Function
End Class
