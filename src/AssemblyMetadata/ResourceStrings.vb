Namespace AssemblyMetadata
    Friend Class ResourceStrings
        ''' <summary>
        ''' Reads the text of the prefixed block at the index, as EmbeddedPayload.CopyPrefixedBlock
        ''' copies it. The buffer holds every byte left after the index, so any block fits, and
        ''' the unused end is cut off.
        ''' </summary>
        Friend Shared Function ReadString(index As Integer) As String
            Dim characters As Char() = New Char(EmbeddedPayload.Payload.Length - index) {}
            EmbeddedPayload.CopyPrefixedBlock(characters, index)
            Return New String(characters).TrimEnd(ControlChars.NullChar)
        End Function
    End Class
End Namespace
