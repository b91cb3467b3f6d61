' Form1's jobs, each test creating and showing the month window itself. Expected days come from
' DateTime.
Public Class Form1Tests

    Private Shared Function Cell(Form As Calender.Form1, Index As Integer) As String
        ' Cells are read row by row, seven to a row, so index 10 is row 1, column 3.
        Return CStr(Form.DataGridView1.Rows(Index \ 7).Cells(Index Mod 7).Value)
    End Function

    Private Shared Function Days(Form As Calender.Form1) As List(Of String)
        Dim Result As New List(Of String)
        ' 42 cells cover six rows, enough for a 31-day month that starts on Saturday (6 + 31 =
        ' 37).
        For Index As Integer = 0 To 41
            Result.Add(Cell(Form, Index))
        Next
        Return Result
    End Function

    <Fact>
    Public Sub OpensOnThisMonth()
        Using Form As New Calender.Form1
            Form.Show()
            Dim Today As DateTime = DateTime.Now
            Assert.Equal(11, Form.cbo_year.Items.Count)
            Assert.Equal((Today.Year - 5).ToString(), Form.cbo_year.Items(0))
            Assert.Equal((Today.Year + 5).ToString(), Form.cbo_year.Items(10))
            Assert.Equal(Enumerable.Range(1, 12).Select(Function(m) m.ToString()), Form.cbo_month.Items.Cast(Of String)())
            Assert.Equal({Today.ToString("yyyy"), Today.ToString("MM"), Today.ToString("dd")},
                         {Form.today_year.Text, Form.today_month.Text, Form.today_day.Text})
            Assert.Equal(7, Form.DataGridView1.ColumnCount)
            Assert.Equal({"日", "月", "火", "水", "木", "金", "土"},
                         Form.DataGridView1.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText))
            ' The grid's first column is Sunday, so DayOfWeek (Sunday = 0) is used directly as the
            ' column of day 1 in row 0, unlike the 1-based DayArray.
            Assert.Equal("1", Cell(Form, CInt(New DateTime(Today.Year, Today.Month, 1).DayOfWeek)))
            Assert.StartsWith("ver.", Form.txt_ver.Text)
        End Using
    End Sub

    <Fact>
    Public Sub YearAndMonthBoxesRebuildTheGrid()
        Dim ThisYear As Integer = DateTime.Now.Year
        ' Any 11 consecutive years hold at least one leap year and one common year, so neither
        ' First call can fail.
        Dim LeapYear As Integer = Enumerable.Range(ThisYear - 5, 11).First(Function(y) DateTime.IsLeapYear(y))
        Dim CommonYear As Integer = Enumerable.Range(ThisYear - 5, 11).First(Function(y) Not DateTime.IsLeapYear(y))
        Using Form As New Calender.Form1
            Form.Show()
            Form.cbo_year.SelectedItem = LeapYear.ToString()
            Form.cbo_month.SelectedItem = "1"
            Dim First As Integer = CInt(New DateTime(LeapYear, 1, 1).DayOfWeek)
            Assert.Equal("1", Cell(Form, First))
            ' Day n of the month sits at the first day's offset plus n - 1, so the 31st is at
            ' First + 30.
            Assert.Equal("31", Cell(Form, First + 30))

            Form.cbo_month.SelectedItem = "2"
            ' 29 February falls on the same weekday as 1 February, 28 days earlier, so its offset
            ' plus 28 is the cell of day 29.
            Assert.Equal("29", Cell(Form, CInt(New DateTime(LeapYear, 2, 29).DayOfWeek) + 28))
            Assert.DoesNotContain("30", Days(Form))
            Assert.DoesNotContain("31", Days(Form))

            ' Only the year changes here while the month stays at 2, so the year box alone must
            ' trigger the rebuild.
            Form.cbo_year.SelectedItem = CommonYear.ToString()
            Assert.Equal("1", Cell(Form, CInt(New DateTime(CommonYear, 2, 1).DayOfWeek)))
            Assert.DoesNotContain("29", Days(Form))

            ' Typed text that is no year, or no month from 1 to 12, leaves the grid as it was.
            Dim Shown As List(Of String) = Days(Form)
            Form.cbo_year.Text = "abc"
            ' Month 3 is chosen while the year text is "abc", and the leap year is chosen again
            ' while the month text is "13", so each box's handler must check both boxes before
            ' redrawing.
            Form.cbo_month.SelectedItem = "3"
            Form.cbo_month.Text = "13"
            Form.cbo_year.SelectedItem = LeapYear.ToString()
            Assert.Equal(Shown, Days(Form))
        End Using
    End Sub

    <Fact>
    Public Sub TodayButtonFillsTodaysDate()
        Using Form As New Calender.Form1
            Form.Show()
            ' Clearing the fields first shows that the click fills them, rather than the values
            ' left from opening the form.
            Form.today_year.Text = ""
            Form.today_month.Text = ""
            Form.today_day.Text = ""
            Form.btn_today.PerformClick()
            Dim Today As DateTime = DateTime.Now
            Assert.Equal({Today.ToString("yyyy"), Today.ToString("MM"), Today.ToString("dd")},
                         {Form.today_year.Text, Form.today_month.Text, Form.today_day.Text})
        End Using
    End Sub

End Class
