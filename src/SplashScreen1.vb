''' <summary>
''' The splash FormLaunch shows while the first editor window is built. SplashScreenManager
''' makes and closes it; nothing else uses it.
''' </summary>
Public Class SplashScreen1

End Class
