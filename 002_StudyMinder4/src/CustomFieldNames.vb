''' <summary>
''' The custom-field names that FormReminders reads: each is the name under which the storage maps
''' its Schedule column (FormMain's InitializeComponent), taken by the same GetString call.
''' </summary>
Friend NotInheritable Class CustomFieldNames
    Friend NotInheritable Class ScheduleColumns
        ''' <summary>The item's kind (0 to 4), which picks its image.</summary>
        Friend Shared ReadOnly Kind As String = App.ResourceStrings.GetString(1502)
        ''' <summary>On a series: the last occurrence index whose alert was kept (-1 for none).</summary>
        Friend Shared ReadOnly colParentMax As String = App.ResourceStrings.GetString(1675)
        ''' <summary>1 while the item's reminder is set, 0 once it is dismissed.</summary>
        Friend Shared ReadOnly ReminderSet As String = App.ResourceStrings.GetString(1756)
    End Class
End Class
