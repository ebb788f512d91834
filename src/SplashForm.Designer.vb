Partial Public Class SplashForm
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)

    End Sub

    Private Sub InitializeComponent()
        '
        'SplashForm
        '
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

    End Sub

End Class
