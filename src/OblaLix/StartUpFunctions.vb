' Declares a class holding a private ImageList and GenFunctions instance.
Namespace OblaLix
Public Class StartUpFunctions
    Private Fileiconsimagelist As New ImageList
    Private GenF As New GenFunctions

End Class
End Namespace
