Imports System.ComponentModel

Namespace OblaLix
Partial Public Class MainForm
    Inherits Form

End Class
End Namespace
