Namespace Global.App
    ''' <summary>
    ''' The program's settings under the name the App-importing code uses: Settings is the very
    ''' My.Settings object, so a value written through one name is read through the other.
    ''' </summary>
    Friend Module AppConfig
        Friend ReadOnly Property Settings As Global.StudyMinder4.My.MySettings
            Get
                Return Global.StudyMinder4.My.Settings
            End Get
        End Property
    End Module
End Namespace
