Public Class Splash
    'Splash screen shown by the application framework before StartBT
End Class
