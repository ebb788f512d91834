''' <summary>
''' Checks that CheckWinCEPlatform maps each COREDLL_PLATFORM_TYPE environment value to its
''' Platform, and that GetPlatform gives Unknown here; the variable is process-wide state that later
''' tests see.
''' </summary>
Public Class PlatformDetectorTests

    <Theory>
    <InlineData("PocketPC", Platform.PocketPC)>
    <InlineData("SmartPhone", Platform.Smartphone)>
    <InlineData("Windows Mobile 2006", Platform.Mobile2006)>
    <InlineData("", Platform.Unknown)>
    Public Sub CheckWinCEPlatformReadsTheDevicePlatformType(platformType As String, expected As Platform)
        Environment.SetEnvironmentVariable("COREDLL_PLATFORM_TYPE", platformType)
        Assert.Equal(expected, PlatformDetector.CheckWinCEPlatform())
    End Sub

    <Fact>
    Public Sub GetPlatformIsUnknownOffWindows()
        Assert.Equal(Platform.Unknown, PlatformDetector.GetPlatform())
    End Sub

End Class
