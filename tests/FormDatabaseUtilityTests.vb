' Tests FormDatabaseUtility's buttons against a real database file. Each test makes a temporary
' home, copies the seed database into Folder and, for most tests, reshapes it with AddTerms and
' Scalar. Only after that does it show the form, because the form reads the file's location and
' size when it is shown. Dialogs.Answer and Dialogs.Press return the texts of the message boxes
' raised, and the tests then check those texts, the form's labels and the file on disk.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Windows.Forms
Imports StudyMinder4Data
Imports Xunit

''' <summary>
''' The database utility as the program opens it: FormDatabaseUtility shown over a database made from the shipped
''' seed in a temporary HOME, its buttons pressed.
''' </summary>
Public Class FormDatabaseUtilityTests

    ''' <summary>
    ''' Path under the temporary home where CopySeed puts the database, which is the place the form
    ''' looks for it.
    ''' </summary>
    Private Const Folder As String = "QuadeVik/StudyMinder4"

    ' Adds Terms rows through parameters, so that the file spans pages enough to lose some and to shrink.
    Private Shared Sub AddTerms(file As String, count As Integer)
        Using connection As New SqlCeConnection("Data Source=" & file)
            connection.Open()
            For i As Integer = 1 To count
                Using command As New SqlCeCommand("INSERT INTO [Terms] ([TermName], [TermsTBD2]) VALUES (@p1, @p2)", connection)
                    command.Parameters.Add(New SqlCeParameter With {.ParameterName = "@p1", .Value = "Term " & i})
                    command.Parameters.Add(New SqlCeParameter With {.ParameterName = "@p2", .Value = New String("x"c, 90)})
                    command.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Opens and closes its own connection on every call, so no handle stays open when the form
    ''' works on the file; a DELETE returns Nothing here.
    ''' </summary>
    Private Shared Function Scalar(file As String, text As String) As Object
        Using connection As New SqlCeConnection("Data Source=" & file), command As New SqlCeCommand(text, connection)
            connection.Open()
            Return command.ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub OpeningShowsLocationAndSize()
        Using home As New TempHome(), form As New FormDatabaseUtility()
            Dim file As String = home.CopySeed(Folder)
            Assert.Empty(Dialogs.Answer(AddressOf form.Show))
            ' The label may show backslashes, so it is normalised to forward slashes before the
            ' comparison.
            Assert.Equal(file, Dialogs.Find(Of Label)(form, "LabelLoc").Text.Replace("\"c, "/"c))
            ' "N0" groups thousands in the current culture, for example 204800 bytes shows as
            ' "204,800" in en-US.
            Assert.Equal(New FileInfo(file).Length.ToString("N0"), Dialogs.Find(Of Label)(form, "LabelSize").Text)
        End Using
    End Sub

    <Fact>
    Public Sub OpeningWithoutADatabaseSaysSo()
        Using home As New TempHome(), form As New FormDatabaseUtility()
            ' No seed is copied here, so the home holds no database at all.
            Assert.Equal({"Cannot find database file."}, Dialogs.Answer(AddressOf form.Show))
            Assert.Equal("Unknown", Dialogs.Find(Of Label)(form, "LabelLoc").Text)
            Assert.Equal("Unknown", Dialogs.Find(Of Label)(form, "LabelSize").Text)
        End Using
    End Sub

    <Fact>
    Public Sub VerifyPassesASoundFile()
        Using home As New TempHome(), form As New FormDatabaseUtility()
            AddTerms(home.CopySeed(Folder), 3)
            Assert.Empty(Dialogs.Answer(AddressOf form.Show))
            Assert.Equal({"Database file is OK."}, Dialogs.Press(form, "ButtonVerify"))
        End Using
    End Sub

    ' A page near the end of a file holding 400 Terms rows is overwritten: the rows on the pages before it stay readable.
    <Theory>
    <InlineData(DialogResult.OK)>
    <InlineData(DialogResult.Cancel)>
    Public Sub VerifyFindsACorruptFileAndRepairsItWhenTheUserAgrees(answer As DialogResult)
        Using home As New TempHome(), form As New FormDatabaseUtility()
            Dim file As String = home.CopySeed(Folder)
            AddTerms(file, 400)
            Dim bytes As Byte() = IO.File.ReadAllBytes(file)
            Dim pageSize As Integer = CInt(Scalar(file, "PRAGMA page_size"))
            ' Zeroes the second-to-last page; with 4096-byte pages and a 409600-byte file that is
            ' bytes 401408 to 405503.
            Array.Clear(bytes, bytes.Length - 2 * pageSize, pageSize)
            ' The damaged bytes stay in memory so the Cancel case can compare against them
            ' afterwards.
            IO.File.WriteAllBytes(file, bytes)
            Assert.Empty(Dialogs.Answer(AddressOf form.Show))

            ' answer is handed to the repair prompt that follows the corruption message.
            Dim messages As List(Of String) = Dialogs.Press(form, "ButtonVerify", answer)

            Assert.StartsWith("Database is corrupted.", messages(0))
            If answer = DialogResult.OK Then
                Assert.Equal({"Repair complete."}, messages.Skip(1))
                Assert.Equal("ok", Scalar(file, "PRAGMA integrity_check"))
                ' Some rows must survive the repair, and the lost page must cost at least one of
                ' the 400 added.
                Assert.InRange(CInt(Scalar(file, "SELECT COUNT(*) FROM [Terms]")), 1, 399)
            Else
                Assert.Single(messages)
                Assert.Equal(bytes, IO.File.ReadAllBytes(file))
            End If
        End Using
    End Sub

    <Fact>
    Public Sub CompactShrinksTheFileAndShowsTheNewSize()
        Using home As New TempHome(), form As New FormDatabaseUtility()
            Dim file As String = home.CopySeed(Folder)
            AddTerms(file, 400)
            ' Keeps only IDs 1 to 10; the freed pages stay in the file until it is compacted, so
            ' before still counts them.
            Scalar(file, "DELETE FROM [Terms] WHERE [ID] > 10")
            Dim before As Long = New FileInfo(file).Length
            Assert.Empty(Dialogs.Answer(AddressOf form.Show))

            Assert.Equal({"Compact complete."}, Dialogs.Press(form, "ButtonCompact"))

            Dim after As Long = New FileInfo(file).Length
            Assert.True(after < before)
            ' After compacting, the size label is refreshed to the file's new length.
            Assert.Equal(after.ToString("N0"), Dialogs.Find(Of Label)(form, "LabelSize").Text)
            Assert.Equal(10, CInt(Scalar(file, "SELECT COUNT(*) FROM [Terms]")))
        End Using
    End Sub

    <Fact>
    Public Sub BackUpCopiesTheFileBesideIt()
        Using home As New TempHome(), form As New FormDatabaseUtility()
            Dim file As String = home.CopySeed(Folder)
            AddTerms(file, 3)
            Assert.Empty(Dialogs.Answer(AddressOf form.Show))

            Dim messages As List(Of String) = Dialogs.Press(form, "ButtonBackup")

            Assert.StartsWith("Backup file created.", Assert.Single(messages))
            ' Exactly one backup may exist beside the database, and it must match the file byte
            ' for byte.
            Dim backup As String = Assert.Single(Directory.GetFiles(Path.GetDirectoryName(file), "studyminder_data_BACKUP_*.sdf"))
            Assert.Equal(IO.File.ReadAllBytes(file), IO.File.ReadAllBytes(backup))
        End Using
    End Sub
End Class
