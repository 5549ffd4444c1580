''' <summary>
''' Declares the LoadingPage form class, which holds no members of its own.
''' </summary>
Public Class LoadingPage

End Class
