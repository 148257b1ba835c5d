Namespace Global.App
    ''' <summary>
    ''' The My objects for the code in namespace App: Forms, Computer and Application hand back the
    ''' very instances that My.Forms, My.Computer and My.Application give (My.Forms holds one set of
    ''' forms per thread). AppSession.AppOptions is the session's options and state: the main form
    ''' itself (My.Forms.FormMain), whose members carry them under these names (FormMain.AppOptions.vb).
    ''' </summary>
    Friend Module MyShortcuts
        Friend ReadOnly Property Forms As Global.StudyMinder4.My.MyProject.MyForms
            Get
                Return Global.StudyMinder4.My.MyProject.Forms
            End Get
        End Property

        Friend ReadOnly Property Computer As Global.StudyMinder4.My.MyComputer
            Get
                Return Global.StudyMinder4.My.MyProject.Computer
            End Get
        End Property

        Friend ReadOnly Property Application As Global.StudyMinder4.My.MyApplication
            Get
                Return Global.StudyMinder4.My.MyProject.Application
            End Get
        End Property

        Friend NotInheritable Class AppSession
            Friend Shared ReadOnly Property AppOptions As Global.StudyMinder4.FormMain
                Get
                    Return Global.StudyMinder4.My.MyProject.Forms.FormMain
                End Get
            End Property
        End Class
    End Module
End Namespace
