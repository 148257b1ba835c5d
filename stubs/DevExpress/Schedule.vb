' Plain stand-in for DevExpress (which no registry serves), built on System.Windows.Forms: work days,
' holidays and the loader of an Outlook holidays file (.hol: "[Location] count" lines, each followed by
' "Name,yyyy/mm/dd" lines).
Imports System.Globalization
Imports System.IO
Imports DevExpress.XtraScheduler

Namespace DevExpress.Schedule

    ''' <summary>
    ''' Empty here, so a WorkDay has no members of its own; the library's WorkDay is an abstract
    ''' base that declares members such as IsWorkDay and Type.
    ''' </summary>
    Public Class WorkDay
    End Class

    Public Class KnownDateDay
        Inherits WorkDay

        Public Sub New([date] As Date, displayName As String)
            Me.Date = [date]
            Me.DisplayName = displayName
        End Sub

        Public ReadOnly Property [Date] As Date
        Public ReadOnly Property DisplayName As String
    End Class

    Public Class Holiday
        Inherits KnownDateDay

        Public Sub New([date] As Date, displayName As String, location As String)
            MyBase.New([date], displayName)
            Me.Location = location
        End Sub

        Public ReadOnly Property Location As String
    End Class

    Public Class OutlookHolidaysLoader
        Public Function FromFile(fileName As String) As HolidayBaseCollection
            Dim result As New HolidayBaseCollection
            Dim location = ""
            For Each line In File.ReadAllLines(fileName)
                Dim text = line.Trim()
                If text.StartsWith("[") Then
                    location = text.Substring(1).Split("]"c)(0).Trim()
                ElseIf text.Contains(",") Then
                    Dim comma = text.LastIndexOf(","c)
                    Dim day As Date
                    If Date.TryParseExact(text.Substring(comma + 1).Trim(), "yyyy/M/d", CultureInfo.InvariantCulture, DateTimeStyles.None, day) Then
                        result.Add(New Holiday(day, text.Substring(0, comma).Trim(), location))
                    End If
                End If
            Next
            Return result
        End Function
    End Class

End Namespace
