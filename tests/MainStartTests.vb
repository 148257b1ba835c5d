' The main program's start: App.StartupApplication's start-up handler and FormMain's load on a fresh HOME, and the
' rules the start rests on (seed copies, the trial, School's encodings).
Imports System.Collections.ObjectModel
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.ApplicationServices
Imports StudyMinder4
Imports Xunit

''' <summary>
''' The main program started as a user starts it, for tests: Start runs App.StartupApplication's start-up handler
''' (DataDirectory, folders, seed copies) in the current TempHome; Show opens the main form (My.Forms.FormMain, as
''' frmMain) and answers the modal windows its load and first showing open, in order (trial dialog, messages, term
''' dialog; OK past the end), returning their texts. Close closes it as the user does and ends the forms, so that
''' Start and Show can run again as the next start. The files the start keeps under CommonApplicationData (/usr/share
''' under Mono: the trial file, a shared seed) are set aside while the test runs and put back by Dispose, which also
''' ends the forms without their closing handlers.
''' </summary>
Public NotInheritable Class MainStart
    Implements IDisposable

    Private ReadOnly _shared As New Dictionary(Of String, Byte())
    Private ReadOnly _sharedFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "/QuadeVik"
    Private ReadOnly _sharedFolderExisted As Boolean = Directory.Exists(_sharedFolder)

    Public Sub New()
        ' Each test starts as on a machine where the program never ran; Dispose puts the files back.
        For Each file As String In SharedFiles()
            _shared(file) = If(IO.File.Exists(file), IO.File.ReadAllBytes(file), Nothing)
            If _shared(file) IsNot Nothing Then IO.File.Delete(file)
        Next
        ' Settings live in memory for the whole test run; each start reads them afresh.
        Global.StudyMinder4.My.MySettings.Default.Reload()
    End Sub

    ''' <summary>The trial file and the shared seed that the start writes under CommonApplicationData.</summary>
    Public Shared Function SharedFiles() As String()
        Dim common As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        Return {common & App.ResourceStrings.GetString(71359), common & "/QuadeVik/StudyMinder4/constant_data.sdf"}
    End Function

    ''' <summary>The user database the start puts in place (and the program opens).</summary>
    Public Shared ReadOnly Property Database As String
        Get
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "QuadeVik", "StudyMinder4", "studyminder_data.sdf")
        End Get
    End Property

    ''' <summary>Runs one statement on the user database, values as @p0, @p1, ….</summary>
    Public Shared Sub Execute(sql As String, ParamArray values() As Object)
        Using connection As New SqlCeConnection("Data Source=" & Database), command As New SqlCeCommand(sql, connection)
            For i As Integer = 0 To values.Length - 1
                command.Parameters.Add(New SqlCeParameter() With {.ParameterName = "@p" & i, .Value = values(i)})
            Next
            connection.Open()
            command.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Runs the start-up handler. The application object is left unconstructed: constructed, it would take over
    ''' the test run's unhandled exceptions (its handler shows the error window and ends the process).
    ''' </summary>
    Public Sub Start()
        Dim application As Object = Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(App.StartupApplication))
        Dim handler As MethodInfo = GetType(App.StartupApplication).GetMethod("MyApplication_Startup", BindingFlags.Instance Or BindingFlags.NonPublic)
        handler.Invoke(application, {application, New StartupEventArgs(New ReadOnlyCollection(Of String)(New String() {}))})
    End Sub

    Public ReadOnly Property Main As FormMain
        Get
            Return App.MyShortcuts.Forms.frmMain
        End Get
    End Property

    Public Function Show(ParamArray answers() As DialogResult) As List(Of String)
        Return Dialogs.Answer(AddressOf Main.Show, answers)
    End Function

    ''' <summary>Closes the main form as the user does (its closing handler runs), answering the dialogs it opens.</summary>
    Public Function Close(ParamArray answers() As DialogResult) As List(Of String)
        Dim texts As List(Of String) = Dialogs.Answer(AddressOf Main.Close, answers)
        EndForms()
        Return texts
    End Function

    ' Disposes the forms, as the end of the program does, so that the next start makes them anew.
    Private Shared Sub EndForms()
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            form.Dispose()
        Next
        Global.StudyMinder4.My.MyProject.Forms.FormMain = Nothing
        Global.StudyMinder4.My.MyProject.Forms.FormReminders = Nothing
        Global.StudyMinder4.My.MyProject.Forms.FormTrial = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        EndForms()
        For Each pair As KeyValuePair(Of String, Byte()) In _shared
            If pair.Value Is Nothing Then
                If File.Exists(pair.Key) Then File.Delete(pair.Key)
            Else
                File.WriteAllBytes(pair.Key, pair.Value)
            End If
        Next
        If Not _sharedFolderExisted AndAlso Directory.Exists(_sharedFolder) Then Directory.Delete(_sharedFolder, True)
    End Sub
End Class

Public Class MainStartTests

    Private Shared Function Scalar(database As String, sql As String) As Object
        Using connection As New SqlCeConnection("Data Source=" & database), command As New SqlCeCommand(sql, connection)
            connection.Open()
            Return command.ExecuteScalar()
        End Using
    End Function

    ' A first start on an empty HOME: folders and seeds in place, the trial dialog, then the main window with the
    ' program's own prompt for a first term (a message, then the term dialog, cancelled here).
    <Fact>
    Public Sub FirstStartOpensTheMainWindowThroughTheTrial()
        Using home As New TempHome(), start As New MainStart()
            start.Start()
            Dim folder As String = Path.GetDirectoryName(MainStart.Database)
            Assert.Equal(folder.Replace("\"c, "/"c), CStr(AppDomain.CurrentDomain.GetData("DataDirectory")).Replace("\"c, "/"c))
            Assert.Equal({"additional.sdf", "constant_data.sdf", "nbme.sdf", "nbme_scores.sdf", "root_categories.sdf", "studyminder_data.sdf", "subject.sdf", "syllabus.sdf"},
                         Directory.GetFiles(folder).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n).ToArray())
            Assert.True(File.Exists(MainStart.SharedFiles()(1)))

            Dim texts As List(Of String) = start.Show(DialogResult.OK, DialogResult.OK, DialogResult.Cancel)

            Assert.Equal({"Trial", App.ResourceStrings.GetString(70438), "Term"}, texts)
            Assert.True(start.Main.Visible)
            Assert.False(start.Main.IsDirty2)
            Assert.Equal(0, start.Main.Database.Tables(App.ResourceStrings.GetString(23961)).Rows.Count)
            Assert.True(start.Main.ListCheckItem.Checked)
            Dim school As New School()
            Assert.Equal(Today.ToShortDateString, school.FileDecrypt(File.ReadAllLines(MainStart.SharedFiles()(0))(0)))
            Assert.Equal(Today.ToShortDateString, school.DBDecrypt(CStr(Scalar(MainStart.Database, "SELECT TermName FROM Terms WHERE ID = 1 AND Deleted = 1"))))
        End Using
    End Sub

    ' Closing keeps the window's place in the settings; the next start on the same HOME finds the seeds in place,
    ' shows only the trial dialog and opens on the newest term with its items in the list (not one whose class is no
    ' longer in the database, as with a deleted class), in the same place.
    <Fact>
    Public Sub SecondStartReusesDataAndLayout()
        Using home As New TempHome(), start As New MainStart()
            start.Start()
            start.Show(DialogResult.OK, DialogResult.OK, DialogResult.Cancel)
            Using connection As New SqlCeConnection("Data Source=" & MainStart.Database)
                connection.Open()
                For Each sql As String In {"INSERT INTO Terms (TermName, StartDate, EndDate, Deleted) VALUES ('Fall', @p0, @p1, 0)",
                                           "INSERT INTO Classes (TermID, ClassName, BackColor, Deleted) VALUES (2, 'Math', '#FF0000', 0)",
                                           "INSERT INTO Schedule (Kind, Type, Subject, StartDate, EndDate, AllDay, Status, Label, ClassID, TermID, Done, DateSet) VALUES (0, 0, 'Essay', @p2, @p2, 0, 0, 22, 1, 2, 0, 1)",
                                           "INSERT INTO Schedule (Kind, Type, Subject, StartDate, EndDate, AllDay, Status, Label, ClassID, TermID, Done, DateSet) VALUES (0, 0, 'Lab', @p2, @p2, 0, 0, 23, 9, 2, 0, 1)"}
                    Using command As New SqlCeCommand(sql, connection)
                        command.Parameters.Add(New SqlCeParameter() With {.ParameterName = "@p0", .Value = Today.AddDays(-30)})
                        command.Parameters.Add(New SqlCeParameter() With {.ParameterName = "@p1", .Value = Today.AddDays(60)})
                        command.Parameters.Add(New SqlCeParameter() With {.ParameterName = "@p2", .Value = Today.AddHours(20)})
                        command.ExecuteNonQuery()
                    End Using
                Next
            End Using
            start.Main.SetBounds(40, 30, 900, 650)
            start.Close()

            start.Start()
            Assert.Equal({"Trial"}, start.Show())

            Assert.Equal("Fall", start.Main.CurrentTermName)
            Assert.Equal(New Rectangle(40, 30, 900, 650), start.Main.Bounds)
            Assert.Equal("Fall", start.Main.DetailLabelFourth.Text)
            Dim list = CType(start.Main.ListGrid.DataSource, GridIBindingListTodayRecords)
            Assert.Equal({"Essay"}, list.Cast(Of GridIBindingListTodayRecord)().Select(Function(r) r.Description).Where(Function(d) d <> ""))
        End Using
    End Sub

    ' The start copies each seed only where no file is there yet: what a user has stays as it is.
    <Fact>
    Public Sub StartKeepsTheFilesAlreadyThere()
        Using home As New TempHome(), start As New MainStart()
            Dim folder As String = Path.GetDirectoryName(MainStart.Database)
            Directory.CreateDirectory(folder)
            File.WriteAllText(MainStart.Database, "user data")
            File.WriteAllText(Path.Combine(folder, "subject.sdf"), "user subjects")

            start.Start()

            Assert.Equal("user data", File.ReadAllText(MainStart.Database))
            Assert.Equal("user subjects", File.ReadAllText(Path.Combine(folder, "subject.sdf")))
            Assert.True(File.Exists(Path.Combine(folder, "syllabus.sdf")))
        End Using
    End Sub

    ' The trial runs from the first date that the trial file (CommonApplicationData) and the marker row in Terms
    ' agree on; a database without a marker takes the file's date. When they disagree, or the file is gone, the
    ' trial is over and the trial dialog gives the choice that ends the program. Days ago; -1 for none.
    <Theory>
    <InlineData(10, 10, 10, False, 10)>
    <InlineData(10, -1, 10, False, 10)>
    <InlineData(10, 3, 50, True, 3)>
    <InlineData(-1, 10, 50, True, 10)>
    Public Sub TrialRunsFromTheDateFileAndDatabaseAgreeOn(fileDays As Integer, markerDays As Integer, startedDays As Integer, ended As Boolean, markerAfter As Integer)
        Using home As New TempHome(), start As New MainStart()
            start.Start()
            Dim school As New School()
            Dim trialFile As String = MainStart.SharedFiles()(0)
            If File.Exists(trialFile) Then File.Delete(trialFile)
            If fileDays >= 0 Then File.WriteAllText(trialFile, school.FileEncrypt(Today.AddDays(-fileDays).ToShortDateString) & vbLf)
            If markerDays >= 0 Then
                Using connection As New SqlCeConnection("Data Source=" & MainStart.Database), command As New SqlCeCommand("INSERT INTO Terms (TermName, StartDate, EndDate, Deleted) VALUES (@p0, @p1, @p1, 1)", connection)
                    command.Parameters.Add(New SqlCeParameter() With {.ParameterName = "@p0", .Value = school.DBEncrypt(Today.AddDays(-markerDays).ToShortDateString)})
                    command.Parameters.Add(New SqlCeParameter() With {.ParameterName = "@p1", .Value = Today})
                    connection.Open()
                    command.ExecuteNonQuery()
                End Using
            End If

            start.Main.GetType().GetMethod("LoadTrialState", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(start.Main, Nothing)
            Dialogs.Answer(Sub() Global.StudyMinder4.My.MyProject.Forms.FormTrial.ShowDialog())

            Assert.Equal(Today.AddDays(-startedDays), start.Main.SelectedDate)
            Assert.Equal(ended, Global.StudyMinder4.My.MyProject.Forms.FormTrial.UserChoice = App.ResourceStrings.GetString(52040))
            Assert.Equal(Today.AddDays(-markerAfter).ToShortDateString, school.DBDecrypt(CStr(Scalar(MainStart.Database, "SELECT TermName FROM Terms WHERE ID = 1"))))
        End Using
    End Sub

    ' The trial data's two encodings give back what they were given, and decode nothing, "" and other text to "".
    <Theory>
    <InlineData("12/18/2026", "12/18/2026")>
    <InlineData("Zoë, 日本", "Zoë, 日本")>
    <InlineData(Nothing, "")>
    <InlineData("", "")>
    Public Sub SchoolEncodingsRoundTrip(text As String, decoded As String)
        Dim school As New School()
        Assert.Equal(decoded, school.FileDecrypt(school.FileEncrypt(text)))
        Assert.Equal(decoded, school.DBDecrypt(school.DBEncrypt(text)))
        Assert.Equal("", school.FileDecrypt(text))
        Assert.Equal("", school.DBDecrypt(text))
    End Sub

End Class
