''' <summary>
''' The custom-field names FormReminders reads as m.c.*: each is the name under which the storage
''' maps its Schedule column (FormMain's InitializeComponent), taken by the same GetString call.
''' </summary>
Friend NotInheritable Class m
    Friend NotInheritable Class c
        ''' <summary>The item's kind (0 to 4), which picks its image.</summary>
        Friend Shared ReadOnly colLabelID As String = App.ResourceStrings.GetString(1502)
        ''' <summary>On a series: the last occurrence index whose alert was kept (-1 for none).</summary>
        Friend Shared ReadOnly colParentMax As String = App.ResourceStrings.GetString(1675)
        ''' <summary>1 while the item's reminder is set, 0 once it is dismissed.</summary>
        Friend Shared ReadOnly colIndex As String = App.ResourceStrings.GetString(1756)
    End Class
End Class
