Module Program

    ''' <summary>
    ''' Shows the splash screen and closes it through its KillMe once it has been shown for a few seconds.
    ''' </summary>
    Sub Main()
        Dim splash As New SplashForm()
        Dim splashTimer As New Timer()
        splashTimer.Interval = 3000
        AddHandler splashTimer.Tick, AddressOf splash.KillMe
        splashTimer.Start()
        Application.Run(splash)
    End Sub

End Module
