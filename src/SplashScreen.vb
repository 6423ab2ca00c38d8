''' <summary>
''' Constructor only calls InitializeComponent, which sets up the class's visual components.
''' </summary>
Public Class SplashScreen

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
