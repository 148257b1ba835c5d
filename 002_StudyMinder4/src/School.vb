''' <summary>
''' Reversible encodings of the trial and licence data: FileEncrypt for the trial file and the
''' licence copy kept in memory, DBEncrypt for the trial's marker row in Terms. Each turns the text's
''' UTF-8 bytes with a running key of its own and writes them as Base64; the decrypt functions undo
''' that and give "" for Nothing, for "" and for text that is not Base64.
''' </summary>
Public Class School

    Public Function FileEncrypt(ByVal text As String) As String
        Return Encode(text, 53)
    End Function

    Public Function FileDecrypt(ByVal text As String) As String
        Return Decode(text, 53)
    End Function

    Public Function DBEncrypt(ByVal text As String) As String
        Return Encode(text, 131)
    End Function

    Public Function DBDecrypt(ByVal text As String) As String
        Return Decode(text, 131)
    End Function

    Private Shared Function Encode(ByVal text As String, ByVal seed As Integer) As String
        Return Convert.ToBase64String(Turn(System.Text.Encoding.UTF8.GetBytes(If(text, "")), seed))
    End Function

    Private Shared Function Decode(ByVal text As String, ByVal seed As Integer) As String
        Try
            Return System.Text.Encoding.UTF8.GetString(Turn(Convert.FromBase64String(If(text, "")), seed))
        Catch ex As FormatException
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' XORs byte i with (seed + 7 * i) Mod 256; doing it twice gives the bytes back.
    ''' </summary>
    Private Shared Function Turn(ByVal data As Byte(), ByVal seed As Integer) As Byte()
        For i As Integer = 0 To data.Length - 1
            data(i) = data(i) Xor CByte((seed + 7 * i) Mod 256)
        Next
        Return data
    End Function

End Class
