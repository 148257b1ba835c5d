Partial Public NotInheritable Class FormMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' True while the start-up splash screen is still on screen (App.StartupApplication reads it
    ''' through frmMain, the name it gives this form).
    ''' </summary>
    Friend ReadOnly Property SplashScreenOpen As Boolean
        Get
            Return Application.OpenForms.OfType(Of SplashScreen1)().Any(Function(f) f.Visible)
        End Get
    End Property

#Region "Licence tables"
    ''' <summary>
    ''' Fills the tables that ValidateLicense (and FormCards, through the AppOptions names) decode a
    ''' licence with: ClassNames holds the 36 symbols a licence is written in, and each of the six
    ''' shift tables turns one digit of the Program Files folder date into the shift of one position
    ''' of every six-character group. CodeSegments, the ten groups of the expected code, get no value
    ''' here (the program keeps no key): no licence decodes to the code they make, so every licence is
    ''' refused and the program runs as a trial.
    ''' </summary>
    Private Sub InitializeTexts()
        Const symbols As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        For k As Integer = 0 To 35
            ClassNames(k) = Mid(symbols, k + 1, 1)
        Next
        For Each table As String() In New String()() {ShuffleTableOne, AssignmentTitles, Quotes, ShuffleTableFour, ReminderTexts, AlertMessages}
            For d As Integer = 0 To 9
                table(d) = CStr(d)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Joins the ten groups of CodeSegments with dashes into CompositeCode, the code that a licence
    ''' must decode to.
    ''' </summary>
    Private Sub BuildCompositeCode()
        CompositeCode = Join(CodeSegments.Take(10).ToArray(), "-")
    End Sub
#End Region

#Region "AppOptions"
    ' The session's options and state, reached as My.Forms.AppOptions, MyShortcuts.Forms.AppOptions,
    ' MyShortcuts.AppSession.AppOptions and plain AppOptions: all are this form. The members below
    ' give its own fields under the names those callers use, and hold what only they keep.

    Friend ReadOnly Property ReminderRecords As Collection
        Get
            Return AlertedAppointments
        End Get
    End Property

    Friend ReadOnly Property SchedulerStorage2 As DevExpress.XtraScheduler.SchedulerStorage
        Get
            Return Storage
        End Get
    End Property

    Friend ReadOnly Property AppointmentForms As DevExpress.XtraScheduler.SchedulerControl
        Get
            Return Scheduler
        End Get
    End Property

    Friend ReadOnly Property ReminderImages As DevExpress.Utils.ImageCollection
        Get
            Return AppointmentImages
        End Get
    End Property

    ''' <summary>The current term's name.</summary>
    Friend ReadOnly Property NameTermAll As String
        Get
            Return CurrentTermName
        End Get
    End Property

    ''' <summary>AccessKey (the licensed user) under the names of FormReminders, FormAppointments and FormCards.</summary>
    Friend ReadOnly Property MainDataUnderline As String
        Get
            Return AccessKey
        End Get
    End Property

    Friend ReadOnly Property UserName As String
        Get
            Return AccessKey
        End Get
    End Property

    Friend Property StudyMinderName As String
        Get
            Return AccessKey
        End Get
        Set(ByVal value As String)
            AccessKey = value
        End Set
    End Property

    ''' <summary>EncryptedLicense (AccessKey encrypted) under the same callers' names.</summary>
    Friend ReadOnly Property AppFile As String
        Get
            Return EncryptedLicense
        End Get
    End Property

    Friend ReadOnly Property CurrentLastName As String
        Get
            Return EncryptedLicense
        End Get
    End Property

    Friend Property ProgramPassword As String
        Get
            Return EncryptedLicense
        End Get
        Set(ByVal value As String)
            EncryptedLicense = value
        End Set
    End Property

    ''' <summary>True once a licence is accepted (IsDirty2).</summary>
    Friend Property runindayonly As Boolean
        Get
            Return IsDirty2
        End Get
        Set(ByVal value As Boolean)
            IsDirty2 = value
        End Set
    End Property

    ''' <summary>The licence tables of InitializeTexts under FormCards' names.</summary>
    Friend ReadOnly Property vane As String()
        Get
            Return ClassNames
        End Get
    End Property

    Friend ReadOnly Property MyV1 As String()
        Get
            Return ShuffleTableOne
        End Get
    End Property

    Friend ReadOnly Property MyV2 As String()
        Get
            Return AssignmentTitles
        End Get
    End Property

    Friend ReadOnly Property MyV3 As String()
        Get
            Return Quotes
        End Get
    End Property

    Friend ReadOnly Property MyV4 As String()
        Get
            Return ShuffleTableFour
        End Get
    End Property

    Friend ReadOnly Property MyV5 As String()
        Get
            Return ReminderTexts
        End Get
    End Property

    Friend ReadOnly Property MyV6 As String()
        Get
            Return AlertMessages
        End Get
    End Property

    Friend ReadOnly Property InstallInfoFileEmail As String
        Get
            Return CompositeCode
        End Get
    End Property

    ''' <summary>Class notes check and fallback (IsValidNotes, LastSelectedClass) under the editor's names.</summary>
    Friend Function HasReasonableValue(ByVal notes As String) As Boolean
        Return IsValidNotes(notes)
    End Function

    Friend ReadOnly Property DefaultNotes As String
        Get
            Return LastSelectedClass
        End Get
    End Property

    ' State that only the AppOptions callers keep.
    Friend CurrentClassName As String = ""
    Friend WasLoadedIntoList As Boolean = False
    Friend filepathHolidays As String = My.Application.Info.DirectoryPath & "\Holidays.hol"
    Friend ShowToolTips As Boolean = True
    Friend SuppressMessage As Boolean = False
    Friend CGPA As Boolean = False
    ''' <summary>The appointment editor's last window state and bounds (FormWidth 0: none kept yet).</summary>
    Friend FormState As FormWindowState = FormWindowState.Normal
    Friend FormLeft As Integer = 0
    Friend FormTop As Integer = 0
    Friend FormWidth As Integer = 0
    Friend FormHeight As Integer = 0
#End Region

End Class
