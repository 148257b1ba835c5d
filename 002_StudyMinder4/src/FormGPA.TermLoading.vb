Imports App.MyShortcuts.AppSession

Partial Public NotInheritable Class FormGPA
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads the classes of the term named SelectedTermName into the per-class collections, in ID
    ''' order. The term must be an undeleted Terms row, so the trial marker row never matches. A
    ''' class whose Notes hold no valid grade scale is given the default notes.
    ''' </summary>
    Private Sub LoadTermClasses()
        ClassNames = New Collection
        ClassIds = New Collection
        Credits = New Collection
        GradeTexts = New Collection
        ScoreSums = New Collection
        MaxScoreSums = New Collection
        ClassLetters = New Collection
        ClassPercentages = New Collection
        Counts = New Collection
        Durations = New Collection
        Rows = New Collection

        Dim db As New DataClassStudyMinderDataContext(My.Settings.studyminder_dataConnectionString)
        Dim termClasses = From c In db.Classes Join t In db.Terms On c.TermID Equals t.ID
                          Where t.TermName = SelectedTermName AndAlso t.ID > 0 AndAlso t.Deleted = False AndAlso c.Deleted = False
                          Order By c.ID Select c
        For Each cls As [Class] In termClasses
            ClassNames.Add(cls.ClassName)
            ClassIds.Add(cls.ID)
            Credits.Add(CDbl(cls.Credits.GetValueOrDefault))
            If AppOptions.IsValidNotes(cls.Notes) Then GradeTexts.Add(cls.Notes) Else GradeTexts.Add(AppOptions.LastSelectedClass)
            ScoreSums.Add(0.0)
            MaxScoreSums.Add(0.0)
            ClassLetters.Add("")
            ClassPercentages.Add("")
            Counts.Add(0.0)
            Durations.Add(0.0)
            Rows.Add(cls)
        Next
        db.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the term: its classes in the class pickers of the conversions and weights pages, and
    ''' the summary of its work with the GPA on the GPA page.
    ''' </summary>
    Private Sub LoadTermInfo()
        ConversionsClassComboBox.Properties.Items.Clear()
        WeightsClassComboBox.Properties.Items.Clear()
        For i As Integer = 1 To ClassNames.Count
            ConversionsClassComboBox.Properties.Items.Add(ClassNames(i))
            WeightsClassComboBox.Properties.Items.Add(ClassNames(i))
        Next
        CalculateSummary()
    End Sub

End Class
