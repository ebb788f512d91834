' Shows the embedded Splash.png image on a form. It paints through a Graphics object created once
' in the constructor. OnPaint and a 100 ms thread-pool timer both route into the two-flag Draw
' overload, which paints only when bFullImage is True. KillMe has an event-handler signature, so
' it can be wired to an event to stop the timer and close the form.
Imports System
Imports System.Drawing
Imports System.Threading
Imports System.Windows.Forms

Partial Public Class SplashForm

    Dim bmpSplash As Bitmap
    Dim g As Graphics
    Dim splashRegion As Rectangle
    Dim splashSrc As Rectangle

    Dim timerInterval_ms As Integer
    Dim splashTimer As Threading.Timer

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Draw(True, False)
    End Sub

    ''' <summary>
    ''' Leaving this empty skips the erase, so the image is drawn straight over the client area
    ''' without a blank flash.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Don't erase the background.
    End Sub

    Public Sub New()
        MyBase.New()

        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()

        ' Loads the PNG as a manifest resource scoped by SplashForm's namespace.
        bmpSplash = New Bitmap(GetType(SplashForm), "Splash.png")
        splashSrc = New Rectangle(0, 0, bmpSplash.Width, bmpSplash.Height)
        g = Me.CreateGraphics()
        ' Captured once. DrawImage scales the source image to this rectangle.
        splashRegion = Me.ClientRectangle

        timerInterval_ms = 100
        ' The callback runs on a thread-pool thread, not the UI thread.
        splashTimer = New Threading.Timer(AddressOf Draw, Nothing, timerInterval_ms, timerInterval_ms)
    End Sub

    Public Sub KillMe(ByVal o As Object, ByVal e As EventArgs)
        ' Disposing first stops further timer callbacks before the form closes.
        splashTimer.Dispose()
        Me.Close()
    End Sub

    Protected Overloads Sub Draw(ByVal state As Object)
        Draw(False, True)
    End Sub

    Protected Overloads Sub Draw()
        Draw(False, True)
    End Sub

    Protected Overloads Sub Draw(ByVal bFullImage As Boolean, ByVal bUpdateAnim As Boolean)
        If g IsNot Nothing Then
            ' Serializes painting from the UI thread and the timer thread on the shared Graphics
            ' g.
            SyncLock Me
                If bFullImage Then g.DrawImage(bmpSplash, splashRegion, splashSrc, GraphicsUnit.Pixel)
            End SyncLock
        End If
    End Sub

End Class
