Module mod_calender


    ''' <summary>
    ''' Index 0 is unused. Slots 1 to 42 form a six-week grid read row by row from Sunday, and each
    ''' holds a day number or an empty string.
    ''' </summary>
    Public DayArray(0 To 42) As String

    ''' <summary>
    ''' Fills DayArray for the given month. MonthW must be 1 to 12, since 13 or more indexes past
    ''' MonthArray. Always returns True.
    ''' </summary>
    Public Function CalenderArraySave(YearW As Integer, MonthW As Integer) As Boolean

        ' YearSumDay is YearW plus the leap days before it. Since 365 leaves 1 mod 7, its value
        ' mod 7 is the weekday of 1 January, with 0 as Sunday. For 2024: 2024 + 505 - 20 + 5 =
        ' 2514, and mod 7 that is 1, a Monday.
        Dim YearSumDay As Integer
        Dim MonthSumDay As Integer
        Dim YearWeek As Integer
        Dim MonthWeek As Integer
        Dim xx As Integer
        '月別最終日配列作成
        Dim MonthArray() As Integer = {0, 31, 28, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}

        '日付配列を初期化
        For xx = 1 To 42
            ' Every call clears all 42 slots, so a shorter month keeps no days from the previous
            ' one.
            DayArray(xx) = ""
        Next xx
        ' 閏年を取得する  通常の閏年  400で割れれば閏年   100で割れて4で割れれば閏年でない
        If (YearW Mod 4 = 0 And YearW Mod 100 <> 0) Or YearW Mod 400 = 0 Then
            ' 二月を29日に設定する  
            MonthArray(2) = 29
        Else
            ' 二月を28日に設定する  
            MonthArray(2) = 28
        End If
        '指定年の総積算日を算定

        YearSumDay = YearW + (YearW - 1) \ 4 - (YearW - 1) \ 100 + (YearW - 1) \ 400
        '指定年月の整数を算定（月初の曜日を算定するため
        MonthSumDay = 0
        ' Adds the days of the months before MonthW. For March 2024 this is 31 + 29 = 60, and
        ' (2514 + 60) mod 7 = 5, a Friday.
        For xx = 1 To MonthW - 1
            MonthSumDay = MonthSumDay + MonthArray(xx)
        Next xx
        '指定月の初日の曜日を算定

        YearWeek = (YearSumDay + MonthSumDay) Mod 7

        '月の初日の日付配列の位置を算定
        MonthWeek = YearWeek + 1

        ' Day 1 goes to slot YearWeek + 1, so Sunday is slot 1. The last slot used is at most 7 +
        ' 30 = 37, within 42.
        For xx = 1 To MonthArray(MonthW)
            DayArray(MonthWeek) = xx
            MonthWeek = MonthWeek + 1

        Next xx

        Return True

    End Function

    ''' <summary>
    ''' Returns the heading for a DayArray slot, where 1 is Sunday and 7 (0 mod 7) is Saturday. A
    ''' negative Sw that is no multiple of 7 matches no case and returns an empty string.
    ''' </summary>
    Public Function Yo(Sw As Integer) As String

        Dim Yow As String = ""
        Select Case Sw Mod 7
            Case 1
                Yow = "日"
            Case 2
                Yow = "月"
            Case 3
                Yow = "火"
            Case 4
                Yow = "水"
            Case 5
                Yow = "木"
            Case 6
                Yow = "金"
            Case 0
                Yow = "土"
        End Select

        Return Yow

    End Function
    ''' <summary>
    ''' DateTime型で日付を返す
    ''' </summary>
    ''' <param name="yyyy"></param>
    ''' <param name="mm"></param>
    ''' <param name="dd"></param>
    ''' <returns></returns>
    Public Function FncDay(ByVal yyyy As Integer, ByVal mm As Integer, ByVal dd As Integer) As DateTime

        ' The DateTime constructor throws ArgumentOutOfRangeException for a date that does not
        ' exist, such as 30 February.
        Dim dt As New DateTime(yyyy, mm, dd)

        Return dt

    End Function
    ''' <summary>
    ''' 日付文字列を作成
    ''' </summary>
    ''' <param name="wDate"></param>
    ''' <returns></returns>
    Public Function ViewDayJPN(ByVal wDate As DateTime) As String

        Dim S As String
        ' For 14 February 2016 this gives "2016年02月14日".
        S = Format(wDate, "yyyy年MM月dd日")

        Return S

    End Function

    ''' <summary>
    ''' 月の日数を返す
    ''' </summary>
    ''' <param name="wDate"></param>
    ''' <returns></returns>
    Public Function MonthDays(ByVal wDate As DateTime) As Integer

        Dim Days As Integer
        Days = DateTime.DaysInMonth(wDate.Year, wDate.Month)

        Return Days

    End Function

    ''' <summary>
    ''' 月初日を返す
    ''' </summary>
    ''' <param name="wDate"></param>
    ''' <returns></returns>
    Public Function MonthFirstDay(ByVal wDate As DateTime) As DateTime

        Return FncDay(wDate.Year, wDate.Month, 1)

    End Function

    ''' <summary>
    ''' 月末日を返す
    ''' </summary>
    ''' <param name="wDate"></param>
    ''' <returns></returns>
    Public Function MonthLastDay(ByVal wDate As DateTime) As DateTime

        ' For example, any date in February 2024 gives 29 February 2024.
        Return FncDay(wDate.Year, wDate.Month, MonthDays(wDate))

    End Function

    ''' <summary>
    ''' 年内の週番号を返す
    ''' </summary>
    ''' <param name="wDate"></param>
    ''' <returns></returns>
    Public Function WeekNumber(ByVal wDate As DateTime) As Integer

        ' Weeks start on Monday, and week 1 is the one holding 1 January, however few of its days
        ' fall in the new year.
        Return DateAndTime.DatePart(DateInterval.WeekOfYear, wDate, vbMonday, vbFirstJan1)

    End Function

    ''' <summary>
    ''' 指定日の日本語曜日を返す
    ''' </summary>
    ''' <param name="wDate"></param>
    ''' <returns></returns>
    Public Function YobiJP(ByVal wDate As DateTime) As String

        Dim YobiJPN As String() = {"日", "月", "火", "水", "木", "金", "土"}

        Dim wNo As Integer
        Dim wJpn As String
        ' Weekday counts Sunday as 1 by default, hence the subtraction of 1 to index YobiJPN.
        wNo = Weekday(wDate)
        wJpn = YobiJPN(wNo - 1)
        Return wJpn

    End Function

    Public Function Test01() As String

        Dim wStr As String = ""
        Dim wDate As DateTime
        Dim wYear As Integer = 2016
        Dim wMonth As Integer = 2
        Dim wDay As Integer = 14
        wDate = FncDay(wYear, wMonth, wDay)
        wStr = wDate.ToString()

        Return wStr

    End Function

End Module
