''' <summary>
''' Creates a term with its classes (DBAction "New") or edits the term named TermBeingEdited and its
''' classes (DBAction "Edit") in the Terms and Classes tables. The classes are edited in a grid bound
''' to a GridIBindingListRecords list; a class keeps its colour as an HTML colour string. OK saves
''' the term and makes it the current term; Cancel closes without saving.
''' </summary>
Public NotInheritable Class FormTermNew
    Friend DBAction As String = "New"
    Friend TermBeingEdited As String = ""
    Private ClassRecords As GridIBindingListRecords

    ' Each ShowDialog loads the form again: an empty term for "New", the stored term for "Edit".
    Private Sub FormTermNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ClassRecords = New GridIBindingListRecords
        TermNameEdit.Text = ""
        StartDateEdit.DateTime = Today
        EndDateEdit.DateTime = Today.AddMonths(4)
        If DBAction = "Edit" Then
            Dim db As New DataClassStudyMinderDataContext(My.Settings.studyminder_dataConnectionString)
            Dim t As Term = FindTerm(db, TermBeingEdited)
            If t IsNot Nothing Then
                TermNameEdit.Text = t.TermName
                StartDateEdit.DateTime = CDate(t.StartDate)
                EndDateEdit.DateTime = CDate(t.EndDate)
                For Each c In From Classes In db.Classes Where Classes.TermID = t.ID AndAlso Classes.Deleted = False Order By Classes.ID Select Classes
                    ClassRecords.Add(New GridIBindingListRecord(ClassRecords, c.ClassName, CDbl(c.Credits), ColorTranslator.FromHtml(c.BackColor), c.ClassName, c.ID))
                Next
            End If
            db.Dispose()
        End If
        ClassGrid.DataSource = ClassRecords
    End Sub

    ' Live terms only (ID above 0, not deleted), so the hidden marker row is never read or changed.
    Private Function FindTerm(ByVal db As DataClassStudyMinderDataContext, ByVal name As String) As Term
        Return (From Terms In db.Terms Where Terms.ID > 0 AndAlso Terms.Deleted = False AndAlso Terms.TermName = name Select Terms).FirstOrDefault
    End Function

    Private Sub AddClassButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddClassButton.Click
        ClassRecords.AddNew()
        ClassGridView.FocusedRowHandle = ClassRecords.Count - 1
    End Sub

    Private Sub RemoveClassButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveClassButton.Click
        If ClassGridView.FocusedRowHandle >= 0 Then ClassRecords.RemoveAt(ClassGridView.FocusedRowHandle)
    End Sub

    ''' <summary>
    ''' Writes the term, then its classes: rows without an ID are inserted, the others updated, and
    ''' stored classes that are no longer in the grid are flagged Deleted (appointments keep their
    ''' ClassID). The saved term becomes the current term of the main form and of the settings.
    ''' </summary>
    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkButton.Click
        If TermNameEdit.Text.Trim = "" Then
            TermNameEdit.Focus()
            Exit Sub
        End If
        ClassGridView.PostEditor()

        Dim db As New DataClassStudyMinderDataContext(My.Settings.studyminder_dataConnectionString)
        Dim t As Term = Nothing
        If DBAction = "Edit" Then t = FindTerm(db, TermBeingEdited)
        If t Is Nothing Then
            t = New Term
            t.Deleted = False
            db.Terms.InsertOnSubmit(t)
        End If
        t.TermName = TermNameEdit.Text.Trim
        t.StartDate = StartDateEdit.DateTime
        t.EndDate = EndDateEdit.DateTime
        db.SubmitChanges()

        Dim KeptIds As New List(Of Integer)
        For Each r As GridIBindingListRecord In ClassRecords
            KeptIds.Add(r.ClassID)
        Next
        For Each c In From Classes In db.Classes Where Classes.TermID = t.ID AndAlso Classes.Deleted = False Select Classes
            If Not KeptIds.Contains(c.ID) Then c.Deleted = True
        Next
        For Each r As GridIBindingListRecord In ClassRecords
            If r.ClassName Is Nothing OrElse r.ClassName.Trim = "" Then Continue For
            Dim c As [Class] = Nothing
            If r.ClassID > 0 Then c = (From Classes In db.Classes Where Classes.ID = r.ClassID Select Classes).FirstOrDefault
            If c Is Nothing Then
                c = New [Class]
                c.TermID = t.ID
                c.Deleted = False
                db.Classes.InsertOnSubmit(c)
            End If
            c.ClassName = r.ClassName.Trim
            c.Credits = CInt(r.Credits)
            c.BackColor = ColorTranslator.ToHtml(r.ClassColor)
        Next
        db.SubmitChanges()
        db.Dispose()

        My.Forms.FormMain.CurrentTermName = t.TermName
        My.Settings.CurrentTerm = t.TermName
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
