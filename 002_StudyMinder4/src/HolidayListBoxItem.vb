Imports DevExpress.Schedule

Public NotInheritable Class HolidayListBoxItem

    ''' <summary>
    ''' Set only by the constructor, so the item keeps the holiday it was built with.
    ''' </summary>
    Dim m_holiDay As Holiday

    Public Sub New(holiday_Renamed As Holiday)
        m_holiDay = holiday_Renamed
    End Sub

    Public ReadOnly Property Holiday() As Holiday
        Get
            Return m_holiDay
        End Get
    End Property

    Public ReadOnly Property DisplayText() As String
        Get
            ' Name and date come through a KnownDateDay cast, location directly from Holiday;
            ' the date follows the current culture's short format.
            Return String.Format(App.ResourceStrings.GetString(75946), CType(m_holiDay, KnownDateDay).DisplayName, m_holiDay.Location, CType(m_holiDay, KnownDateDay).Date.ToShortDateString())
        End Get
    End Property
End Class
