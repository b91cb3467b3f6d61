' mod_calender's date rules, checked against DateTime.
Public Class CalenderRulesTests

    <Fact>
    Public Sub DateRules()
        ' 2000 is a leap century, 1900 is a common century, and 2024 and 2023 are an ordinary leap
        ' year and an ordinary common year.
        For Each Year As Integer In {2000, 2024, 1900, 2023}
            Calender.CalenderArraySave(Year, 2)
            ' DayOfWeek counts Sunday as 0, so adding 1 gives the 1-based slot; 2024-02-01 is a
            ' Thursday (4), so DayArray(5) must hold "1".
            Dim First As Integer = CInt(New DateTime(Year, 2, 1).DayOfWeek) + 1
            Assert.Equal("1", Calender.DayArray(First))
            Assert.Equal(DateTime.IsLeapYear(Year), Calender.DayArray.Contains("29"))
        Next

        Assert.Equal("日", Calender.Yo(1))
        Assert.Equal("土", Calender.Yo(7))
        ' An index outside 1 to 7 yields an empty string rather than an exception.
        Assert.Equal("", Calender.Yo(-1))

        Dim Day As New DateTime(2016, 2, 14)
        Assert.Equal("日", Calender.YobiJP(Day))
        Assert.Equal("2016年02月14日", Calender.ViewDayJPN(Day))
        Assert.Equal(New DateTime(2024, 2, 1), Calender.MonthFirstDay(New DateTime(2024, 2, 17)))
        Assert.Equal(New DateTime(2024, 2, 29), Calender.MonthLastDay(New DateTime(2024, 2, 17)))
        Assert.Equal(1, Calender.WeekNumber(New DateTime(2023, 1, 1)))
        ' 2023-01-01 is a Sunday and the next day is already week 2, so weeks are counted as
        ' starting on Monday.
        Assert.Equal(2, Calender.WeekNumber(New DateTime(2023, 1, 2)))
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() Calender.FncDay(2023, 2, 30))
    End Sub

End Class
