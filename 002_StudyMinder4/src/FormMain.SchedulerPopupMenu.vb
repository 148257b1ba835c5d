Imports StudyMinder4.UIHelpers
Imports StudyMinder4.DatabaseHelpers
Imports DevExpress.Office.Utils
Imports DevExpress.RichEdit.Export
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Mask.Design
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraScheduler
Imports DevExpress.Data
Imports DevExpress.Data.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit



Partial Public NotInheritable Class FormMain
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Each block matches one menu Id, so at most one runs per call, and menus with any other Id
    ''' pass through unchanged.
    ''' </summary>
    Private Sub BuildSchedulerPopupMenu(sender As System.Object, e As DevExpress.XtraScheduler.PreparePopupMenuEventArgs) Handles Scheduler.PreparePopupMenu

        If (e.Menu.Id = SchedulerMenuItemId.DefaultMenu) Then
            e.Menu.RemoveMenuItem(SchedulerMenuItemId.NewAppointment)
            e.Menu.RemoveMenuItem(SchedulerMenuItemId.NewAllDayEvent)
            e.Menu.RemoveMenuItem(SchedulerMenuItemId.NewRecurringAppointment)
            e.Menu.RemoveMenuItem(SchedulerMenuItemId.NewRecurringEvent)

            ' Each entry is inserted at index 0, so the last one added ends up first: the menu
            ' reads New Assignment, New Study block, New Class, New Event, above the remaining
            ' built-in items. The cast assumes the menu is a DXSubMenuItem and throws otherwise.
            DirectCast(e.Menu, DXSubMenuItem).Items.Insert(0, New SchedulerMenuItem("New Event", New EventHandler(AddressOf MyNewEvent), AppointmentImages.Images.Item(6)))
            DirectCast(e.Menu, DXSubMenuItem).Items.Insert(0, New SchedulerMenuItem("New Class", New EventHandler(AddressOf MyNewClass), AppointmentImages.Images.Item(4)))
            DirectCast(e.Menu, DXSubMenuItem).Items.Insert(0, New SchedulerMenuItem("New Study block", New EventHandler(AddressOf MyNewStudyTime), AppointmentImages.Images.Item(5)))
            DirectCast(e.Menu, DXSubMenuItem).Items.Insert(0, New SchedulerMenuItem("New Assignment", New EventHandler(AddressOf MyNewAssignment), AppointmentImages.Images.Item(2)))

        End If

        If (e.Menu.Id = SchedulerMenuItemId.AppointmentMenu) Then
            e.Menu.RemoveMenuItem(SchedulerMenuItemId.DeleteAppointment)
            e.Menu.RemoveMenuItem(SchedulerMenuItemId.DeleteRecurringAppointment)

            ' This entry is added rather than inserted, so the custom delete entry sits at the
            ' bottom of the appointment menu.
            Dim dcm = DirectCast(e.Menu, DXSubMenuItem).Items.Add(New SchedulerMenuItem("Delete Event", New EventHandler(AddressOf MyDeleteEvent), AppointmentImages.Images.Item(7)))
        End If

        ' This block repeats the empty-cell changes, while leaving this menu's built-in delete
        ' items in place.
        If (e.Menu.Id = SchedulerMenuItemId.RecurringAppointmentMenu) Then
            e.Menu.RemoveMenuItem(SchedulerMenuItemId.NewAppointment)
            e.Menu.RemoveMenuItem(SchedulerMenuItemId.NewAllDayEvent)
            e.Menu.RemoveMenuItem(SchedulerMenuItemId.NewRecurringAppointment)
            e.Menu.RemoveMenuItem(SchedulerMenuItemId.NewRecurringEvent)

            DirectCast(e.Menu, DXSubMenuItem).Items.Insert(0, New SchedulerMenuItem("New Event", New EventHandler(AddressOf MyNewEvent), AppointmentImages.Images.Item(6)))
            DirectCast(e.Menu, DXSubMenuItem).Items.Insert(0, New SchedulerMenuItem("New Class", New EventHandler(AddressOf MyNewClass), AppointmentImages.Images.Item(4)))
            DirectCast(e.Menu, DXSubMenuItem).Items.Insert(0, New SchedulerMenuItem("New Study block", New EventHandler(AddressOf MyNewStudyTime), AppointmentImages.Images.Item(5)))
            DirectCast(e.Menu, DXSubMenuItem).Items.Insert(0, New SchedulerMenuItem("New Assignment", New EventHandler(AddressOf MyNewAssignment), AppointmentImages.Images.Item(2)))
        End If


    End Sub


End Class
