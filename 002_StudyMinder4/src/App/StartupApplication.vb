Imports StudyMinder4
Imports Microsoft.VisualBasic.ApplicationServices
Imports ApplicationPathManager

Namespace Global.App
''' <summary>
''' Prepares the application's storage before the main form exists, then decides how unhandled
''' exceptions end the run. The constructor fixes the application framework's behaviour, the two
''' overrides name the splash and main forms, and the Startup handler creates the per-user
''' folder under ApplicationData and the shared folder under CommonApplicationData. It then
''' copies each bundled database from the program folder into place, but only where no file is
''' there yet, so user data is never overwritten. The exception handler shows the error form and
''' ends the process, except for an InvalidOperationException thrown from a Close call once the
''' splash screen is closed, which it swallows.
''' </summary>
Partial Friend Class StartupApplication
    Inherits WindowsFormsApplicationBase

    Friend _userDatabaseExisted As Boolean

    <DebuggerStepThrough()> _
    Public Sub New()
        ' Windows mode fills the current user from the logged-on Windows identity.
        MyBase.New(AuthenticationMode.Windows)
        ' A second launch hands its command line to the running instance through
        ' StartupNextInstance instead of opening another window.
        Me.IsSingleInstance = True
        Me.EnableVisualStyles = True
        Me.SaveMySettingsOnExit = True
        ' Closing the main form ends the run, even if other forms are still open.
        Me.ShutdownStyle = ShutdownMode.AfterMainFormCloses
    End Sub

    <DebuggerStepThrough()> _
    Protected Overloads Overrides Sub OnCreateMainForm()
        ' The framework calls this after the Startup handler has run, so every database copy below
        ' is already in place when the main form is built.
        Me.MainForm = MyShortcuts.Forms.frmMain
    End Sub

    <DebuggerStepThrough()> _
    Protected Overloads Overrides Sub OnCreateSplashScreen()
        ' The framework shows this form while the main form is being created and loaded.
        Me.SplashScreen = MyShortcuts.Forms.SplashScreen1
    End Sub

    ''' <summary>
    ''' Raised before either form is created, so this is the only point where the folders and files
    ''' can be prepared before any form opens them.
    ''' </summary>
    Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
        'This event will fire before the MainForm is created and before the appdomain base directory is created or set to the current working directory.
        'for all odf the expressions below, the text in strings after "DATA_DIRECTORY" in an expression matches the ad-hoc directory at the very end of the 
        'getdirectoryusercanread

        'first, set the data directory property in the appdomain data so that the data paths will not need to be modified when we deploy.

        System.AppDomain.CurrentDomain.SetData("DataDirectory", (Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\QuadeVik\StudyMinder4"))

        'to prevent duplication with these folders and SM2, somehow we have to duplicate the whole structure of the data directory in
        'DataDirectory, not CAED!
        Dim DataDirectoryPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\QuadeVik\StudyMinder4"
        ' Try with an empty Finally catches nothing, so a failing CreateDirectory or CopyFile
        ' leaves this handler and skips every step after it.
        Try
            ' This is the same path that DataDirectory was just set to, so connection strings that
            ' use the DataDirectory placeholder resolve into this folder.
            If Not MyShortcuts.Computer.FileSystem.DirectoryExists(DataDirectoryPath) Then
                MyShortcuts.Computer.FileSystem.CreateDirectory(DataDirectoryPath)
            End If
        Finally
        End Try

        'Note that the DirectoryPath property of the info object is the directory the startup file is in.

        'user data database ------------------------------------------------------------------------------------------
        Try
            'If the test database does not exist in user local app data, copy from the startup path.
            Dim TargetPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & USER_DATA_DB_DEST_SUBPATH
            ' DirectoryPath is the folder holding the running assembly, which is where the bundled
            ' seed copies are read from.
            Dim SourcePath As String = MyShortcuts.Application.Info.DirectoryPath & USER_DATA_DB_SOURCE_SUBPATH

            'Before we copy (assuming there is no file there already) let's see if there are other versions already installed in user data
            If Not MyShortcuts.Computer.FileSystem.FileExists(TargetPath) Then
                ' Overwrite is False, but the FileExists test above means the target is absent
                ' here, so the copy never meets an existing file.
                MyShortcuts.Computer.FileSystem.CopyFile(SourcePath, TargetPath, False)
                ' The flag records whether the user database was already there before this run;
                ' only this block sets it, and the other databases have no effect on it.
                Me._userDatabaseExisted = False
            Else
                Me._userDatabaseExisted = True
            End If
        Finally
        End Try


        'syllabus database -------------------------------------------------------------------------------------------
        Try
            ' The target is built from the constant marked deprecated, while the source uses the
            ' current syllabus constant.
            Dim TargetPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & SYLLABUS_DEST_SUBPATH_DEPRECATED
            Dim SourcePath As String = MyShortcuts.Application.Info.DirectoryPath & SYLLABUS_SOURCE_SUBPATH
            ' Each block below follows the same rule: an existing target is never replaced, so
            ' updated seed files reach only users who have no copy yet.
            If Not MyShortcuts.Computer.FileSystem.FileExists(TargetPath) Then
                MyShortcuts.Computer.FileSystem.CopyFile(SourcePath, TargetPath, False)
            End If
        Finally
        End Try

        'subject database --------------------------------------------------------------------------------------------
        Try
            Dim TargetPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & SUBJECT_DEST_SUBPATH
            Dim SourcePath As String = MyShortcuts.Application.Info.DirectoryPath & SUBJECT_SOURCE_SUBPATH
            If Not MyShortcuts.Computer.FileSystem.FileExists(TargetPath) Then
                MyShortcuts.Computer.FileSystem.CopyFile(SourcePath, TargetPath, False)
            End If
        Finally
        End Try

        'constant data database --------------------------------------------------------------------------------------------
        Try
            Dim TargetPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & CONSTANT_DATA_DB_DEST_SUBPATH
            Dim SourcePath As String = MyShortcuts.Application.Info.DirectoryPath & CONSTANT_DATA_DB_SOURCE_SUBPATH
            If Not MyShortcuts.Computer.FileSystem.FileExists(TargetPath) Then
                MyShortcuts.Computer.FileSystem.CopyFile(SourcePath, TargetPath, False)
            End If
        Finally
        End Try

        'nbme database --------------------------------------------------------------------------------------------
        Try
            Dim TargetPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & NBME_DEST_SUBPATH
            Dim SourcePath As String = MyShortcuts.Application.Info.DirectoryPath & NBME_SOURCE_SUBPATH
            If Not MyShortcuts.Computer.FileSystem.FileExists(TargetPath) Then
                MyShortcuts.Computer.FileSystem.CopyFile(SourcePath, TargetPath, False)
            End If
        Finally
        End Try

        'nbme scores database --------------------------------------------------------------------------------------------
        Try
            Dim TargetPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & NBME_SCORES_DEST_SUBPATH
            Dim SourcePath As String = MyShortcuts.Application.Info.DirectoryPath & NBME_SCORES_SOURCE_SUBPATH
            If Not MyShortcuts.Computer.FileSystem.FileExists(TargetPath) Then
                MyShortcuts.Computer.FileSystem.CopyFile(SourcePath, TargetPath, False)
            End If
        Finally
        End Try

        'root categories database --------------------------------------------------------------------------------------------
        Try
            Dim TargetPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & ROOT_CATS_DEST_SUBPATH
            Dim SourcePath As String = MyShortcuts.Application.Info.DirectoryPath & ROOT_CATS_SOURCE_SUBPATH
            If Not MyShortcuts.Computer.FileSystem.FileExists(TargetPath) Then
                MyShortcuts.Computer.FileSystem.CopyFile(SourcePath, TargetPath, False)
            End If
        Finally
        End Try

        'additional database --------------------------------------------------------------------------------------------
        Try
            Dim TargetPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & ADDITIONAL_DB_DEST_SUBPATH
            Dim SourcePath As String = MyShortcuts.Application.Info.DirectoryPath & ADDITIONAL_DB_SOURCE_SUBPATH
            If Not MyShortcuts.Computer.FileSystem.FileExists(TargetPath) Then
                MyShortcuts.Computer.FileSystem.CopyFile(SourcePath, TargetPath, False)
            End If
        Finally
        End Try

        'there is no sound files (which is what that anncartes folder is for, if we have to "set it up" then it's not there. The current scheme with sound
        'is to get the folder from ProgramData (all local machine) or create it if not there, then copy the needed file from the installation file.

        'also going to not bother with troubleshooting data or obsolete converted report.

        'ProgramData data files
        Dim ProgramDataDirPath = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & PROGRAM_DATA_SUBPATH
        ' The shared folder sits under CommonApplicationData, so the first user to start the
        ' program on a machine creates it and all later users reuse it.
        Try
            If Not MyShortcuts.Computer.FileSystem.DirectoryExists(ProgramDataDirPath) Then
                MyShortcuts.Computer.FileSystem.CreateDirectory(ProgramDataDirPath)
            End If
        Finally
        End Try

        'constant data database --------------------------------------------------------------------------------------------
        Try
            ' This second constant-data copy goes to the shared folder, separate from the per-user
            ' copy made earlier.
            Dim TargetPath As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & CONSTANT_DATA_DB_PD_DEST_SUBPATH
            Dim SourcePath As String = MyShortcuts.Application.Info.DirectoryPath & CONSTANT_DATA_DB_PD_SOURCE_SUBPATH
            If Not MyShortcuts.Computer.FileSystem.FileExists(TargetPath) Then
                MyShortcuts.Computer.FileSystem.CopyFile(SourcePath, TargetPath, False)
            End If
        Finally
        End Try

        'for this to work, we need to change the start record project property to start with sub main.  Otherwise the code in the designer that uses 
        'properties on form1 to create it and show it will run and create a blank copy of our form.

    End Sub

    ''' <summary>
    ''' Decides whether an exception that reached the application framework is shown to the user and
    ''' ends the run, or is swallowed.
    ''' </summary>
    Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException

        ' While the splash screen is still open nothing is suppressed; the error form is shown and
        ' the run ends.
        If MyShortcuts.Forms.frmMain.SplashScreenOpen Then
        Else
            ' After the splash screen has closed, an InvalidOperationException raised in a Close
            ' call is ignored, and setting ExitApplication to False keeps the application running.
            If IsCausedByHideSplashScreen(e.Exception) Then
                e.ExitApplication = False
                Return
            End If
        End If

        ' The full text of the exception, including its stack trace and inner exceptions, goes
        ' into the form before it opens, because ShowDialog blocks until the user dismisses it.
        MyShortcuts.Forms.frmUnexpectedError.txtError.Text = e.Exception.ToString()
        MyShortcuts.Forms.frmUnexpectedError.ShowDialog()

        ' End stops the process at once, so nothing after this line runs and no further handler
        ' code is reached.
        e.ExitApplication = True
        End

    End Sub

    ''' <summary>
    ''' Returns True only for an exception whose type is exactly InvalidOperationException and whose
    ''' stack trace contains a method named Close.
    ''' </summary>
    Private Function IsCausedByHideSplashScreen(ByVal ex As Exception) As Boolean

        'Some sources claim invalid operation exception thrown in hide splash screen because it is called too late. The people who 
        'believe that they have a fix for it are calling the hide-splash screen method in dotshowform.  That seems like it just buries
        'the ex and makes the splash screen stay around too long.  Why not just repress this error, then, if it is thrown in the middle of dotform, do 
        'the real close up.

        If ex.GetType Is GetType(InvalidOperationException) Then
            ' The trace is taken from the exception itself, so it holds the frames the exception
            ' passed through, not the frames of this handler.
            Dim exceptionTrace As New System.Diagnostics.StackTrace(ex)
            ' Only the method name is compared, so a Close method on any type matches; for
            ' example, a frame for Form.Close makes the result True. Under Mono some frames
            ' have no method; they do not match.
            Return exceptionTrace.GetFrames().Count(
                Function(frame) frame.GetMethod()?.Name = "Close") > 0
        End If
        ' Any other type returns False, so its exception always reaches the error dialog. A
        ' subclass such as ObjectDisposedException also lands here, because the test above
        ' compares exact types.
        Return False

    End Function

End Class
End Namespace
