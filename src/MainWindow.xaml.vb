' Builds a month calendar into the shared MonthView control. GetMonth clears the grid, rebuilds
' the holiday table and the user entry table, then creates one DayBoxControl per day inside
' WeekOfDaysControls rows. Holiday_Set computes the Japanese public holidays for the year with
' HolidayCheck and GetWeekDay, adding a next-day substitute entry when a holiday falls on a
' Sunday. Itemday_Set loads user entries from a CSV file into Item. Both tables are module-level
' state, so both setters must run before the day loop reads them, and wpfAddressCtrl must be
' assigned before GetMonth is first called.
Imports System
Imports System.Globalization
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media
Imports System.Windows.Media.Effects
Imports System.Windows.Controls.Primitives

Module SubModule

    Public wpfAddressCtrl As MonthView
    ''' <summary>
    ''' Calendar of the current UI culture; GetMonth asks it only for the length of the displayed
    ''' month, while the weekday tests use Gregorian DateTime values.
    ''' </summary>
    Private _cultureInfo As New CultureInfo(CultureInfo.CurrentUICulture.LCID)
    Private sysCal As System.Globalization.Calendar = _cultureInfo.Calendar
    ''' <summary>
    ''' Holiday table filled by Holiday_Set: the first index picks the field (0 name, 1 year, 2
    ''' month, 3 day, all as text), the second index is the entry, from 0 up to HolidayCnt.
    ''' </summary>
    Private ReadOnly HolidayItem(3, 20) As String
    ''' <summary>
    ''' User entries from Itemday_Set, in the same field layout as HolidayItem, but entries start at
    ''' index 1, so slot 0 is never filled and at most 365 entries fit.
    ''' </summary>
    Private ReadOnly Item(3, 365) As String
    ''' <summary>
    ''' Index of the last filled HolidayItem entry, so readers loop 0 To HolidayCnt inclusive.
    ''' </summary>
    Dim HolidayCnt As Integer
    ''' <summary>
    ''' Number of entries read into Item; 0 when the CSV file is absent.
    ''' </summary>
    Dim ItemCnt As Integer

    ''' <summary>
    ''' Replaces the grid's rows with six equal star rows whatever the month; six is enough because
    ''' a 31-day month starting on Saturday covers 6 + 31 = 37 cells, which reaches into a sixth
    ''' Sunday-first week.
    ''' </summary>
    Private Sub AddRowsToMonthGrid(ByVal DaysInMonth As Integer, ByVal OffSetDays As Integer)
        wpfAddressCtrl.MonthViewGrid.RowDefinitions.Clear()
        Dim rowHeight As New GridLength(60, GridUnitType.Star)
        Dim rowindex As Integer

        For rowindex = 1 To 6
            Dim rowAdd As New RowDefinition() With {.Height = rowHeight}
            wpfAddressCtrl.MonthViewGrid.RowDefinitions.Add(rowAdd)
        Next rowindex
    End Sub

    ''' <summary>
    ''' FirstDayOfMonth is taken from Day's own weekday, so the columns line up only when Day is the
    ''' 1st of a month; the holiday, entry and label year and month also come from Day.
    ''' </summary>
    Public Sub GetMonth(ByVal Day As DateTime)
        wpfAddressCtrl.DisplayStartDate = Day
        Dim DaysInMonth As Integer = sysCal.GetDaysInMonth(wpfAddressCtrl.DisplayStartDate.Year, wpfAddressCtrl.DisplayStartDate.Month)
        Dim FirstDayOfMonth As Integer = CInt(wpfAddressCtrl.DisplayStartDate.DayOfWeek)
        Dim currentWeekIndex As Integer = 0
        Dim currentWeekRow As WeekOfDaysControls = New WeekOfDaysControls
        Dim dayOfMonthIndex As Integer
        Dim wkd As Integer
        Dim strRokuyou As String = Nothing

        ' WPF - Clear out the MonthViewGrid so we can populate it with the next set of controls
        wpfAddressCtrl.MonthViewGrid.Children.Clear()

        ' Add our week (rows) and days (columns) to the grid
        AddRowsToMonthGrid(DaysInMonth, FirstDayOfMonth)

        ' Label text is a space, the year, the 年 suffix, a space, then the full month name for the
        ' current culture as returned by MonthName.
        wpfAddressCtrl.MonthYearLabel.Content = " " & wpfAddressCtrl.DisplayStartDate.Year.ToString & "年 " &
            MonthName(wpfAddressCtrl.DisplayStartDate.Month, False)

        ' Both tables are rebuilt here, before the day loop, because the loop reads HolidayItem
        ' and Item for every day.
        Holiday_Set(Day)
        Itemday_Set(Day)

        ' Each pass builds one day cell and adds it to the current week row; rows reach the grid
        ' only when a week closes or after the loop.
        For dayOfMonthIndex = 1 To DaysInMonth
            ' If we are on a Sunday, start a new row
            If dayOfMonthIndex <> 1 AndAlso Math.IEEERemainder(dayOfMonthIndex + FirstDayOfMonth - 1, 7) = 0 Then
                ' The test above fires when dayOfMonthIndex + FirstDayOfMonth - 1 is a multiple of
                ' 7, where IEEERemainder returns exactly 0; for a month starting on Wednesday (3),
                ' day 5 gives 5 + 3 - 1 = 7 and opens the second row.
                Grid.SetRow(currentWeekRow, currentWeekIndex)
                wpfAddressCtrl.MonthViewGrid.Children.Add(currentWeekRow)
                currentWeekRow = New WeekOfDaysControls
                currentWeekIndex = currentWeekIndex + 1
            End If
            ' Create a new DayBox control to track daily appointments
            Dim dayBox As DayBoxControl = New DayBoxControl
            ' Set the day in the new day box dayBox. We set the actual data below
            dayBox.DayNumberLabel.Content = dayOfMonthIndex.ToString

            ' Weekday colouring comes first so that a holiday match below can overwrite it with
            ' the Sunday colours.
            Select Case New DateTime(wpfAddressCtrl.DisplayStartDate.Year, wpfAddressCtrl.DisplayStartDate.Month, dayOfMonthIndex).DayOfWeek
                Case DayOfWeek.Sunday
                    dayBox.DayAppointmentsStack.Background = Brushes.LightCoral
                    dayBox.DayNumberLabel.Foreground = Brushes.Red

                Case DayOfWeek.Saturday
                    dayBox.DayAppointmentsStack.Background = Brushes.LightSkyBlue
                    dayBox.DayNumberLabel.Foreground = Brushes.Blue
                Case Else
                    dayBox.DayAppointmentsStack.Background = Brushes.White
                    dayBox.DayNumberLabel.Foreground = Brushes.Black
            End Select
            ' Now add in the appointments if any
            Rokuyo.Calcu_Rokuyo(Day.Year, Day.Month, dayOfMonthIndex, strRokuyou)

            ' Every cell gets this first text row in black, showing strRokuyou as it stands after
            ' the Rokuyo.Calcu_Rokuyo call for this year, month and day.
            Dim dayBoxApp As DayBoxAppointmentControl = New DayBoxAppointmentControl()
            dayBoxApp.DisplayText.Text = strRokuyou
            dayBoxApp.DisplayText.Foreground = Brushes.Black
            dayBox.DayAppointmentsStack.Children.Add(dayBoxApp)

            ' Scans entries 0 through HolidayCnt inclusive; slots past HolidayCnt hold empty text,
            ' which CInt cannot convert, so the bound matters. Each match adds its own red row, so
            ' two entries on one date give two rows.
            For wkd = 0 To HolidayCnt
                If CInt(HolidayItem(1, wkd)) = Day.Year And CInt(HolidayItem(2, wkd)) = Day.Month And CInt(HolidayItem(3, wkd)) = dayOfMonthIndex Then
                    Dim dayBoxHol As DayBoxAppointmentControl = New DayBoxAppointmentControl()
                    dayBoxHol.DisplayText.Text = HolidayItem(0, wkd)
                    dayBoxHol.DisplayText.Foreground = Brushes.Red
                    dayBox.DayAppointmentsStack.Children.Add(dayBoxHol)

                    ' A holiday on any weekday takes the Sunday colours, overriding the Saturday
                    ' or weekday choice made above.
                    dayBox.DayAppointmentsStack.Background = Brushes.LightCoral
                    dayBox.DayNumberLabel.Foreground = Brushes.Red
                End If
            Next

            ' Only month and day are compared, so an entry shows on that date in every displayed
            ' year; its year field is not read here.
            If ItemCnt <> 0 Then
                For wkd = 1 To ItemCnt
                    If CInt(Item(2, wkd)) = Day.Month And CInt(Item(3, wkd)) = dayOfMonthIndex Then
                        Dim dayBoxHol As DayBoxAppointmentControl = New DayBoxAppointmentControl()
                        dayBoxHol.DisplayText.Text = Item(0, wkd)
                        dayBoxHol.DisplayText.Foreground = Brushes.Green
                        dayBox.DayAppointmentsStack.Children.Add(dayBoxHol)
                    End If
                Next
            End If

            ' We are operating on a specific day, that day's position in the week is:
            ' dayOfMonthIndex - (currentWeekIndex * 7) + offsetDays
            Grid.SetColumn(dayBox, dayOfMonthIndex - (currentWeekIndex * 7) + FirstDayOfMonth)
            ' Columns run from 1 (Sunday) to 7 (Saturday): with the 1st on Wednesday (3), day 1
            ' gets 1 - 0 + 3 = 4, and day 5, the first Sunday, in week 1 gets 5 - 7 + 3 = 1.
            currentWeekRow.WeekRowGrid.Children.Add(dayBox)
        Next

        ' Add last week - in case the last week of the month has fewer days than a full week
        ' A blank row will not be added in the loop above 
        Grid.SetRow(currentWeekRow, currentWeekIndex)
        wpfAddressCtrl.MonthViewGrid.Children.Add(currentWeekRow)
    End Sub
    '祝日設定処理

    Private Sub Holiday_Set(ByVal Data As DateTime)
        ' Each holiday block first advances cntIndex and then writes, so cntIndex always points at
        ' the last written entry, and a Sunday holiday's substitute lands in the very next slot.
        Dim cntIndex As Integer
        Dim itmIndex As Integer
        Dim YY As String = Data.Year.ToString
        Dim MM As String = Data.Month.ToString
        Dim KEY As Integer

        ' 祝日の配列をクリアする
        For itmIndex = 0 To 19
            For cntIndex = 0 To 3
                HolidayItem(cntIndex, itmIndex) = ""
            Next cntIndex
        Next itmIndex

        ' Entry 0 is written without an increment; every later block increments first.
        cntIndex = 0

        '---↓国民の祝日↓---

        '元日
        HolidayItem(0, cntIndex) = "元旦"
        HolidayItem(1, cntIndex) = YY
        HolidayItem(2, cntIndex) = "1"
        HolidayItem(3, cntIndex) = "1"
        If HolidayCheck(YY, 1, 1) Then
            cntIndex = cntIndex + 1
            HolidayItem(0, cntIndex) = "振替休日"
            HolidayItem(1, cntIndex) = YY
            HolidayItem(2, cntIndex) = "1"
            HolidayItem(3, cntIndex) = "2"
        End If

        '成人の日
        cntIndex = cntIndex + 1
        HolidayItem(0, cntIndex) = "成人の日"
        HolidayItem(1, cntIndex) = YY
        HolidayItem(2, cntIndex) = "1"
        ' GetWeekDay with weekday 2 (Monday in its 1 = Sunday numbering) and occurrence 2 gives
        ' the second Monday; for 2024, whose January 1st is a Monday, it returns 8.
        HolidayItem(3, cntIndex) = GetWeekDay(YY, 1, 2, 2)

        '建国記念の日
        cntIndex = cntIndex + 1
        HolidayItem(0, cntIndex) = "建国記念の日"
        HolidayItem(1, cntIndex) = YY
        HolidayItem(2, cntIndex) = "2"
        HolidayItem(3, cntIndex) = "11"
        If HolidayCheck(YY, 2, 11) Then
            cntIndex = cntIndex + 1
            HolidayItem(0, cntIndex) = "振替休日"
            HolidayItem(1, cntIndex) = YY
            HolidayItem(2, cntIndex) = "2"
            HolidayItem(3, cntIndex) = "12"
        End If

        '春分の日(近似値の計算による)
        cntIndex = cntIndex + 1
        HolidayItem(0, cntIndex) = "春分の日"
        HolidayItem(1, cntIndex) = YY
        HolidayItem(2, cntIndex) = "3"
        ' For 2024: 20.8431 + 0.242194 * 44 - (44 \ 4) = 20.8431 + 10.6565 - 11 = 20.4996, which
        ' Int truncates to 20, giving March 20.
        KEY = CInt(Int(20.8431 + 0.242194 * (CInt(YY) - 1980) - ((CInt(YY) - 1980) \ 4)))
        HolidayItem(3, cntIndex) = CStr(KEY)

        If HolidayCheck(YY, 3, KEY) Then
            cntIndex = cntIndex + 1
            HolidayItem(0, cntIndex) = "振替休日"
            HolidayItem(1, cntIndex) = YY
            HolidayItem(2, cntIndex) = "3"
            HolidayItem(3, cntIndex) = CStr(KEY + 1)
        End If


        '昭和の日
        cntIndex = cntIndex + 1
        HolidayItem(0, cntIndex) = "昭和の日"
        HolidayItem(1, cntIndex) = YY
        HolidayItem(2, cntIndex) = "4"
        HolidayItem(3, cntIndex) = "29"
        If HolidayCheck(YY, 4, 29) Then
            cntIndex = cntIndex + 1
            HolidayItem(0, cntIndex) = "振替休日"
            HolidayItem(1, cntIndex) = YY
            HolidayItem(2, cntIndex) = "4"
            HolidayItem(3, cntIndex) = "30"
        End If

        '憲法記念日
        cntIndex = cntIndex + 1
        HolidayItem(0, cntIndex) = "憲法記念日"
        HolidayItem(1, cntIndex) = YY
        HolidayItem(2, cntIndex) = "5"
        HolidayItem(3, cntIndex) = "3"
        ' The substitutes for 5/3, 5/4 and 5/5 are all entered on 5/6 rather than the next day,
        ' because the days in between are holidays themselves.
        If HolidayCheck(YY, 5, 3) Then
            cntIndex = cntIndex + 1
            HolidayItem(0, cntIndex) = "振替休日"
            HolidayItem(1, cntIndex) = YY
            HolidayItem(2, cntIndex) = "5"
            HolidayItem(3, cntIndex) = "6"
        End If

        'みどりの日
        cntIndex = cntIndex + 1
        HolidayItem(0, cntIndex) = "みどりの日"
        HolidayItem(1, cntIndex) = YY
        HolidayItem(2, cntIndex) = "5"
        HolidayItem(3, cntIndex) = "4"
        If HolidayCheck(YY, 5, 4) Then
            cntIndex = cntIndex + 1
            HolidayItem(0, cntIndex) = "振替休日"
            HolidayItem(1, cntIndex) = YY
            HolidayItem(2, cntIndex) = "5"
            HolidayItem(3, cntIndex) = "6"
        End If

        '子供の日
        cntIndex = cntIndex + 1
        HolidayItem(0, cntIndex) = "こどもの日"
        HolidayItem(1, cntIndex) = YY
        HolidayItem(2, cntIndex) = "5"
        HolidayItem(3, cntIndex) = "5"
        If HolidayCheck(YY, 5, 5) Then
            cntIndex = cntIndex + 1
            HolidayItem(0, cntIndex) = "振替休日"
            HolidayItem(1, cntIndex) = YY
            HolidayItem(2, cntIndex) = "5"
            HolidayItem(3, cntIndex) = "6"
        End If

        '海の日
        cntIndex = cntIndex + 1
        ' Year tests compare YY as text, which orders like the numbers only while years have four
        ' digits. 2020 has a fixed date; other years use the third Monday of July.
        If YY = "2020" Then
            HolidayItem(0, cntIndex) = "海の日"
            HolidayItem(1, cntIndex) = YY
            HolidayItem(2, cntIndex) = "7"
            HolidayItem(3, cntIndex) = "23"
        ElseIf YY < "2020" Then
            HolidayItem(0, cntIndex) = "海の日"
            HolidayItem(1, cntIndex) = YY
            HolidayItem(2, cntIndex) = "7"
            HolidayItem(3, cntIndex) = GetWeekDay(YY, 7, 2, 3)
        Else
            HolidayItem(0, cntIndex) = "海の日"
            HolidayItem(1, cntIndex) = YY
            HolidayItem(2, cntIndex) = "7"
            KEY = GetWeekDay(YY, 7, 2, 3)
            HolidayItem(3, cntIndex) = CStr(KEY)
            If HolidayCheck(YY, 7, KEY) Then
                cntIndex = cntIndex + 1
                HolidayItem(0, cntIndex) = "振替休日"
                HolidayItem(1, cntIndex) = YY
                HolidayItem(2, cntIndex) = "7"
                HolidayItem(3, cntIndex) = CStr(KEY + 1)
            End If
        End If

        '山の日
        cntIndex = cntIndex + 1
        HolidayItem(0, cntIndex) = "山の日"
        HolidayItem(1, cntIndex) = YY
        HolidayItem(2, cntIndex) = "8"
        HolidayItem(3, cntIndex) = "11"
        If HolidayCheck(YY, 8, 11) Then
            cntIndex = cntIndex + 1
            HolidayItem(0, cntIndex) = "振替休日"
            HolidayItem(1, cntIndex) = YY
            HolidayItem(2, cntIndex) = "8"
            HolidayItem(3, cntIndex) = "12"
        End If

        '敬老の日
        cntIndex = cntIndex + 1
        HolidayItem(0, cntIndex) = "敬老の日"
        HolidayItem(1, cntIndex) = YY
        HolidayItem(2, cntIndex) = "9"
        HolidayItem(3, cntIndex) = GetWeekDay(YY, 9, 2, 3)

        '秋分の日(近似値の計算による)
        cntIndex = cntIndex + 1
        HolidayItem(0, cntIndex) = "秋分の日"
        HolidayItem(1, cntIndex) = YY
        HolidayItem(2, cntIndex) = "9"
        ' Same form as the spring formula with 23.2488; for 2024: 23.2488 + 10.6565 - 11 =
        ' 22.9053, truncated to 22. KEY keeps this value for the 国民の休日 test below, so nothing may
        ' reassign it in between.
        KEY = CInt(Int(23.2488 + 0.242194 * (CInt(YY) - 1980) - ((CInt(YY) - 1980) \ 4)))
        HolidayItem(3, cntIndex) = CStr(KEY)
        If HolidayCheck(YY, 9, KEY) Then
            cntIndex = cntIndex + 1
            HolidayItem(0, cntIndex) = "振替休日"
            HolidayItem(1, cntIndex) = YY
            HolidayItem(2, cntIndex) = "9"
            HolidayItem(3, cntIndex) = CStr(KEY + 1)
        End If

        '国民の休日
        '○敬老の日と秋分の日にはさまれた日
        If CInt(YY) >= 2003 Then
            ' Weekday 4 with Sunday first is Wednesday; an equinox on Wednesday leaves the Tuesday
            ' before it, KEY - 1, between the third-Monday 敬老の日 and the equinox, and that day is
            ' entered.
            If Weekday(DateSerial(YY, 9, KEY), FirstDayOfWeek.Sunday) = 4 Then
                cntIndex = cntIndex + 1
                HolidayItem(0, cntIndex) = "国民の休日"
                HolidayItem(1, cntIndex) = YY
                HolidayItem(2, cntIndex) = "9"
                HolidayItem(3, cntIndex) = CStr(KEY - 1)
            End If
        End If

        '体育の日→2020年はスポーツの日
        cntIndex = cntIndex + 1
        ' For 2020 this entry goes to 7/24, next to the 2020 海の日 on 7/23; other years use the
        ' second Monday of October, with only the name depending on the year.
        If YY = "2020" Then
            HolidayItem(0, cntIndex) = "スポーツの日"
            HolidayItem(1, cntIndex) = YY
            HolidayItem(2, cntIndex) = "7"
            HolidayItem(3, cntIndex) = "24"
        ElseIf YY < "2020" Then
            HolidayItem(0, cntIndex) = "体育の日"
            HolidayItem(1, cntIndex) = YY
            HolidayItem(2, cntIndex) = "10"
            HolidayItem(3, cntIndex) = GetWeekDay(YY, 10, 2, 2)
        Else
            HolidayItem(0, cntIndex) = "スポーツの日"
            HolidayItem(1, cntIndex) = YY
            HolidayItem(2, cntIndex) = "10"
            HolidayItem(3, cntIndex) = GetWeekDay(YY, 10, 2, 2)
        End If

        '文化の日
        cntIndex = cntIndex + 1
        HolidayItem(0, cntIndex) = "文化の日"
        HolidayItem(1, cntIndex) = YY
        HolidayItem(2, cntIndex) = "11"
        HolidayItem(3, cntIndex) = "3"
        If HolidayCheck(YY, 11, 3) Then
            cntIndex = cntIndex + 1
            HolidayItem(0, cntIndex) = "振替休日"
            HolidayItem(1, cntIndex) = YY
            HolidayItem(2, cntIndex) = "11"
            HolidayItem(3, cntIndex) = "4"
        End If

        '勤労感謝の日
        cntIndex = cntIndex + 1
        HolidayItem(0, cntIndex) = "勤労感謝の日"
        HolidayItem(1, cntIndex) = YY
        HolidayItem(2, cntIndex) = "11"
        HolidayItem(3, cntIndex) = "23"
        If HolidayCheck(YY, 11, 23) Then
            cntIndex = cntIndex + 1
            HolidayItem(0, cntIndex) = "振替休日"
            HolidayItem(1, cntIndex) = YY
            HolidayItem(2, cntIndex) = "11"
            HolidayItem(3, cntIndex) = "24"
        End If

        '天皇誕生日
        cntIndex = cntIndex + 1
        ' Before 2019 the date is 12/23, after 2019 it is 2/23, each with its own next-day
        ' substitute.
        If YY < "2019" Then
            HolidayItem(0, cntIndex) = "天皇誕生日"
            HolidayItem(1, cntIndex) = YY
            HolidayItem(2, cntIndex) = "12"
            HolidayItem(3, cntIndex) = "23"
            If HolidayCheck(YY, 12, 23) Then
                cntIndex = cntIndex + 1
                HolidayItem(0, cntIndex) = "振替休日"
                HolidayItem(1, cntIndex) = YY
                HolidayItem(2, cntIndex) = "12"
                HolidayItem(3, cntIndex) = "24"
            End If
        ElseIf YY > "2019" Then
            HolidayItem(0, cntIndex) = "天皇誕生日"
            HolidayItem(1, cntIndex) = YY
            HolidayItem(2, cntIndex) = "2"
            HolidayItem(3, cntIndex) = "23"
            If HolidayCheck(YY, 2, 23) Then
                cntIndex = cntIndex + 1
                HolidayItem(0, cntIndex) = "振替休日"
                HolidayItem(1, cntIndex) = YY
                HolidayItem(2, cntIndex) = "2"
                HolidayItem(3, cntIndex) = "24"
            End If

        Else
            ' 2019 gets no entry, so the slot reserved above is given back. This keeps
            ' HolidayCnt on the last filled slot.
            cntIndex = cntIndex - 1
        End If
        ' GetMonth uses this as the inclusive upper bound when scanning HolidayItem.
        HolidayCnt = cntIndex
    End Sub
    ''' <summary>
    ''' Builds Y/M/D text, lets CDate parse it under the current culture, and returns True only when
    ''' Weekday, counting Sunday as 1, reports a Sunday. Text that CDate cannot read raises an
    ''' exception rather than returning False.
    ''' </summary>
    Private Function HolidayCheck(ByVal YYYY As Integer, ByVal MM As Integer, ByVal DD As Integer) As Boolean
        Dim result As Boolean = False

        If Weekday(CDate(CStr(YYYY) & "/" & CStr(MM) & "/" & CStr(DD)), FirstDayOfWeek.Sunday) = 1 Then
            result = True
        End If

        Return result
    End Function
    ''' <summary>
    ''' Returns the day of month of the lNumber-th occurrence of weekday iWeek (1 = Sunday to 7 =
    ''' Saturday). The Mod 7 term is the distance from the 1st to the first such weekday, and each
    ''' later occurrence adds 7. July 2024 starts on Monday (DayOfWeek 1): (7 + 2 - 2) Mod 7 = 0, so
    ''' lNumber 3 gives 15. lNumber outside 1 to 5 returns 0.
    ''' </summary>
    Private Function GetWeekDay(ByVal lYear As Integer, ByVal lMonth As Integer, ByVal iWeek As Integer, ByVal lNumber As Integer) As Integer
        Dim day As Integer
        Dim dtDay As Date = CDate(CStr(lYear) & "/" & CStr(lMonth) & "/01")

        Select Case lNumber
            Case 1 'はじめの...週X曜
                day = ((7 + iWeek - (dtDay.DayOfWeek + 1)) Mod 7) + 1
            Case 2
                day = ((7 + iWeek - (dtDay.DayOfWeek + 1)) Mod 7) + 8
            Case 3
                day = ((7 + iWeek - (dtDay.DayOfWeek + 1)) Mod 7) + 15
            Case 4
                day = ((7 + iWeek - (dtDay.DayOfWeek + 1)) Mod 7) + 22
            Case 5
                day = ((7 + iWeek - (dtDay.DayOfWeek + 1)) Mod 7) + 29
        End Select

        Return day

    End Function
    ''' <summary>
    ''' Reads every record of test.csv, looked up relative to the current directory, into Item from
    ''' index 1 and resets ItemCnt; slots beyond the new count keep old text but are never read.
    ''' </summary>
    Private Sub Itemday_Set(ByVal Data As DateTime)
        Dim FilePath As String = "test.csv"
        Dim CsvFileData As Microsoft.VisualBasic.FileIO.TextFieldParser
        Dim strText As String()

        ' Without the file the count is reset to 0 and GetMonth skips the entry loop.
        If Not My.Computer.FileSystem.FileExists(FilePath) Then
            ItemCnt = 0
            Exit Sub
        End If


        CsvFileData = New Microsoft.VisualBasic.FileIO.TextFieldParser(FilePath, System.Text.Encoding.GetEncoding(932))
        CsvFileData.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
        CsvFileData.Delimiters = New String() {","}
        CsvFileData.HasFieldsEnclosedInQuotes = True
        CsvFileData.TrimWhiteSpace = True
        ItemCnt = 0

        Try
            ' Each record needs at least four fields (text, year, month, day) or indexing strText
            ' throws; more than 365 records run past Item's bounds and throw too. Month and day
            ' must be numeric text for CInt in GetMonth.
            Do Until CsvFileData.EndOfData
                strText = CsvFileData.ReadFields
                ItemCnt = ItemCnt + 1
                Item(0, ItemCnt) = strText(0) '予定
                Item(1, ItemCnt) = strText(1) '年
                Item(2, ItemCnt) = strText(2) '月
                Item(3, ItemCnt) = strText(3) '日
            Loop
        Finally
            ' Finally closes the parser even when a record throws; the exception still propagates
            ' to GetMonth.
            CsvFileData.Close()
        End Try
    End Sub

End Module
