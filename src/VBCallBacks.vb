' Declares a delegate type for callbacks that take one string.
Option Explicit On

Public Class VBCallBacks
    Public Delegate Sub CB_String(ByVal s As String)

End Class
