''' <summary>
''' Declares an empty form that StartForm shows as its splash screen.
''' </summary>
Public Class SplashForm

End Class
