''' <summary>
''' Declares the class without adding any members or behavior.
''' </summary>
Public Class Splash

End Class
