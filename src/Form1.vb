''' <summary>
''' Shows one month as a 7 by 6 grid of day numbers, with the year and month picked from two combo
''' boxes and today's date shown in three labels. The load handler fills the combo lists, builds the
''' grid and draws the current month. Either combo change parses both combos and calls
''' CalenderArraySave, which fills the shared module array DayArray. It then copies that array into
''' the grid. The array must be filled before each copy, because the grid reads only what the last
''' call left there.
''' </summary>
Public Class Form1

    '本日ボタン押下時
    Private Sub btn_today_Click(sender As Object, e As EventArgs) Handles btn_today.Click

        ' Fills the three labels with zero-padded parts of the current date, so March gives "03".
        today_year.Text = DateTime.Now.ToString("yyyy")
        today_month.Text = DateTime.Now.ToString("MM")
        today_day.Text = DateTime.Now.ToString("dd")

    End Sub

    'フォームロード時
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim i As Integer
        Dim YearW As Integer
        Dim MonthW As Integer
        ' Sets the window title to the Japanese word for calendar.
        Me.Text = "カレンダー"

        'バージョン表示
        txt_ver.Text = "ver." & Application.ProductVersion

        '初期値の設定
        cbo_year.Text = Year(Now)
        cbo_month.Text = Month(Now)

        '年コンボボックスワーク準備
        cbo_year.Items.Clear()

        ' Lists eleven years, from five before to five after the current year, as strings so that
        ' they match the Text set above.
        For i = Year(Now) - 5 To Year(Now) + 5
            cbo_year.Items.Add(i.ToString)
        Next i

        '月コンボボックスワーク準備
        cbo_month.Items.Clear()
        For i = 1 To 12
            cbo_month.Items.Add(i.ToString)
        Next i

        today_year.Text = DateTime.Now.ToString("yyyy")
        today_month.Text = DateTime.Now.ToString("MM")
        today_day.Text = DateTime.Now.ToString("dd")
        ' Parse is only reached with the numbers written from Year(Now) and Month(Now) just above,
        ' so the grid starts on the current month.
        YearW = Int32.Parse(cbo_year.Text)
        MonthW = Int32.Parse(cbo_month.Text)

        'カレンダモジュールの呼び出し。指定年月の配列の作成
        CalenderArraySave(YearW, MonthW)

        '表データの作成
        '   列数
        DataGridView1.ColumnCount = 7
        '   行数
        DataGridView1.RowCount = 6

        '表示前の準備
        DataGridView1.Columns(0).HeaderText = "日"
        ' The columns run from Sunday to Saturday. This matches the slot order that
        ' CalenderArraySave uses, where slot 1 is Sunday.
        DataGridView1.Columns(1).HeaderText = "月"
        DataGridView1.Columns(2).HeaderText = "火"
        DataGridView1.Columns(3).HeaderText = "水"
        DataGridView1.Columns(4).HeaderText = "木"
        DataGridView1.Columns(5).HeaderText = "金"
        DataGridView1.Columns(6).HeaderText = "土"

        ' Centres each weekday heading over its column.
        DataGridView1.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        '行の高さ
        DataGridView1.RowTemplate.Height = 30
        DataGridView1.RowTemplate.MinimumHeight = 30
        '行ヘッダー
        DataGridView1.RowHeadersVisible = False
        '列幅
        DataGridView1.RowHeadersWidth = 100
        ' Gives all seven day columns the same width of 40.
        DataGridView1.Columns(0).Width = 40
        DataGridView1.Columns(1).Width = 40
        DataGridView1.Columns(2).Width = 40
        DataGridView1.Columns(3).Width = 40
        DataGridView1.Columns(4).Width = 40
        DataGridView1.Columns(5).Width = 40
        DataGridView1.Columns(6).Width = 40
        Dim xx As Integer
        For xx = 0 To 5
            ' Blanks every cell of the 6 by 7 grid before the day numbers are copied in.
            DataGridView1.Rows(xx).Cells(0).Value = ""
            DataGridView1.Rows(xx).Cells(1).Value = ""
            DataGridView1.Rows(xx).Cells(2).Value = ""
            DataGridView1.Rows(xx).Cells(3).Value = ""
            DataGridView1.Rows(xx).Cells(4).Value = ""
            DataGridView1.Rows(xx).Cells(5).Value = ""
            DataGridView1.Rows(xx).Cells(6).Value = ""
        Next xx

        Dim ii As Integer
        ' Starts at 1 because DayArray slot 0 is never written. Each row takes the next seven
        ' slots, so row 5 ends on slot 42, the array's last index.
        ii = 1
        For xx = 0 To 5
            ' Cell (row xx, column c) gets slot 1 + 7*xx + c. For January 2024 the day count is
            ' 2024 + 505 - 20 + 5 = 2514, and 2514 mod 7 = 1. Day 1 therefore lands in slot 2,
            ' which is row 0, column 1 (Monday).
            DataGridView1.Rows(xx).Cells(0).Value = DayArray(ii)
            DataGridView1.Rows(xx).Cells(1).Value = DayArray(ii + 1)
            DataGridView1.Rows(xx).Cells(2).Value = DayArray(ii + 2)
            DataGridView1.Rows(xx).Cells(3).Value = DayArray(ii + 3)
            DataGridView1.Rows(xx).Cells(4).Value = DayArray(ii + 4)
            DataGridView1.Rows(xx).Cells(5).Value = DayArray(ii + 5)
            DataGridView1.Rows(xx).Cells(6).Value = DayArray(ii + 6)
            ii = ii + 7
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the month for the chosen year. Typed text that is no number, or a month outside 1
    ''' to 12, is ignored. It needs the six grid rows that Form1_Load creates.
    ''' </summary>
    Private Sub cbo_year_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_year.SelectedIndexChanged

        Dim YearW As Integer
        Dim MonthW As Integer
        ' TryParse guards against typed text. A year that fails to parse leaves the grid showing
        ' the previous month.
        If Not Int32.TryParse(cbo_year.Text, YearW) Then Exit Sub
        If Not Int32.TryParse(cbo_month.Text, MonthW) OrElse MonthW < 1 OrElse MonthW > 12 Then Exit Sub
        ' Refills DayArray for the new year and month before the grid is rewritten from it.
        CalenderArraySave(YearW, MonthW)

        For xx = 0 To 5
            DataGridView1.Rows(xx).Cells(0).Value = ""
            DataGridView1.Rows(xx).Cells(1).Value = ""
            DataGridView1.Rows(xx).Cells(2).Value = ""
            DataGridView1.Rows(xx).Cells(3).Value = ""
            DataGridView1.Rows(xx).Cells(4).Value = ""
            DataGridView1.Rows(xx).Cells(5).Value = ""
            DataGridView1.Rows(xx).Cells(6).Value = ""
        Next xx

        Dim ii As Integer
        ii = 1
        For xx = 0 To 5
            DataGridView1.Rows(xx).Cells(0).Value = DayArray(ii)
            DataGridView1.Rows(xx).Cells(1).Value = DayArray(ii + 1)
            DataGridView1.Rows(xx).Cells(2).Value = DayArray(ii + 2)
            DataGridView1.Rows(xx).Cells(3).Value = DayArray(ii + 3)
            DataGridView1.Rows(xx).Cells(4).Value = DayArray(ii + 4)
            DataGridView1.Rows(xx).Cells(5).Value = DayArray(ii + 5)
            DataGridView1.Rows(xx).Cells(6).Value = DayArray(ii + 6)
            ii = ii + 7
        Next

    End Sub

    ''' <summary>
    ''' Does the same as the year handler when the month changes. It rereads both combos and redraws
    ''' the whole grid from a fresh DayArray.
    ''' </summary>
    Private Sub cbo_month_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_month.SelectedIndexChanged

        Dim YearW As Integer
        Dim MonthW As Integer
        If Not Int32.TryParse(cbo_year.Text, YearW) Then Exit Sub
        If Not Int32.TryParse(cbo_month.Text, MonthW) OrElse MonthW < 1 OrElse MonthW > 12 Then Exit Sub
        ' Rebuilds DayArray with the month's first day placed by its weekday. February gets 29
        ' days in leap years.
        CalenderArraySave(YearW, MonthW)

        For xx = 0 To 5
            DataGridView1.Rows(xx).Cells(0).Value = ""
            DataGridView1.Rows(xx).Cells(1).Value = ""
            DataGridView1.Rows(xx).Cells(2).Value = ""
            DataGridView1.Rows(xx).Cells(3).Value = ""
            DataGridView1.Rows(xx).Cells(4).Value = ""
            DataGridView1.Rows(xx).Cells(5).Value = ""
            DataGridView1.Rows(xx).Cells(6).Value = ""
        Next xx

        Dim ii As Integer
        ii = 1
        ' Copies the same slot layout as on load, so a 31-day month that starts on Saturday fills
        ' slots 7 to 37 and reaches row 5.
        For xx = 0 To 5
            DataGridView1.Rows(xx).Cells(0).Value = DayArray(ii)
            DataGridView1.Rows(xx).Cells(1).Value = DayArray(ii + 1)
            DataGridView1.Rows(xx).Cells(2).Value = DayArray(ii + 2)
            DataGridView1.Rows(xx).Cells(3).Value = DayArray(ii + 3)
            DataGridView1.Rows(xx).Cells(4).Value = DayArray(ii + 4)
            DataGridView1.Rows(xx).Cells(5).Value = DayArray(ii + 5)
            DataGridView1.Rows(xx).Cells(6).Value = DayArray(ii + 6)
            ii = ii + 7
        Next
    End Sub


End Class
