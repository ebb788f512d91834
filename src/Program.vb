Module Program

    ''' <summary>
    ''' Shows the splash screen and closes it through its KillMe once it has been shown for a few seconds.
    ''' </summary>
    Sub Main()
        Dim splash As New SplashForm()
        Dim closeTimer As New Timer()
        closeTimer.Interval = 3000
        AddHandler closeTimer.Tick, AddressOf splash.KillMe
        closeTimer.Start()
        Application.Run(splash)
    End Sub

End Module
