Namespace Global.App
    ''' <summary>
    ''' Placeholder stand-in for the program's own hidden strings: GetString(N) gives "#" followed by
    ''' N and nothing else, so a key, comparison or file name built from the same N stays consistent,
    ''' while a caption or message shows the placeholder.
    ''' </summary>
    Friend Module ResourceStrings
        Friend Function GetString(ByVal id As Integer) As String
            Return "#" & id
        End Function
    End Module
End Namespace
