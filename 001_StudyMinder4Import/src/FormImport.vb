' Copies terms, classes, per-term assignments and tasks from a folder of line-based XML-like files
' into the database and the DevExpress scheduler. The import button finds the folder and parses
' terms.xml and classes.xml into parallel form-level collections. It then inserts terms and
' classes through a LINQ to SQL data context, recording each new database ID by position. Next it
' reads each term's assignment file and the task file, and turns each record into a scheduler
' appointment. Adding an appointment fires a storage handler that writes the Schedule table back.
' The steps must run in this order, because assignments are mapped through the new term and class
' IDs gathered earlier.
Imports DevExpress.XtraScheduler

Public Class FormImport

    ''' <summary>
    ''' Each Term collection is a parallel 1-based list: position n in every one belongs to the nth
    ''' term record in terms.xml. This only holds while each record supplies each tag exactly once,
    ''' because values are appended in file order with no record key.
    ''' </summary>
    Dim TermIDArray As New Collection
    Dim TermNameArray As New Collection
    Dim TermStartArray As New Collection
    Dim TermEndArray As New Collection
    ''' <summary>
    ''' New database IDs of the inserted terms, stored at the same positions as TermIDArray. This is
    ''' how old term IDs from the files are translated to new ones.
    ''' </summary>
    Dim TermNewIDArray As New Collection

    ''' <summary>
    ''' Parallel class lists filled from classes.xml in file order. ClassTermLinkArray holds the old
    ''' term ID, which is matched against TermIDArray.
    ''' </summary>
    Dim ClassIDArray As New Collection
    Dim ClassTermLinkArray As New Collection
    Dim ClassNameArray As New Collection
    Dim ClassCreditsArray As New Collection
    Dim ClassForeColorArray As New Collection
    Dim ClassBackColorArray As New Collection
    Dim ClassNotesArray As New Collection
    ''' <summary>
    ''' New class IDs, by class position, taken from the highest class ID after each insert.
    ''' </summary>
    Dim ClassNewIDArray As New Collection
    ''' <summary>
    ''' For each class, the new term ID its old term link maps to. An entry is only added when a
    ''' matching term exists, so positions line up with classes only if every class names a term
    ''' from terms.xml.
    ''' </summary>
    Dim ClassNewTermLinkArray As New Collection
    ''' <summary>
    ''' Scheduler label IDs from 22 upward, numbered per term. The list is read later by class
    ''' position.
    ''' </summary>
    Dim ClassLabelArray As New Collection

    ''' <summary>
    ''' Assignment collections hold only the file of the term being processed.
    ''' ClearAssignmentCollections empties them before each term's file is read.
    ''' </summary>
    Dim AssignmentIDArray As New Collection
    Dim AssignmentClassLinkArray As New Collection
    Dim AssignmentDateArray As New Collection
    Dim AssignmentTypeArray As New Collection
    Dim AssignmentPriorityArray As New Collection
    Dim AssignmentEstTimeArray As New Collection
    Dim AssignmentTimeLeftArray As New Collection
    Dim AssignmentPercentCompleteArray As New Collection
    Dim AssignmentDescriptionArray As New Collection
    Dim AssignmentDoneArray As New Collection
    Dim AssignmentScoreArray As New Collection
    Dim AssignmentTotalArray As New Collection
    Dim AssignmentGradeArray As New Collection
    Dim AssignmentReminderArray As New Collection
    Dim AssignmentReminderDateArray As New Collection
    Dim AssignmentReminderTimeArray As New Collection
    Dim AssignmentReminderAlarmArray As New Collection
    Dim AssignmentReminderListArray As New Collection
    Dim AssignmentNotesArray As New Collection
    ''' <summary>
    ''' These two lists are appended to only for assignments whose class was matched, so their
    ''' positions count matched assignments rather than file records.
    ''' </summary>
    Dim AssignmentNewClassLinkArray As New Collection
    Dim AssignmentNewTermLinkArray As New Collection

    ''' <summary>
    ''' Task collections filled once from tasks.xml, parallel by record position like the term
    ''' lists.
    ''' </summary>
    Dim TaskIDArray As New Collection
    Dim TaskDescriptionArray As New Collection
    Dim TaskDateExistsArray As New Collection
    Dim TaskDateArray As New Collection
    Dim TaskTypeArray As New Collection
    Dim TaskPriorityArray As New Collection
    Dim TaskPercentCompleteArray As New Collection
    Dim TaskDoneArray As New Collection
    Dim TaskReminderArray As New Collection
    Dim TaskReminderDateArray As New Collection
    Dim TaskReminderTimeArray As New Collection
    Dim TaskReminderAlarmArray As New Collection
    Dim TaskReminderListArray As New Collection
    Dim TaskNotesArray As New Collection

    ''' <summary>
    ''' Event collections filled by ImportEvents and emptied by ClearCollections.
    ''' </summary>
    Dim EventIDArray As New Collection
    Dim EventDateArray As New Collection
    Dim EventTimeArray As New Collection
    Dim EventDurationArray As New Collection
    Dim EventDescriptionArray As New Collection
    Dim EventTypeArray As New Collection
    Dim EventReminderArray As New Collection
    Dim EventReminderTimeArray As New Collection
    Dim EventReminderAlarmArray As New Collection
    Dim EventReminderListArray As New Collection
    Dim EventReminderCurrentDayArray As New Collection
    Dim EventReminderNextDayArray As New Collection
    Dim EventReminderNextAlarmArray As New Collection
    Dim EventExceptionsArray As New Collection
    Dim EventParentIDArray As New Collection
    Dim EventRecurrenceArray As New Collection
    Dim EventSameDateArray As New Collection
    Dim EventRepeatNumberArray As New Collection
    Dim EventRepeatDayArray As New Collection
    Dim EventRepeatDailyArray As New Collection
    Dim EventEndArray As New Collection
    Dim EventEndDateArray As New Collection
    Dim EventNotesArray As New Collection

    ''' <summary>
    ''' Old term ID whose assignments are being read. ImportAssignments builds its file name from
    ''' it, so it must be set before that call.
    ''' </summary>
    Dim CurrentTermID As String
    Dim CurrentClassID As String

    ''' <summary>
    ''' Folder holding the source files. InitImportDirectory sets it, and each parser changes into
    ''' it so that bare file names resolve there.
    ''' </summary>
    Public DataPath As String
    ''' <summary>
    ''' Becomes True only when terms.xml was found. The import button stops the program if it stays
    ''' False.
    ''' </summary>
    Dim DirExists As Boolean = False


    ''' <summary>
    ''' Runs when the form opens, before any import, and prepares the data directory and the dataset
    ''' the appointment handler writes to.
    ''' </summary>
    Private Sub FormImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sets DataDirectory to ApplicationData\QuadeVik\StudyMinder4. This must happen before the table
        ' adapters below open any connection string that uses |DataDirectory|.
        AppDomain.CurrentDomain.SetData("DataDirectory", Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\QuadeVik\StudyMinder4")

        ' Loads the Resources and Schedule tables into the dataset. ScheduleTableAdapter.Update in
        ' the storage handler later saves this dataset's changes.
        Me.ResourcesTableAdapter.Fill(Me.Studyminder_dataDataSet.Resources)
        Me.ScheduleTableAdapter.Fill(Me.Studyminder_dataDataSet.Schedule)

    End Sub

    ''' <summary>
    ''' Runs the whole import in one pass. Terms and classes go first because assignments need their
    ''' new IDs, then assignments per term, then tasks. Events are not read on this path.
    ''' </summary>
    Private Sub ButtonImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonImport.Click

        LabelProgress.Text = "Importing: Setup Files"
        ' The button stays disabled after the run, so the same files cannot be imported a second
        ' time from this form.
        ButtonImport.Enabled = False

        ' Sets DataPath and DirExists, and must run before any parser, since they all change into
        ' DataPath.
        InitImportDirectory()

        ' Only the presence of terms.xml is checked here. The class, assignment and task files are
        ' opened later without a check.
        If DirExists Then
            ImportTerms()
        Else
            ' End terminates the application right after the message, so none of the later steps
            ' run.
            MessageBox.Show("Cannot find data files. StudyMinder 3 must be installed before the files can be imported.", "Import Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        ' Fills the new term and class ID lists that AddAssignments reads by position.
        AddTermsAndClasses()
        AddAssignments()
        AddTasks()

        ' Reached only when every earlier step returned without an exception, including each
        ' database write from the storage handler.
        MessageBox.Show("Importing of assignments and tasks complete.", "Import", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Looks for terms.xml under ApplicationData\StudyMinder and, if it is there, makes that folder
    ''' current. Any exception is swallowed and leaves DirExists False, which the caller treats as a
    ''' missing folder.
    ''' </summary>
    Private Sub InitImportDirectory()

        Try
            ' DataPath is assigned even when the file is missing, but the caller stops before
            ' using it in that case.
            DataPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\StudyMinder"
            If My.Computer.FileSystem.FileExists(DataPath & "\terms.xml") Then
                ' ChDir makes the folder current for the whole process, which is what lets later
                ' OpenText calls use bare file names.
                ChDir(DataPath)
                DirExists = True
            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Parses terms.xml and then classes.xml into the Term and Class collections, using the line
    ''' parser shared with the other Import methods. Classes are read only when the terms file's
    ''' second line passes the structure check.
    ''' </summary>
    Private Sub ImportTerms()
        ' The current folder is set again here so this method does not depend on what ran before
        ' it.
        ChDir(DataPath)

        Dim i As Integer
        Dim CheckData As Boolean

        'Import the terms
        Dim FileName As String = "terms.xml"
        Dim sBreak As String

        Dim FirstTag As String = "term_data"
        Dim SecondTag As String = "term"
        Dim sInput As String
        ' OpenText throws if the file is absent in the current folder. Nothing here catches that,
        ' so the exception travels up to the button handler.
        Dim sFileReader As System.IO.StreamReader = System.IO.File.OpenText(FileName)

        'Go To Start of Data (Skip Headers)
        sInput = sFileReader.ReadLine
        ' The first line is discarded as a header. The second must be the root opening tag or
        ' blank, otherwise the file is closed unread.
        sInput = sFileReader.ReadLine

        'Start importing the data
        If Trim(sInput) = "<" & FirstTag & ">" Or Trim(sInput) = "" Then
            ' FirstLoop is True between records and False inside one. A record opening tag is only
            ' recognised between records, and a closing tag only inside one.
            Dim FirstLoop As Boolean = True
            Dim TermInput As String
            Dim TLine As String
            ' Peek returns -1 at end of stream, so the loop ends after the last line has been
            ' consumed, including lines pulled in by the multi-line join below.
            Do Until sFileReader.Peek = -1
                sInput = sFileReader.ReadLine
                If Trim(sInput) <> "</" & FirstTag & ">" And Trim(sInput) <> "" Then
                    ' A line that is neither the root close tag, a blank line, nor a matching
                    ' record boundary is treated as one field of the current record.
                    If FirstLoop = True And Trim(sInput) = "<" & SecondTag & ">" Then
                        'This is the beginning of one set
                        FirstLoop = False

                    ElseIf FirstLoop = False And Trim(sInput) = "</" & SecondTag & ">" Then
                        'This is the end of one set
                        FirstLoop = True

                    Else
                        'add the input to the appropriate place
                        TLine = LTrim(sInput)

                        ' Finds the 1-based position i of the first ">" in the trimmed line, which
                        ' ends the opening tag.
                        i = 0
                        sBreak = ""
                        Do Until sBreak = ">"
                            i = i + 1
                            sBreak = Mid(TLine, i, 1)
                        Loop

                        ' The tag name sits between "<" and ">". For "<name>Fall</name>", ">" is
                        ' at i = 6, so Mid(TLine, 2, 4) yields "name".
                        TermInput = Mid(TLine, 2, i - 2)

                        ' A value may span several lines. Following lines are joined with
                        ' vbNewLine until the text ends with the matching closing tag (spaces after
                        ' it are dropped) or the file ends, so the tag must carry no attributes.
                        CheckData = False
                        Do Until CheckData = True Or sInput Is Nothing
                            If Strings.Right(RTrim(TLine), Len(TermInput) + 3) = "</" & TermInput & ">" Then
                                TLine = RTrim(TLine)
                                CheckData = True
                            Else
                                sInput = sFileReader.ReadLine
                                TLine = TLine & vbNewLine & sInput
                            End If
                        Loop
                        ' Strips the closing tag, then the opening tag, by the tag-name length.
                        ' For "<name>Fall</name>" (17 chars), Left(17 - 7) gives "<name>Fall", and
                        ' Right(10 - 6) gives "Fall".
                        TLine = Strings.Left(TLine, Len(TLine) - (Len(TermInput) + 3))
                        TLine = Strings.Right(TLine, Len(TLine) - (Len(TermInput) + 2))

                        ' Tags not listed here are read and dropped. A repeated tag in one record
                        ' appends twice and shifts every later position in that collection.
                        If TermInput = "id" Then
                            TermIDArray.Add(TLine)
                        ElseIf TermInput = "name" Then
                            TermNameArray.Add(TLine)
                        ElseIf TermInput = "start" Then
                            ' Dots and dashes become slashes so CDate can read the value later
                            ' under the current culture, e.g. "15.01.2009" becomes "15/01/2009"
                            ' and "2009-01-15" becomes "2009/01/15".
                            Dim StrTemp As String
                            StrTemp = Trim(TLine)
                            StrTemp = Replace(StrTemp, ".", "/")
                            StrTemp = Replace(StrTemp, "-", "/")
                            TermStartArray.Add(StrTemp)
                        ElseIf TermInput = "end" Then
                            Dim StrTemp As String
                            StrTemp = Trim(TLine)
                            StrTemp = Replace(StrTemp, ".", "/")
                            StrTemp = Replace(StrTemp, "-", "/")
                            TermEndArray.Add(StrTemp)
                        End If

                    End If
                End If
            Loop
            ' The reader is reused for classes.xml, so it has to be closed before it is
            ' reassigned.
            sFileReader.Close()

            'Import the classes
            FileName = "classes.xml"
            FirstTag = "class_data"
            SecondTag = "class"
            ' Same two-line header rule and record parsing as terms, with the class_data root and
            ' class records.
            sFileReader = System.IO.File.OpenText(FileName)

            'Go To Start of Data (Skip Headers)
            sInput = sFileReader.ReadLine
            sInput = sFileReader.ReadLine

            'Start importing the data
            If Trim(sInput) = "<" & FirstTag & ">" Or Trim(sInput) = "" Then
                ' FirstLoop is reset because the terms loop may have ended inside a record.
                FirstLoop = True
                Dim ClassInput As String
                Do Until sFileReader.Peek = -1
                    sInput = sFileReader.ReadLine
                    If Trim(sInput) <> "</" & FirstTag & ">" And Trim(sInput) <> "" Then
                        If FirstLoop = True And Trim(sInput) = "<" & SecondTag & ">" Then
                            'This is the beginning of one set
                            FirstLoop = False

                        ElseIf FirstLoop = False And Trim(sInput) = "</" & SecondTag & ">" Then
                            'This is the end of one set
                            FirstLoop = True

                        Else
                            'add the input to the appropriate place
                            TLine = LTrim(sInput)

                            i = 0
                            sBreak = ""
                            Do Until sBreak = ">"
                                i = i + 1
                                sBreak = Mid(TLine, i, 1)
                            Loop

                            ' Tag name of a class field, taken the same way as for terms, e.g.
                            ' "credits" from "<credits>3</credits>".
                            ClassInput = Mid(TLine, 2, i - 2)

                            CheckData = False
                            Do Until CheckData = True Or sInput Is Nothing
                                If Strings.Right(RTrim(TLine), Len(ClassInput) + 3) = "</" & ClassInput & ">" Then
                                    TLine = RTrim(TLine)
                                    CheckData = True
                                Else
                                    sInput = sFileReader.ReadLine
                                    TLine = TLine & vbNewLine & sInput
                                End If
                            Loop

                            ' Removes "</tag>" then "<tag>" around the value. A multi-line value
                            ' keeps its vbNewLine joins.
                            TLine = Strings.Left(TLine, Len(TLine) - (Len(ClassInput) + 3))
                            TLine = Strings.Right(TLine, Len(TLine) - (Len(ClassInput) + 2))

                            ' ForeColor and Notes are collected here, but AddTermsAndClasses
                            ' writes neither of them to the new class.
                            If ClassInput = "id" Then
                                ClassIDArray.Add(TLine)
                            ElseIf ClassInput = "term" Then
                                ClassTermLinkArray.Add(TLine)
                            ElseIf ClassInput = "name" Then
                                ClassNameArray.Add(TLine)
                            ElseIf ClassInput = "credits" Then
                                ClassCreditsArray.Add(TLine)
                            ElseIf ClassInput = "forecolor" Then
                                ClassForeColorArray.Add(TLine)
                            ElseIf ClassInput = "backcolor" Then
                                ClassBackColorArray.Add(TLine)
                            ElseIf ClassInput = "notes" Then
                                ClassNotesArray.Add(TLine)
                            End If
                        End If
                    End If
                Loop
                ' This branch closes the classes reader. The outer Else branches below close
                ' whichever file failed the header check.
                sFileReader.Close()
            Else
                'error in file structure
                sFileReader.Close()
            End If
        Else
            'error in file structure
            sFileReader.Close()
        End If

    End Sub

    ''' <summary>
    ''' Renames imported terms to avoid clashes with existing ones, inserts each term and class, and
    ''' records their new IDs by position. It then maps each class to its new term ID. One data
    ''' context is used for the name check, and separate ones for inserts and for reading back IDs.
    ''' </summary>
    Private Sub AddTermsAndClasses()
        Dim i As Integer
        Dim c As Integer

        'Check if term name already exists
        Dim DBCheck As New DataClassStudyMinderDataContext(My.Settings.studyminder_dataConnectionString)
        Dim TermName As String
        ' The query is deferred, so Count and each For Each below run it against the database
        ' again. It covers only terms with a positive ID that are not marked deleted.
        Dim TermNameQuery = From trm In DBCheck.Terms _
                       Where trm.ID > 0 And trm.Deleted = False _
                       Select trm

        ' A Collection item cannot be replaced in place, so the new value is added after position
        ' i and the old one at i is removed. For ["Fall"], this gives ["Fall", "Fall (Imported)"],
        ' then ["Fall (Imported)"].
        For i = 1 To TermNameArray.Count
            TermName = TermNameArray(i) & " (Imported)"
            TermNameArray.Add(TermName, , , i)
            TermNameArray.Remove(i)
        Next

        ' The comparison ignores case. Each hit appends " 2", and later rows in the same loop
        ' compare against the already renamed value.
        If TermNameQuery.Count > 0 Then
            For i = 1 To TermNameArray.Count
                For Each t As Term In TermNameQuery
                    If LCase(t.TermName).ToString = LCase(TermNameArray(i)) Then
                        TermName = TermNameArray(i) & " 2"
                        TermNameArray.Add(TermName, , , i)
                        TermNameArray.Remove(i)
                    End If
                Next
            Next
        End If

        DBCheck.Dispose()

        'Add the terms
        Dim db As New DataClassStudyMinderDataContext(My.Settings.studyminder_dataConnectionString)
        ' Terms are inserted in file order, and SubmitChanges runs per term so each new ID exists
        ' before it is read back.
        For i = 1 To TermIDArray.Count
            Dim NewTerm As New Term With _
                    {.TermName = TermNameArray(i), _
                    .StartDate = CDate(TermStartArray(i)), _
                    .EndDate = CDate(TermEndArray(i)), _
                    .Deleted = False}
            db.Terms.InsertOnSubmit(NewTerm)
            db.SubmitChanges()

            Dim db2 As New DataClassStudyMinderDataContext(My.Settings.studyminder_dataConnectionString)
            ' The new ID is taken as the largest term ID in the table, read through a fresh
            ' context. This assumes the row just submitted holds the highest ID.
            Dim NewTermID = Aggregate tm In db2.Terms _
                       Select tm.ID Into Max()
            ' Stored at position i, matching TermIDArray(i), so old-to-new mapping works by
            ' position.
            TermNewIDArray.Add(NewTermID)
            db2.Dispose()
        Next
        db.Dispose()

        ' For each class, the first term whose old ID equals the class's term link supplies the
        ' new term ID. Values are compared as Objects holding strings, so "3" and "03" do not
        ' match.
        For i = 1 To ClassIDArray.Count
            For c = 1 To TermIDArray.Count
                If ClassTermLinkArray(i) = TermIDArray(c) Then
                    ClassNewTermLinkArray.Add(TermNewIDArray(c))
                    Exit For
                End If
            Next
        Next


        'Add the classes
        Dim db3 As New DataClassStudyMinderDataContext(My.Settings.studyminder_dataConnectionString)
        ' Classes are inserted one at a time in file order, and each new ID is recorded at the
        ' class's position.
        For i = 1 To ClassIDArray.Count
            Dim rgb As System.Drawing.Color
            Dim html As String
            Dim Credits As String
            Try
                ' The stored number is read as a Win32 color value (0x00BBGGRR) and written as
                ' HTML. For example, 255 becomes red, giving "#FF0000".
                rgb = ColorTranslator.FromWin32(CInt(ClassBackColorArray(i)))
                html = ColorTranslator.ToHtml(rgb)
            Catch ex As Exception
                ' Any failure in the conversion, such as a non-numeric value, falls back to white.
                html = ColorTranslator.ToHtml(Color.White)
            End Try
            Credits = CStr(ClassCreditsArray(i))
            ' Credits that are not numeric, including an empty value, default to 1.
            If IsNumeric(Credits) = False Then Credits = 1
            ' The class name is cut to 50 characters. The term comes from ClassNewTermLinkArray at
            ' the same position as the class.
            Dim NewClass As New [Class] With _
                    {.TermID = CInt(ClassNewTermLinkArray(i)), _
                    .ClassName = Strings.Left(CStr(ClassNameArray(i)), 50), _
                    .Credits = CInt(Credits), _
                    .BackColor = html, _
                    .Deleted = False}
            db3.Classes.InsertOnSubmit(NewClass)
            ' Submitting per class lets the following Max query see this class's ID.
            db3.SubmitChanges()

            Dim db4 As New DataClassStudyMinderDataContext(My.Settings.studyminder_dataConnectionString)
            ' As with terms, the new class ID is assumed to be the highest ID in the Classes
            ' table.
            Dim NewClassID = Aggregate cls In db4.Classes _
                       Select cls.ID Into Max()
            ClassNewIDArray.Add(NewClassID)
            db4.Dispose()
        Next
        db3.Dispose()
    End Sub

    ''' <summary>
    ''' Gives each class a label ID, then for each term reads that term's assignment file and adds
    ''' one scheduler appointment per assignment whose class is known. The appointments are saved
    ''' through the storage handler as they are added.
    ''' </summary>
    Private Sub AddAssignments()
        Dim c As Integer
        Dim t As Integer
        Dim LabelCount As Integer

        'Based on the class number, create associated label ID for each class
        For t = 1 To TermIDArray.Count
            ' Numbering restarts for each term, so classes of different terms can share a label
            ' ID.
            LabelCount = 0
            For c = 1 To ClassIDArray.Count
                If ClassTermLinkArray(c) = TermIDArray(t) Then
                    ' The first class of a term gets 22, the next 23, and so on. The values are
                    ' appended term by term, so ClassLabelArray(c) matches ClassIDArray(c) only
                    ' when classes.xml lists classes grouped in the same term order as terms.xml.
                    ClassLabelArray.Add(LabelCount + 22)
                    LabelCount = LabelCount + 1
                End If
            Next
        Next

        'Import assignments
        For t = 1 To TermIDArray.Count

            ' Without this, the previous term's assignments would still sit at the front of each
            ' list and be added again.
            ClearAssignmentCollections()
            CurrentTermID = TermIDArray(t)
            ' Reads assignments_<old term ID>.xml from DataPath. A term without such a file makes
            ' OpenText throw and stops the import.
            ImportAssignments()
            LabelProgress.Text = "Importing: " & TermNameArray(t)
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            ' The bar runs from 0 to the number of assignment records in this term's file.
            ProgressBar1.Maximum = AssignmentIDArray.Count

            For i = 1 To AssignmentIDArray.Count
                ProgressBar1.Value = i

                ' Finds the class whose old ID equals the assignment's class link. An assignment
                ' with no matching class is skipped without an appointment.
                For c = 1 To ClassIDArray.Count
                    If AssignmentClassLinkArray(i) = ClassIDArray(c) Then
                        AssignmentNewClassLinkArray.Add(ClassNewIDArray(c))
                        AssignmentNewTermLinkArray.Add(TermNewIDArray(t))

                        'Add them to the UI and database
                        Dim NewApt As Appointment = SchedulerStorage1.CreateAppointment(AppointmentType.Normal)
                        ' Kind 0 marks the appointment as an assignment. AddTasks uses 4 for
                        ' tasks.
                        NewApt.CustomFields("Kind") = 0

                        'Dates
                        NewApt.Start = CDate(AssignmentDateArray(i)) + CDate("9:00 AM").TimeOfDay
                        NewApt.End = CDate(AssignmentDateArray(i)) + CDate("9:10 AM").TimeOfDay
                        NewApt.CustomFields("DateSet") = True

                        'Reminders
                        NewApt.HasReminder = False
                        ' Reminders from the file are not carried over. Every imported assignment
                        ' starts with no reminder and the fields below are set to their empty
                        ' state.
                        NewApt.AllDay = False
                        NewApt.CustomFields("ReminderTime") = "0 minutes"
                        NewApt.CustomFields("ReminderSet") = 0
                        NewApt.CustomFields("OccurrenceCount") = -1

                        'Text
                        NewApt.Subject = AssignmentDescriptionArray(i)
                        ' The plain-text description is cut to 500 characters. The full notes go
                        ' into RTFDescription below.
                        NewApt.Description = Strings.Left(CStr(AssignmentNotesArray(i)), 500)

                        NewApt.StatusId = 0

                        ' The new class and term IDs come from positions c and t, which is why
                        ' terms and classes must be inserted first.
                        NewApt.CustomFields("ClassID") = ClassNewIDArray(c)
                        NewApt.CustomFields("TermID") = TermNewIDArray(t)
                        ' The label comes from the class position c, so the class gets the label
                        ' number assigned above.
                        NewApt.LabelId = CInt(ClassLabelArray(c))

                        'Assignment details
                        NewApt.CustomFields("DueDate") = Today
                        ' Text fields are cut to 50, 20 or 10 characters and trimmed, which
                        ' suggests the receiving columns are that wide.
                        NewApt.CustomFields("AssignmentType") = Trim(Strings.Left(CStr(AssignmentTypeArray(i)), 50))
                        NewApt.CustomFields("EstTime") = Trim(Strings.Left(CStr(AssignmentEstTimeArray(i)), 20))
                        NewApt.CustomFields("PercentComplete") = Trim(Strings.Left(CStr(AssignmentPercentCompleteArray(i)), 10))
                        NewApt.CustomFields("TimeLeft") = Trim(Strings.Left(CStr(AssignmentTimeLeftArray(i)), 10))
                        ' CBool accepts strings such as "True", "False" or numbers, and throws on
                        ' anything else, including an empty value.
                        NewApt.CustomFields("Done") = CBool(AssignmentDoneArray(i))
                        NewApt.CustomFields("Score") = Trim(Strings.Left(CStr(AssignmentScoreArray(i)), 10))
                        NewApt.CustomFields("Total") = Trim(Strings.Left(CStr(AssignmentTotalArray(i)), 10))
                        ' Grade percent and letter are recomputed from score and total rather than
                        ' taken from the file's grade tag.
                        NewApt.CustomFields("GradePercent") = CalculateGradePercent(Trim(Strings.Left(CStr(AssignmentScoreArray(i)), 10)), Trim(Strings.Left(CStr(AssignmentTotalArray(i)), 10)))
                        NewApt.CustomFields("Grade") = CalculateGrade(Trim(Strings.Left(CStr(AssignmentScoreArray(i)), 10)), Trim(Strings.Left(CStr(AssignmentTotalArray(i)), 10)))

                        'Notes
                        RichEditControl1.ResetText()
                        ' Notes are pasted as plain text into the rich edit control, whose RtfText
                        ' then gives the same text as RTF. This replaces whatever text the
                        ' clipboard held.
                        If AssignmentNotesArray(i) <> "" Then
                            My.Computer.Clipboard.SetText(AssignmentNotesArray(i))
                            RichEditControl1.Paste()
                        End If
                        ' With empty notes, the control was reset just above, so an empty
                        ' document's RTF is stored.
                        NewApt.CustomFields("RTFDescription") = RichEditControl1.RtfText

                        'Add it to the UI and database
                        SchedulerControl1.Storage.Appointments.Add(NewApt)
                        ' Only the first matching class is used, so each assignment yields at most
                        ' one appointment.
                        Exit For

                    End If
                Next
            Next
        Next

    End Sub

    ''' <summary>
    ''' Saves the Schedule table after each storage change.
    ''' </summary>
    Private Sub OnApptChangedInsertedDeleted(ByVal sender As Object, ByVal e As DevExpress.XtraScheduler.PersistentObjectsEventArgs) Handles SchedulerStorage1.AppointmentsInserted, SchedulerStorage1.AppointmentsDeleted, SchedulerStorage1.AppointmentsChanged
        ' This runs on every insert, change or delete in the storage, so each imported appointment
        ' is written as soon as it is added. A failed write is thrown on, as the term and class
        ' saves are, so the import stops there and reports no success.
        Try
            ' Sends the dataset's pending Schedule rows to the database.
            Me.ScheduleTableAdapter.Update(Studyminder_dataDataSet)
            ' Marks all rows unchanged, so the next event only sends changes made after this one.
            Studyminder_dataDataSet.AcceptChanges()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns the score as a whole-number percent of the total. It returns an empty string when
    ''' either value is not numeric or the total is zero. For example, 45 of 50 gives 90, formatted
    ''' "#0" as "90%".
    ''' </summary>
    Private Function CalculateGradePercent(ByVal Score As String, ByVal Total As String) As Object
        Dim temp As Double

        If IsNumeric(Score) And IsNumeric(Total) Then
            If CDbl(Total) <> 0 Then
                ' Format rounds the result, so 2 of 3 (66.67) becomes "67%".
                temp = (CDbl(Score) / CDbl(Total)) * 100
                Return Format(temp, "#0") & "%"
            Else
                Return ""
            End If
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Maps score/total, as a percent, to a letter grade, with an empty string for non-numeric
    ''' values or a zero total. For example, 45 of 50 is 90, which gives "A-".
    ''' </summary>
    Private Function CalculateGrade(ByVal Score As String, ByVal Total As String) As Object
        Dim temp As Double

        If IsNumeric(Score) And IsNumeric(Total) Then
            If CDbl(Total) <> 0 Then
                ' The percent is compared unrounded, so 89.9 falls below 90 and gives "B+".
                temp = (CDbl(Score) / CDbl(Total)) * 100
                ' A, A-, B+, B-, C+, C-, D+ and D- use >=, but B, C and D use >. So exactly 82
                ' gives "B-", exactly 72 gives "C-" and exactly 62 gives "D-". Anything below 60
                ' is "E".
                If temp >= 100 Then
                    Return "A+"
                ElseIf temp >= 93 Then
                    Return "A"
                ElseIf temp >= 90 Then
                    Return "A-"
                ElseIf temp >= 88 Then
                    Return "B+"
                ElseIf temp > 82 Then
                    Return "B"
                ElseIf temp >= 80 Then
                    Return "B-"
                ElseIf temp >= 78 Then
                    Return "C+"
                ElseIf temp > 72 Then
                    Return "C"
                ElseIf temp >= 70 Then
                    Return "C-"
                ElseIf temp >= 68 Then
                    Return "D+"
                ElseIf temp > 62 Then
                    Return "D"
                ElseIf temp >= 60 Then
                    Return "D-"
                Else
                    Return "E"
                End If
            Else
                Return ""
            End If
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Reads the assignment file for CurrentTermID into the Assignment collections, with the same
    ''' header check and line parser as ImportTerms. Records are appended, so the caller must clear
    ''' the collections first.
    ''' </summary>
    Private Sub ImportAssignments()
        ChDir(DataPath)

        Dim i As Integer
        Dim CheckData As Boolean

        ' The file name is built from the old term ID as read from terms.xml, e.g. ID 3 gives
        ' "assignments_3.xml".
        Dim FileName As String = "assignments_" & CurrentTermID & ".xml"
        Dim sBreak As String

        Dim FirstTag As String = "assignment_data"
        Dim SecondTag As String = "assignment"
        Dim sInput As String
        ' OpenText fails if the file is absent, and the exception is not caught here.
        Dim sFileReader As System.IO.StreamReader = System.IO.File.OpenText(FileName)

        'Go To Start of Data (Skip Headers)
        sInput = sFileReader.ReadLine
        sInput = sFileReader.ReadLine

        'Start importing the data
        If Trim(sInput) = "<" & FirstTag & ">" Or Trim(sInput) = "" Then

            Dim FirstLoop As Boolean = True
            Dim DataInput As String
            Dim DataLine As String
            Do Until sFileReader.Peek = -1
                sInput = sFileReader.ReadLine
                If Trim(sInput) <> "</" & FirstTag & ">" And Trim(sInput) <> "" Then
                    If FirstLoop = True And Trim(sInput) = "<" & SecondTag & ">" Then
                        'This is the beginning of one set
                        FirstLoop = False

                    ElseIf FirstLoop = False And Trim(sInput) = "</" & SecondTag & ">" Then
                        'This is the end of one set
                        FirstLoop = True

                    Else
                        'add the input to the appropriate place
                        DataLine = LTrim(sInput)

                        i = 0
                        sBreak = ""
                        Do Until sBreak = ">"
                            i = i + 1
                            sBreak = Mid(DataLine, i, 1)
                        Loop

                        ' Tag name between "<" and the first ">", e.g. "est_time" from
                        ' "<est_time>2</est_time>".
                        DataInput = Mid(DataLine, 2, i - 2)

                        CheckData = False
                        Do Until CheckData = True Or sInput Is Nothing
                            If Strings.Right(RTrim(DataLine), Len(DataInput) + 3) = "</" & DataInput & ">" Then
                                DataLine = RTrim(DataLine)
                                CheckData = True
                            Else
                                sInput = sFileReader.ReadLine
                                DataLine = DataLine & vbNewLine & sInput
                            End If
                        Loop
                        ' Removes the closing and then the opening tag, leaving only the value,
                        ' which may span several joined lines.
                        DataLine = Strings.Left(DataLine, Len(DataLine) - (Len(DataInput) + 3))
                        DataLine = Strings.Right(DataLine, Len(DataLine) - (Len(DataInput) + 2))

                        ' Tag names here use their own spelling (for example reminderdate with no
                        ' underscore), unlike the task and event files.
                        If DataInput = "id" Then
                            AssignmentIDArray.Add(DataLine)
                        ElseIf DataInput = "class" Then
                            AssignmentClassLinkArray.Add(DataLine)
                        ElseIf DataInput = "date" Then
                            Dim StrTemp As String
                            StrTemp = Trim(DataLine)
                            ' Dates are normalised to slashes, as in ImportTerms, so CDate in
                            ' AddAssignments can read them.
                            StrTemp = Replace(StrTemp, ".", "/")
                            StrTemp = Replace(StrTemp, "-", "/")
                            AssignmentDateArray.Add(StrTemp)
                        ElseIf DataInput = "type" Then
                            AssignmentTypeArray.Add(DataLine)
                        ElseIf DataInput = "priority" Then
                            AssignmentPriorityArray.Add(DataLine)
                        ElseIf DataInput = "est_time" Then
                            AssignmentEstTimeArray.Add(DataLine)
                        ElseIf DataInput = "desc" Then
                            AssignmentDescriptionArray.Add(DataLine)
                        ElseIf DataInput = "time_left" Then
                            AssignmentTimeLeftArray.Add(DataLine)
                        ElseIf DataInput = "percent_complete" Then
                            AssignmentPercentCompleteArray.Add(DataLine)
                        ElseIf DataInput = "done" Then
                            AssignmentDoneArray.Add(DataLine)
                        ElseIf DataInput = "score" Then
                            AssignmentScoreArray.Add(DataLine)
                        ElseIf DataInput = "total" Then
                            AssignmentTotalArray.Add(DataLine)
                        ElseIf DataInput = "grade" Then
                            AssignmentGradeArray.Add(DataLine)
                        ElseIf DataInput = "reminder" Then
                            AssignmentReminderArray.Add(DataLine)
                        ElseIf DataInput = "reminderdate" Then
                            Dim StrTemp As String
                            StrTemp = Trim(DataLine)
                            StrTemp = Replace(StrTemp, ".", "/")
                            StrTemp = Replace(StrTemp, "-", "/")
                            AssignmentReminderDateArray.Add(StrTemp)
                        ElseIf DataInput = "remindertime" Then
                            AssignmentReminderTimeArray.Add(DataLine)
                        ElseIf DataInput = "reminderalarm" Then
                            AssignmentReminderAlarmArray.Add(DataLine)
                        ElseIf DataInput = "reminderlist" Then
                            AssignmentReminderListArray.Add(DataLine)
                        ElseIf DataInput = "notes" Then
                            AssignmentNotesArray.Add(DataLine)
                        End If
                    End If
                End If
            Loop
            sFileReader.Close()
        Else
            sFileReader.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reads tasks.xml and adds one Kind 4 appointment per task, with no class or term link. It
    ''' shares the notes-to-RTF step and the storage handler's save with AddAssignments.
    ''' </summary>
    Private Sub AddTasks()
        ' Unlike assignments, tasks are read from a single file and do not depend on the term or
        ' class lists.
        ImportTasks()

        LabelProgress.Text = "Importing: Tasks"
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = TaskIDArray.Count

        For i = 1 To TaskIDArray.Count
            ProgressBar1.Value = i

            'Add them to the UI and database
            Dim NewApt As Appointment = SchedulerStorage1.CreateAppointment(AppointmentType.Normal)
            ' Kind 4 marks the appointment as a task.
            NewApt.CustomFields("Kind") = 4

            'Dates
            NewApt.Start = CDate(TaskDateArray(i)) + CDate("9:00 AM").TimeOfDay
            NewApt.End = CDate(TaskDateArray(i)) + CDate("9:10 AM").TimeOfDay
            ' Whether the date counts comes from date_exists, but CDate is still applied to the
            ' date just above, so each task needs a parsable date.
            NewApt.CustomFields("DateSet") = CBool(TaskDateExistsArray(i))

            'Reminders
            NewApt.HasReminder = False
            NewApt.AllDay = False
            NewApt.CustomFields("ReminderTime") = "0 minutes"
            NewApt.CustomFields("ReminderSet") = 0
            NewApt.CustomFields("OccurrenceCount") = -1

            'Text
            NewApt.Subject = TaskDescriptionArray(i)
            NewApt.Description = Strings.Left(CStr(TaskNotesArray(i)), 500)

            NewApt.StatusId = 0

            ' Zero class, term and label IDs tie the task to no class or term.
            NewApt.CustomFields("ClassID") = 0
            NewApt.CustomFields("TermID") = 0
            NewApt.LabelId = 0

            'Assignment details
            NewApt.CustomFields("DueDate") = Today
            ' Priority is kept for tasks, cut to 20 characters. Assignment-only fields are set to
            ' empty strings below.
            NewApt.CustomFields("Priority") = Strings.Left(CStr(TaskPriorityArray(i)), 20)
            NewApt.CustomFields("PercentComplete") = Trim(Strings.Left(CStr(TaskPercentCompleteArray(i)), 10))
            NewApt.CustomFields("Done") = CBool(TaskDoneArray(i))
            ' These fields are filled with empty strings rather than left unset, so each task
            ' appointment has them all.
            NewApt.CustomFields("AssignmentType") = ""
            NewApt.CustomFields("EstTime") = ""
            NewApt.CustomFields("TimeLeft") = ""
            NewApt.CustomFields("Score") = ""
            NewApt.CustomFields("Total") = ""
            NewApt.CustomFields("GradePercent") = ""
            NewApt.CustomFields("Grade") = ""

            'Notes
            RichEditControl1.ResetText()
            ' Same clipboard-and-paste conversion of plain notes to RTF as for assignments.
            If TaskNotesArray(i) <> "" Then
                My.Computer.Clipboard.SetText(TaskNotesArray(i))
                RichEditControl1.Paste()
            End If
            NewApt.CustomFields("RTFDescription") = RichEditControl1.RtfText

            'Add it to the UI and database
            SchedulerControl1.Storage.Appointments.Add(NewApt)

        Next

    End Sub

    ''' <summary>
    ''' Parses tasks.xml into the Task collections with the shared line parser. Records are appended
    ''' to whatever the collections already hold.
    ''' </summary>
    Private Sub ImportTasks()
        ChDir(DataPath)

        Dim i As Integer
        Dim CheckData As Boolean

        ' The file is opened from DataPath, which ChDir has just made current.
        Dim FileName As String = "tasks.xml"
        Dim sBreak As String

        Dim FirstTag As String = "task_data"
        Dim SecondTag As String = "task"
        Dim sInput As String
        Dim sFileReader As System.IO.StreamReader = System.IO.File.OpenText(FileName)

        'Go To Start of Data (Skip Headers)
        sInput = sFileReader.ReadLine
        sInput = sFileReader.ReadLine

        'Start importing the data
        If Trim(sInput) = "<" & FirstTag & ">" Or Trim(sInput) = "" Then

            Dim FirstLoop As Boolean = True
            Dim DataInput As String
            Dim DataLine As String
            Do Until sFileReader.Peek = -1
                sInput = sFileReader.ReadLine
                If Trim(sInput) <> "</" & FirstTag & ">" And Trim(sInput) <> "" Then
                    If FirstLoop = True And Trim(sInput) = "<" & SecondTag & ">" Then
                        'This is the beginning of one set
                        FirstLoop = False

                    ElseIf FirstLoop = False And Trim(sInput) = "</" & SecondTag & ">" Then
                        'This is the end of one set
                        FirstLoop = True

                    Else
                        'add the input to the appropriate place
                        DataLine = LTrim(sInput)

                        i = 0
                        sBreak = ""
                        Do Until sBreak = ">"
                            i = i + 1
                            sBreak = Mid(DataLine, i, 1)
                        Loop

                        DataInput = Mid(DataLine, 2, i - 2)

                        CheckData = False
                        Do Until CheckData = True Or sInput Is Nothing
                            If Strings.Right(RTrim(DataLine), Len(DataInput) + 3) = "</" & DataInput & ">" Then
                                DataLine = RTrim(DataLine)
                                CheckData = True
                            Else
                                sInput = sFileReader.ReadLine
                                DataLine = DataLine & vbNewLine & sInput
                            End If
                        Loop
                        DataLine = Strings.Left(DataLine, Len(DataLine) - (Len(DataInput) + 3))
                        DataLine = Strings.Right(DataLine, Len(DataLine) - (Len(DataInput) + 2))

                        ' Date-like tags (date and reminder_date) are normalised to slashes, and
                        ' the rest are stored as read.
                        If DataInput = "id" Then
                            TaskIDArray.Add(DataLine)
                        ElseIf DataInput = "date" Then
                            Dim StrTemp As String
                            StrTemp = Trim(DataLine)
                            StrTemp = Replace(StrTemp, ".", "/")
                            StrTemp = Replace(StrTemp, "-", "/")
                            TaskDateArray.Add(StrTemp)
                        ElseIf DataInput = "desc" Then
                            TaskDescriptionArray.Add(DataLine)
                        ElseIf DataInput = "date_exists" Then
                            ' date_exists is later passed to CBool, so it must hold a value CBool
                            ' accepts.
                            TaskDateExistsArray.Add(DataLine)
                        ElseIf DataInput = "type" Then
                            TaskTypeArray.Add(DataLine)
                        ElseIf DataInput = "priority" Then
                            TaskPriorityArray.Add(DataLine)
                        ElseIf DataInput = "percent_complete" Then
                            TaskPercentCompleteArray.Add(DataLine)
                        ElseIf DataInput = "done" Then
                            TaskDoneArray.Add(DataLine)
                        ElseIf DataInput = "reminder" Then
                            TaskReminderArray.Add(DataLine)
                        ElseIf DataInput = "reminder_date" Then
                            Dim StrTemp As String
                            StrTemp = Trim(DataLine)
                            StrTemp = Replace(StrTemp, ".", "/")
                            StrTemp = Replace(StrTemp, "-", "/")
                            TaskReminderDateArray.Add(StrTemp)
                        ElseIf DataInput = "reminder_time" Then
                            TaskReminderTimeArray.Add(DataLine)
                        ElseIf DataInput = "reminder_alarm" Then
                            TaskReminderAlarmArray.Add(DataLine)
                        ElseIf DataInput = "reminder_list" Then
                            TaskReminderListArray.Add(DataLine)
                        ElseIf DataInput = "notes" Then
                            TaskNotesArray.Add(DataLine)
                        End If
                    End If
                End If
            Loop
            sFileReader.Close()
        Else
            sFileReader.Close()
        End If
    End Sub

    ''' <summary>
    ''' Parses events.xml into the Event collections, using the same header check and line parser as
    ''' the other Import methods.
    ''' </summary>
    Private Sub ImportEvents()
        ChDir(DataPath)

        Dim i As Integer
        Dim CheckData As Boolean

        ' Opened from DataPath after ChDir. A missing file makes OpenText throw.
        Dim FileName As String = "events.xml"
        Dim sBreak As String

        Dim FirstTag As String = "event_data"
        Dim SecondTag As String = "event"
        Dim sInput As String
        Dim sFileReader As System.IO.StreamReader = System.IO.File.OpenText(FileName)

        'Go To Start of Data (Skip Headers)
        sInput = sFileReader.ReadLine
        sInput = sFileReader.ReadLine

        'Start importing the data
        If Trim(sInput) = "<" & FirstTag & ">" Or Trim(sInput) = "" Then

            Dim FirstLoop As Boolean = True
            Dim DataInput As String
            Dim DataLine As String
            Do Until sFileReader.Peek = -1
                sInput = sFileReader.ReadLine
                If Trim(sInput) <> "</" & FirstTag & ">" And Trim(sInput) <> "" Then
                    If FirstLoop = True And Trim(sInput) = "<" & SecondTag & ">" Then
                        'This is the beginning of one set
                        FirstLoop = False

                    ElseIf FirstLoop = False And Trim(sInput) = "</" & SecondTag & ">" Then
                        'This is the end of one set
                        FirstLoop = True

                    Else
                        'add the input to the appropriate place
                        DataLine = LTrim(sInput)

                        i = 0
                        sBreak = ""
                        Do Until sBreak = ">"
                            i = i + 1
                            sBreak = Mid(DataLine, i, 1)
                        Loop

                        DataInput = Mid(DataLine, 2, i - 2)

                        CheckData = False
                        Do Until CheckData = True Or sInput Is Nothing
                            If Strings.Right(RTrim(DataLine), Len(DataInput) + 3) = "</" & DataInput & ">" Then
                                DataLine = RTrim(DataLine)
                                CheckData = True
                            Else
                                sInput = sFileReader.ReadLine
                                DataLine = DataLine & vbNewLine & sInput
                            End If
                        Loop
                        DataLine = Strings.Left(DataLine, Len(DataLine) - (Len(DataInput) + 3))
                        DataLine = Strings.Right(DataLine, Len(DataLine) - (Len(DataInput) + 2))

                        ' The date and end_date values are normalised to slashes. Time, duration,
                        ' recurrence and reminder values are kept as raw text.
                        If DataInput = "id" Then
                            EventIDArray.Add(DataLine)
                        ElseIf DataInput = "date" Then
                            Dim StrTemp As String
                            StrTemp = Trim(DataLine)
                            StrTemp = Replace(StrTemp, ".", "/")
                            StrTemp = Replace(StrTemp, "-", "/")
                            EventDateArray.Add(StrTemp)
                        ElseIf DataInput = "time" Then
                            EventTimeArray.Add(DataLine)
                        ElseIf DataInput = "duration" Then
                            EventDurationArray.Add(DataLine)
                        ElseIf DataInput = "desc" Then
                            EventDescriptionArray.Add(DataLine)
                        ElseIf DataInput = "type" Then
                            EventTypeArray.Add(DataLine)
                        ElseIf DataInput = "recurrence" Then
                            ' Recurrence, exceptions, parent ID and repeat fields are stored as
                            ' plain strings, with no parsing here.
                            EventRecurrenceArray.Add(DataLine)
                        ElseIf DataInput = "exceptions" Then
                            EventExceptionsArray.Add(DataLine)
                        ElseIf DataInput = "parent_id" Then
                            EventParentIDArray.Add(DataLine)
                        ElseIf DataInput = "same_date" Then
                            EventSameDateArray.Add(DataLine)
                        ElseIf DataInput = "repeat_number" Then
                            EventRepeatNumberArray.Add(DataLine)
                        ElseIf DataInput = "repeat_day" Then
                            EventRepeatDayArray.Add(DataLine)
                        ElseIf DataInput = "repeat_daily" Then
                            EventRepeatDailyArray.Add(DataLine)
                        ElseIf DataInput = "end" Then
                            EventEndArray.Add(DataLine)
                        ElseIf DataInput = "end_date" Then
                            Dim StrTemp As String
                            StrTemp = Trim(DataLine)
                            StrTemp = Replace(StrTemp, ".", "/")
                            StrTemp = Replace(StrTemp, "-", "/")
                            EventEndDateArray.Add(StrTemp)
                        ElseIf DataInput = "reminder" Then
                            EventReminderArray.Add(DataLine)
                        ElseIf DataInput = "reminder_time" Then
                            EventReminderTimeArray.Add(DataLine)
                        ElseIf DataInput = "reminder_alarm" Then
                            EventReminderAlarmArray.Add(DataLine)
                        ElseIf DataInput = "reminder_list" Then
                            EventReminderListArray.Add(DataLine)
                        ElseIf DataInput = "reminder_currentday" Then
                            EventReminderCurrentDayArray.Add(DataLine)
                        ElseIf DataInput = "reminder_nextday" Then
                            EventReminderNextDayArray.Add(DataLine)
                        ElseIf DataInput = "reminder_nextalarm" Then
                            EventReminderNextAlarmArray.Add(DataLine)
                        ElseIf DataInput = "notes" Then
                            EventNotesArray.Add(DataLine)
                        End If
                    End If
                End If
            Loop
            sFileReader.Close()
        Else
            sFileReader.Close()
        End If
    End Sub

    ''' <summary>
    ''' Empties only the assignment lists, so that each term's file starts with no records left from
    ''' the previous one.
    ''' </summary>
    Private Sub ClearAssignmentCollections()

        AssignmentIDArray.Clear()
        AssignmentClassLinkArray.Clear()
        AssignmentDateArray.Clear()
        AssignmentTypeArray.Clear()
        AssignmentPriorityArray.Clear()
        AssignmentEstTimeArray.Clear()
        AssignmentTimeLeftArray.Clear()
        AssignmentPercentCompleteArray.Clear()
        AssignmentDescriptionArray.Clear()
        AssignmentDoneArray.Clear()
        AssignmentScoreArray.Clear()
        AssignmentTotalArray.Clear()
        AssignmentGradeArray.Clear()
        AssignmentReminderArray.Clear()
        AssignmentReminderDateArray.Clear()
        AssignmentReminderTimeArray.Clear()
        AssignmentReminderAlarmArray.Clear()
        AssignmentReminderListArray.Clear()
        AssignmentNotesArray.Clear()
        AssignmentNewClassLinkArray.Clear()
        AssignmentNewTermLinkArray.Clear()
    End Sub

    ''' <summary>
    ''' Empties every collection on the form, so a later parse starts with no records from an
    ''' earlier run.
    ''' </summary>
    Private Sub ClearCollections()
        AssignmentIDArray.Clear()
        AssignmentClassLinkArray.Clear()
        AssignmentDateArray.Clear()
        AssignmentTypeArray.Clear()
        AssignmentPriorityArray.Clear()
        AssignmentEstTimeArray.Clear()
        AssignmentTimeLeftArray.Clear()
        AssignmentPercentCompleteArray.Clear()
        AssignmentDescriptionArray.Clear()
        AssignmentDoneArray.Clear()
        AssignmentScoreArray.Clear()
        AssignmentTotalArray.Clear()
        AssignmentGradeArray.Clear()
        AssignmentReminderArray.Clear()
        AssignmentReminderDateArray.Clear()
        AssignmentReminderTimeArray.Clear()
        AssignmentReminderAlarmArray.Clear()
        AssignmentReminderListArray.Clear()
        AssignmentNotesArray.Clear()
        AssignmentNewClassLinkArray.Clear()
        AssignmentNewTermLinkArray.Clear()

        TermIDArray.Clear()
        TermNameArray.Clear()
        TermStartArray.Clear()
        TermEndArray.Clear()
        TermNewIDArray.Clear()

        ClassIDArray.Clear()
        ClassTermLinkArray.Clear()
        ClassNameArray.Clear()
        ClassCreditsArray.Clear()
        ClassForeColorArray.Clear()
        ClassBackColorArray.Clear()
        ClassNotesArray.Clear()
        ClassNewIDArray.Clear()
        ClassNewTermLinkArray.Clear()
        ClassLabelArray.Clear()

        TaskIDArray.Clear()
        TaskDescriptionArray.Clear()
        TaskDateExistsArray.Clear()
        TaskDateArray.Clear()
        TaskTypeArray.Clear()
        TaskPriorityArray.Clear()
        TaskPercentCompleteArray.Clear()
        TaskDoneArray.Clear()
        TaskReminderArray.Clear()
        TaskReminderDateArray.Clear()
        TaskReminderTimeArray.Clear()
        TaskReminderAlarmArray.Clear()
        TaskReminderListArray.Clear()
        TaskNotesArray.Clear()

        EventIDArray.Clear()
        EventDateArray.Clear()
        EventTimeArray.Clear()
        EventDurationArray.Clear()
        EventDescriptionArray.Clear()
        EventTypeArray.Clear()
        EventReminderArray.Clear()
        EventReminderTimeArray.Clear()
        EventReminderAlarmArray.Clear()
        EventReminderListArray.Clear()
        EventReminderCurrentDayArray.Clear()
        EventReminderNextDayArray.Clear()
        EventReminderNextAlarmArray.Clear()
        EventExceptionsArray.Clear()
        EventParentIDArray.Clear()
        EventRecurrenceArray.Clear()
        EventSameDateArray.Clear()
        EventRepeatNumberArray.Clear()
        EventRepeatDayArray.Clear()
        EventRepeatDailyArray.Clear()
        EventEndArray.Clear()
        EventEndDateArray.Clear()
        EventNotesArray.Clear()

    End Sub

    ''' <summary>
    ''' Closes the form. Data already written stays in the database.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Me.Close()
    End Sub
End Class
