' Maintenance dialog for the local SQL Server Compact database file kept in the user's application
' data folder. On load it shows that file's full path and byte size. Verify and Compact each open
' an SqlCeEngine from the saved connection string. After a repair or a compact they call
' GetSizeandLocation again to refresh the shown size. Backup skips the engine and copies the file
' by path to a timestamped name in the same folder.
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe

Public Class FormDatabaseUtility

    Dim ConnString As New SqlConnection 'the SQL connection object

    '---------------------------
    Private Sub FormDatabaseUtility_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'set the data directory so that settings go to the right place
        AppDomain.CurrentDomain.SetData("DataDirectory", Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\QuadeVik\StudyMinder4")

        GetSizeandLocation()
    End Sub

    '---------------------------
    Private Sub GetSizeandLocation()
        'Obtains the size and location of the database file

        Dim strDBFileName As String
        Dim objThisFile As System.IO.FileInfo

        Try

            ' This path is built the same way in ButtonBackup_Click, so both always point at the
            ' same file.
            strDBFileName = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\QuadeVik\StudyMinder4\" & "studyminder_data.sdf"

            'check that database file exists
            If My.Computer.FileSystem.FileExists(strDBFileName) = False Then
                ' When the file is missing, both labels read Unknown and the method returns before
                ' reading any file info.
                LabelSize.Text = "Unknown"
                LabelLoc.Text = "Unknown"
                MessageBox.Show("Cannot find database file.", "StudyMinder Database", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                'get info
                objThisFile = My.Computer.FileSystem.GetFileInfo(strDBFileName)

                'population the textboxes
                LabelLoc.Text = strDBFileName
                ' Zero decimals with digit grouping, so a length of 1234567 bytes shows as
                ' 1,234,567, with the separator taken from the current culture.
                LabelSize.Text = FormatNumber(objThisFile.Length, 0, TriState.False, , TriState.True)
            End If

        Finally

        End Try
    End Sub

    '---------------------------
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Me.Close()
    End Sub


    '---------------------------
    Private Sub ButtonVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonVerify.Click

        Dim ceEngine As New SqlCeEngine(My.Settings.studyminder_dataConnectionString)

        'verify DB
        If ceEngine.Verify() = False Then

            ' Cancel leaves the file untouched and goes straight to disposing the engine.
            Dim answer As DialogResult = MessageBox.Show("Database is corrupted. Click OK to attempt repair." & vbCrLf & vbCrLf & _
                            "Note that unreadable records will be removed from the database file.", "StudyMinder Database", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)
            If answer = DialogResult.OK Then
                'user wants to try to repair

                'Repair DB
                ButtonVerify.Enabled = False
                ' DeleteCorruptedRows drops rows that cannot be read, as the prompt above warns.
                ceEngine.Repair(Nothing, RepairOption.DeleteCorruptedRows)
                ButtonVerify.Enabled = True
                MessageBox.Show("Repair complete.", "StudyMinder Database", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                ' A repair that removes rows can change the file size, so the labels are
                ' refreshed.
                GetSizeandLocation()

            End If
        Else
            'db is OK
            MessageBox.Show("Database file is OK.", "StudyMinder Database", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
        ' Reached on every path through the verify branches, so the engine is released whether or
        ' not a repair ran.
        ceEngine.Dispose()


    End Sub

    '---------------------------
    Private Sub ButtonCompact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCompact.Click

        'compact
        Dim ceEngine As New SqlCeEngine(My.Settings.studyminder_dataConnectionString)
        ' Shrink reclaims unused space inside the file itself, so the size shown afterwards is
        ' usually smaller.
        ceEngine.Shrink()
        ceEngine.Dispose()
        ButtonCompact.Enabled = False
        MessageBox.Show("Compact complete.", "StudyMinder Database", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        ButtonCompact.Enabled = True
        GetSizeandLocation()

    End Sub

    '---------------------------
    Private Sub ButtonBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBackup.Click

        ' Assigning Now to a String uses the current culture's date and time format, which can
        ' include characters not allowed in file names.
        Dim strThisTime As String = Now

        'strip out funny characters
        strThisTime = Replace(strThisTime, ":", "_")
        strThisTime = Replace(strThisTime, "/", "_")
        ' After these replacements the text can be used inside the backup file name.
        strThisTime = Replace(strThisTime, " ", "_")

        Try

            'create backup database
            Dim strBackupName As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\QuadeVik\StudyMinder4\" & "studyminder_data_BACKUP_" & strThisTime & ".sdf"
            Dim strDBName As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\QuadeVik\StudyMinder4\" & "studyminder_data.sdf"

            ' With overwrite set to False, the copy throws if a backup with the same name already
            ' exists, such as two clicks within the same second.
            My.Computer.FileSystem.CopyFile(strDBName, strBackupName, False)

            MessageBox.Show("Backup file created." & vbCrLf & vbCrLf & "To use the backup file, rename it to 'studyminder_data.sdf'.", "StudyMinder Database", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

        Finally

        End Try

    End Sub
End Class
