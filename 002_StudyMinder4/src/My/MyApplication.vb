Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' The value FormMain.ShowCompleted takes on loading, before LoadTrialState sets it from the
        ''' Terms table; True, as the field starts.
        ''' </summary>
        Friend Property ShowCompleted As Boolean = True
    End Class

    Partial Friend Module MyProject
        Partial Friend Class MyForms
            ''' <summary>
            ''' The main form under the names the App code (frmMain) and the option and session
            ''' callers (AppOptions) use: both are the one My.Forms.FormMain.
            ''' </summary>
            Friend ReadOnly Property frmMain As FormMain
                Get
                    Return Me.FormMain
                End Get
            End Property

            Friend ReadOnly Property AppOptions As FormMain
                Get
                    Return Me.FormMain
                End Get
            End Property
        End Class
    End Module
End Namespace
