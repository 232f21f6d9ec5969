Imports System
Imports Microsoft.Win32
Imports System.Security
Imports System.Threading

Partial Public Class Start
    Inherits System.Windows.Forms.Form

#Region "Misc Functions"

    'the quote of the day works by the week of the year. There should be 53 weeks, so once a week, it changes. I could have done something different, but I figured this is the most clean solution.
    Private Function load_quote_of_the_day_helper(ByVal max As Integer) As Integer
        'firstly, get the week of the year
        Dim weeksIntoYear As Integer = DatePart(DateInterval.WeekOfYear, DateTime.Now, FirstDayOfWeek.Monday, FirstWeekOfYear.System)
        ' DatePart counts weeks from 1, so this makes the first week 0 and its quote range start
        ' at index 0. For example, with max 530 the increment is 10, and in the third week this
        ' value is 2, so the range starts at 20. Random.Next leaves out its upper bound, so that
        ' week draws from 20 to 29.
        weeksIntoYear = weeksIntoYear - 1
        'there should be 53 weeks in a year, so get the least common denominator
        Dim increment As Integer = CInt(Int(max / 53))
        'create a random object
        Dim r As New Random()
        'now my number generator should look something like 5 for the first interval, 7 for the second, so for the 3rd week, the number should be 12. Just generate a random number between those two.
        Return r.Next(Int(weeksIntoYear * increment), Int(weeksIntoYear * increment + increment))
    End Function

#End Region

End Class
