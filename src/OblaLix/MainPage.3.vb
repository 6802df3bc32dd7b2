Imports System.ComponentModel

Namespace OblaLix
Partial Public Class MainPage
    Inherits Form

End Class
End Namespace
