' Helpers shared by the tests: a temporary HOME, and answering the message boxes a form opens.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' The tests change process-wide state (environment variables, the AppDomain's DataDirectory), so they run one by one.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh, empty home folder for one test, removed again on Dispose. Mono reads HOME only once at start-up but
''' XDG_CONFIG_HOME on every call, so both are set: ApplicationData (~/.config under Mono) is Folder/.config.
''' </summary>
Public NotInheritable Class TempHome
    Implements IDisposable

    Private ReadOnly _saved As New Dictionary(Of String, String)
    Public ReadOnly Property Folder As String = Path.Combine(Path.GetTempPath(), "studyminder4-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
        SetVariable("HOME", Folder)
        SetVariable("XDG_CONFIG_HOME", Path.Combine(Folder, ".config"))
    End Sub

    Public ReadOnly Property AppData As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        End Get
    End Property

    ''' <summary>Copies the shipped seed database to AppData/subFolder/studyminder_data.sdf and returns that path.</summary>
    Public Function CopySeed(subFolder As String) As String
        Dim file As String = Path.Combine(AppData, subFolder, "studyminder_data.sdf")
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "studyminder_data.sdf"), file)
        Return file
    End Function

    Private Sub SetVariable(name As String, value As String)
        _saved(name) = Environment.GetEnvironmentVariable(name)
        Environment.SetEnvironmentVariable(name, value)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each pair As KeyValuePair(Of String, String) In _saved
            Environment.SetEnvironmentVariable(pair.Key, pair.Value)
        Next
        Directory.Delete(Folder, True)
    End Sub
End Class

Public Module Dialogs

    ''' <summary>
    ''' Runs action while a timer answers each modal dialog it opens: the first with answers(0), the next with
    ''' answers(1), and so on (OK past the end). Returns the dialogs' texts in the order they opened.
    ''' </summary>
    Public Function Answer(action As Action, ParamArray answers() As DialogResult) As List(Of String)
        Dim texts As New List(Of String)
        Dim seen As New HashSet(Of Form)
        Using timer As New Timer() With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If dialog.Modal AndAlso seen.Add(dialog) Then
                            texts.Add(MessageText(dialog))
                            dialog.DialogResult = If(texts.Count <= answers.Length, answers(texts.Count - 1), DialogResult.OK)
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return texts
    End Function

    ''' <summary>A dialog's text: Mono's message box draws its text itself and keeps it in msgbox_text.</summary>
    Public Function MessageText(dialog As Form) As String
        Dim field As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return If(field Is Nothing, dialog.Text, CStr(field.GetValue(dialog)))
    End Function

    ''' <summary>Presses the named button of a shown form, answering the dialogs it opens as Answer does.</summary>
    Public Function Press(form As Form, buttonName As String, ParamArray answers() As DialogResult) As List(Of String)
        Return Answer(Sub() Find(Of Button)(form, buttonName).PerformClick(), answers)
    End Function

    ''' <summary>The form's control of that name, at any depth.</summary>
    Public Function Find(Of T As Control)(form As Form, name As String) As T
        Return CType(form.Controls.Find(name, True).Single(), T)
    End Function
End Module
