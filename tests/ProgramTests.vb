''' <summary>
''' Runs the built program under mono and passes only if it exits with code 0 within 30 seconds,
''' closed by its own splash timer.
''' </summary>
Public Class ProgramTests

    <Fact>
    Public Sub StartsShowsTheSplashAndEndsByItself()
        Dim program As String = New Uri(GetType(SplashForm).Assembly.CodeBase).LocalPath
        Using started As Process = Process.Start("mono", """" & program & """")
            Assert.True(started.WaitForExit(30000), "the program did not end by itself")
            Assert.Equal(0, started.ExitCode)
        End Using
    End Sub

End Class
