Imports App

Partial Public NotInheritable Class FormMain
    Inherits DevExpress.XtraEditors.XtraForm

    ' GPA dialog
    Private Sub ShowGPADialog(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles RibbonButtonSixth.ItemClick
        ' The dialog reads the classes of the current term.
        MyShortcuts.Forms.FormGPA.SelectedTermName = CurrentTermName
        MyShortcuts.Forms.FormGPA.ShowDialog()
    End Sub

#Region "AppOptions: grade scale"
    ' A class's grade scale is its Notes: the percentage each grade starts at, "|", then the grade
    ' points, each group 5 or 13 numbers joined by "," (IsValidNotes). FormGPA checks and defaults it
    ' under the names below.

    Friend Function IsValidGradeScale(ByVal notes As String) As Boolean
        Return IsValidNotes(notes)
    End Function

    Friend Function HasGradeData(ByVal notes As String) As Boolean
        Return IsValidNotes(notes)
    End Function

    Friend Function IsValidCourseGradeScale(ByVal notes As String) As Boolean
        Return IsValidNotes(notes)
    End Function

    Friend Function HasValue(ByVal notes As Object) As Boolean
        Return IsValidNotes(notes)
    End Function

    Friend Function IsValidGradeScaleToSave(ByVal notes As Object) As Boolean
        Return IsValidNotes(notes)
    End Function

    Friend ReadOnly Property DefaultGradeScale As String
        Get
            Return LastSelectedClass
        End Get
    End Property

    Friend ReadOnly Property strNoGPAvalue As String
        Get
            Return LastSelectedClass
        End Get
    End Property

    Friend ReadOnly Property cm_default_grade_describe As String
        Get
            Return LastSelectedClass
        End Get
    End Property

    Friend ReadOnly Property DefaultGradeText As String
        Get
            Return LastSelectedClass
        End Get
    End Property

    Friend ReadOnly Property DefaultGradeScaleToSave As String
        Get
            Return LastSelectedClass
        End Get
    End Property

    ''' <summary>The AppType of the appointments that FormGPA re-grades: assignments (Kind 0), the items it grades.</summary>
    Friend GradeApptTypeName As String = "0"
#End Region

End Class
