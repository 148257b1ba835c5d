Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Utils
Imports System.Text
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler.Native
Imports DevExpress.XtraScheduler
Imports DevExpress.Data.Utils
Imports System.Data.SqlServerCe
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraPrinting
Imports System.Drawing
Imports System.Linq
Imports App

Partial Public NotInheritable Class FormMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Class Variables "

    ' Application Fields

    ' Form Controls

#End Region

#Region " Startup Routines "

    ' Study time check
    Private Shared Function IsStudyTimeAppointment(ByVal apt As Appointment) As Boolean
        ' True only when the appointment's custom field, looked up by a resource-string key,
        ' equals 1.
        If apt.CustomFields(ResourceStrings.GetString(1502)) = 1 Then
            Return True
        End If
        Return False
    End Function

    ' Daily Quote Routine
    Private Sub LoadQuotes()
        ' QuotationsFile holds the path of the quotations file
        Dim QuotationsFile As String = Me.QuotesFilePath
        ' Starting index and last-refresh date come from saved settings, so the rotation carries
        ' on from the previous run.
        _currentIndex = AppConfig.Settings.QuoteNumber
        _lastRefresh = AppConfig.Settings.QuoteDate

        ' plain text file with entries separated by a marker line
        Try
            ' Using disposes the reader even when a read throws and control jumps to the Catch
            ' block.
            Using MyReader As New System.IO.StreamReader(QuotationsFile)
                Dim myLine As String = ""
                Dim myString As String = ""
                ' Peek returns -1 at end of stream, so the loop reads every line once.
                Do While MyReader.Peek >= 0
                    myLine = MyReader.ReadLine()
                    ' A trimmed line equal to the marker closes the current entry. Text after the
                    ' last marker is never added, because entries are only stored here.
                    If Trim(myLine) = ResourceStrings.GetString(74314) Then
                        _quoteList.Add(myString, Nothing, Nothing, Nothing)
                        myString = ""
                    Else
                        ' Lines are joined with a separator string; for example, lines "A" and "B"
                        ' followed by the marker produce the entry "A" + separator + "B" +
                        ' separator.
                        myString = myString & myLine & ResourceStrings.GetString(74317)
                    End If
                Loop
                MyReader.Close()
            End Using
        Catch ex As Exception
            ' On any read error two fallback entries are appended. Entries read before the error
            ' stay in the list ahead of them.
            _quoteList.Add(ResourceStrings.GetString(69486), Nothing, Nothing, Nothing)
            _quoteList.Add(ResourceStrings.GetString(74322), Nothing, Nothing, Nothing)
        End Try

        ' advance quotation number on a new day
        If DateDiff(DateInterval.Day, Now.Date, _lastRefresh) <> 0 Then
            _currentIndex = _currentIndex + 1
        End If

        ' check current number against count
        If _currentIndex > _quoteList.Count Or _currentIndex < 1 Then
            _currentIndex = 1
        End If

        ' apply daily quotation
        QuoteMemo.Text = _quoteList.Item(_currentIndex).ToString()
        ' Clears any selection so the newly set text is not shown highlighted.
        QuoteMemo.DeselectAll()
    End Sub

#End Region

#Region " Resource Routine "

    'Navigation sub routine
    Private Sub OnNavigationItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AlertsButton.ItemClick
        ' When the hint equals the resource string, nothing changes. Otherwise only the third
        ' group is left expanded.
        If AlertsButton.Hint <> ResourceStrings.GetString(71694) Then
            NavGroupFirst.Expanded = False
            NavGroupThird.Expanded = True
            NavGroupSecond.Expanded = False
            NavGroupFourth.Expanded = False
            QuoteNavGroup.Expanded = False
        End If
    End Sub
    ''' <summary>
    ''' The hot-flat border on hover and the plain border on leave show the label can be clicked.
    ''' </summary>
    Private Sub HighlightPreviousQuoteLabel(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviousQuoteLabel.MouseEnter
        Me.PreviousQuoteLabel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
    End Sub
    Private Sub ClearPreviousQuoteHighlight(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviousQuoteLabel.MouseLeave
        Me.PreviousQuoteLabel.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    End Sub

#End Region

#Region " Dialog Routines "

    ' About dialog
    Private Sub ShowAboutDialog(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutLabel.Click
        ' All four message handlers reuse the one FormAlert from MyShortcuts.Forms. Each sets
        ' caption, title, icon and text before showing it, so nothing from an earlier message
        ' carries over.
        MyShortcuts.Forms.FormAlert.Text = ResourceStrings.GetString(3216)
        MyShortcuts.Forms.FormAlert.LabelAlertDescription.Text = ResourceStrings.GetString(71745)
        MyShortcuts.Forms.FormAlert.LabelIcon.Appearance.Image = AppointmentImages.Images(12)
        ' The message is built by alternating resource fragments with the contact fields in name,
        ' phone, email order.
        MyShortcuts.Forms.FormAlert.MemoEditAlert.Text = ResourceStrings.GetString(71808) & _contactName & ResourceStrings.GetString(71938) & _contactPhone & ResourceStrings.GetString(72003) & _contactEmail & ResourceStrings.GetString(72038)
        MyShortcuts.Forms.FormAlert.ShowDialog()
    End Sub

    ' Registration dialog
    Private Sub ShowRegistrationDialog(ByVal sender As Object, ByVal e As System.EventArgs) Handles RegistrationLabel.Click
        MyShortcuts.Forms.FormAlert.Text = ResourceStrings.GetString(3216)
        MyShortcuts.Forms.FormAlert.LabelAlertDescription.Text = ResourceStrings.GetString(3154)
        MyShortcuts.Forms.FormAlert.LabelIcon.Appearance.Image = AppointmentImages.Images(11)
        MyShortcuts.Forms.FormAlert.MemoEditAlert.Text = ResourceStrings.GetString(72628)
        Dim result As DialogResult = MyShortcuts.Forms.FormAlert.ShowDialog()
    End Sub

    ' Upgrade dialog
    Private Sub ShowUpgradeDialog(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpgradeLabel.Click
        MyShortcuts.Forms.FormAlert.Text = ResourceStrings.GetString(3216)
        MyShortcuts.Forms.FormAlert.LabelAlertDescription.Text = ResourceStrings.GetString(61727)
        MyShortcuts.Forms.FormAlert.LabelIcon.Appearance.Image = AppointmentImages.Images(11)
        MyShortcuts.Forms.FormAlert.MemoEditAlert.Text = ResourceStrings.GetString(73062)
        Dim result As DialogResult = MyShortcuts.Forms.FormAlert.ShowDialog()
    End Sub

    ' Purchase dialog
    Private Sub ShowPurchaseDialog(ByVal sender As Object, ByVal e As System.EventArgs) Handles PurchaseLabel.Click
        MyShortcuts.Forms.FormAlert.Text = ResourceStrings.GetString(3216)
        MyShortcuts.Forms.FormAlert.LabelAlertDescription.Text = ResourceStrings.GetString(61528)
        MyShortcuts.Forms.FormAlert.LabelIcon.Appearance.Image = AppointmentImages.Images(1)
        MyShortcuts.Forms.FormAlert.MemoEditAlert.Text = ResourceStrings.GetString(73432)
        Dim result As DialogResult = MyShortcuts.Forms.FormAlert.ShowDialog()
    End Sub

    ' Settings dialog
    Private Sub ShowSettingsDialog(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SettingsButton.ItemClick
        ' Shown modally; the handler waits until the dialog closes.
        MyShortcuts.Forms.FormColors.ShowDialog()
    End Sub

    ' Options dialog
    Private Sub ShowOptionsAndReload(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles OptionsButton.ItemClick
        MyShortcuts.Forms.FormOptions.ShowDialog()
        ' Runs after the options dialog closes, whatever button closed it, so a changed first day
        ' of the week shows in the scheduler right away.
        ApplyFirstDayOfWeek()
    End Sub

    ' Credits dialog
    Private Sub ShowCreditsDialog(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AboutMenuButton.ItemClick
        MyShortcuts.Forms.FormAbout.ShowDialog()
    End Sub

#End Region

#Region " Forms Events "

    ' Quotation navigation
    Private Sub ShowPreviousQuote(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreviousQuoteLabel.Click
        ' Stepping back from 1 wraps to the last entry. With 3 entries, 1 becomes 3.
        _currentIndex = _currentIndex - 1
        If _currentIndex < 1 Then
            _currentIndex = _quoteList.Count
        End If
        QuoteMemo.Text = _quoteList.Item(_currentIndex).ToString()
        QuoteMemo.DeselectAll()
    End Sub
    Private Sub ShowNextQuote(ByVal sender As Object, ByVal e As System.EventArgs) Handles HoverLabelThird.Click
        ' Stepping past the last entry wraps to the first. With 3 entries, 3 becomes 1.
        _currentIndex = _currentIndex + 1
        If _currentIndex > _quoteList.Count Then
            _currentIndex = 1
        End If
        QuoteMemo.Text = _quoteList.Item(_currentIndex).ToString()
        QuoteMemo.DeselectAll()
    End Sub

    ' Next-quote label highlight
    Private Sub HighlightNextQuoteLabel(ByVal sender As Object, ByVal e As System.EventArgs) Handles HoverLabelThird.MouseEnter
        Me.HoverLabelThird.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
    End Sub
    Private Sub ClearNextQuoteHighlight(ByVal sender As Object, ByVal e As System.EventArgs) Handles HoverLabelThird.MouseLeave
        Me.HoverLabelThird.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    End Sub

    ' Print preview of the current view
    Private Sub PrintSelectedGrid(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintButton.ItemClick
        ' Two command values preview MainGrid and a third previews ListGrid. Any other
        ' value, including Nothing, falls through to the scheduler.
        If _pendingCommand = ResourceStrings.GetString(57245) Or _pendingCommand = ResourceStrings.GetString(63957) Then
            MainGrid.ShowPrintPreview()
        ElseIf _pendingCommand = ResourceStrings.GetString(70420) Then
            ListGrid.ShowPrintPreview()
        Else
            Scheduler.ShowPrintPreview()
        End If
    End Sub

    ' Quit Application Routine
    Private Sub ExitApplication(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExitMenuButton.ItemClick
        ' Close raises the form's closing events rather than ending the process directly.
        Me.Close()
    End Sub

#End Region

#Region " Forms Elements "

    ' View Explorer Folder
    Private Sub OpenAppDataFolder(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DataFolderButton.ItemClick
        ' Passing the roaming application-data path to Process.Start lets the shell open the
        ' folder. No Try block surrounds it, so a failure propagates out of the handler.
        Process.Start(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))
    End Sub
    Private Sub OpenAppDataFolderFromMenu(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DataFolderMenuButton.ItemClick
        ' Same action as the toolbar button, reached from the menu.
        Process.Start(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))
    End Sub

    ' View Project Folder
    Private Sub OpenProjectFolder(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles HelpFileButton.ItemClick
        ' Caption for the message box shown if the folder cannot be opened.
        Dim caption As String = ResourceStrings.GetString(35784)
        Try
            ' The target path is the application directory with a resource-string suffix appended.
            ' Any exception from Process.Start is turned into an information box instead of being
            ' thrown.
            Process.Start(MyShortcuts.Application.Info.DirectoryPath & ResourceStrings.GetString(74373))
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(74414), caption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

    ' View Website
    Private Sub OpenWebsite(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles VideoHelpButton.ItemClick
        Dim caption As String = ResourceStrings.GetString(35784)
        Try
            ' The shell opens this resource string with its default handler; failures are caught
            ' and reported with a message box, as in OpenProjectFolder.
            Process.Start(ResourceStrings.GetString(74519))
        Catch ex As Exception
            MessageBox.Show(ResourceStrings.GetString(74624), caption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End Try
    End Sub

#End Region

End Class
