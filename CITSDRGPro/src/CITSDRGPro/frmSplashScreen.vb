' Declares the splash screen class; it adds no members.
Namespace CITSDRGPro
Public Class frmSplashScreen

End Class
End Namespace
