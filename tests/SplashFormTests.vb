<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class SplashFormTests

    <Fact>
    Public Sub ShowsTheSplashImageAndKillMeClosesTheForm()
        Dim splash As New SplashForm()
        ' Showing, refreshing and pumping messages gets the form painted before a pixel is copied
        ' from the screen.
        splash.Show()
        splash.Refresh()
        Application.DoEvents()

        ' One screen pixel at the center of the client area is compared with the center pixel of
        ' the embedded Splash.png resource.
        Dim center As Point = splash.PointToScreen(New Point(splash.ClientSize.Width \ 2, splash.ClientSize.Height \ 2))
        Using image As New Bitmap(GetType(SplashForm), "Splash.png"), screen As New Bitmap(1, 1)
            Using screenGraphics As Graphics = Graphics.FromImage(screen)
                screenGraphics.CopyFromScreen(center, Point.Empty, screen.Size)
            End Using
            Assert.Equal(image.GetPixel(image.Width \ 2, image.Height \ 2).ToArgb(), screen.GetPixel(0, 0).ToArgb())
        End Using

        ' KillMe is called directly with no sender, not from a timer tick, and must still leave
        ' the form disposed.
        splash.KillMe(Nothing, EventArgs.Empty)
        Assert.True(splash.IsDisposed)
    End Sub

End Class
