''' <summary>
''' Declares a class visible only within its assembly; this declaration defines no members.
''' </summary>
Friend Class SplashScreen
End Class
