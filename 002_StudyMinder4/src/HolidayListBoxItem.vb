Imports DevExpress.Schedule

Public NotInheritable Class HolidayListBoxItem

    ''' <summary>
    ''' Set only by the constructor, so the item keeps the holiday it was built with.
    ''' </summary>
    Dim m_holiday As Holiday

    Public Sub New(holiday As Holiday)
        m_holiday = holiday
    End Sub

    Public ReadOnly Property Holiday() As Holiday
        Get
            Return m_holiday
        End Get
    End Property

    Public ReadOnly Property DisplayText() As String
        Get
            ' The date follows the current culture's short format.
            Return String.Format(App.ResourceStrings.GetString(75946), m_holiday.DisplayName, m_holiday.Location, m_holiday.Date.ToShortDateString())
        End Get
    End Property
End Class
