' Declares a Friend class whose constructor only calls InitializeComponent.
Namespace AssemblyMetadata
Friend Class PlaceholderControl

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
End Namespace
