'-------------------------------------------------------------------------------
'　日付管理：週・月・４半期・年の期間（日付は yyyyMMdd の整数）
'-------------------------------------------------------------------------------
Public Class cls日付管理

    '入力
    Public mint週開始 As Integer       '週の開始曜日（1 日曜 … 7 土曜）
    Public mint期首 As Integer         '期首月
    Public mint締日 As Integer         '締日（0 または月の日数以上は月末）
    Public mintStartDate As Integer
    Public mintEndDate As Integer

    '出力
    Public mintStart週日付 As Integer
    Public mintEnd週日付 As Integer
    Public mintStart月日付 As Integer
    Public mintEnd月日付 As Integer
    Public mintStart４半日付 As Integer
    Public mintEnd４半日付 As Integer
    Public mintStart年日付 As Integer
    Public mintEnd年日付 As Integer

    ''' <summary>
    ''' 開始日を含む週（開始曜日から7日間）。
    ''' </summary>
    Public Function Fnc日付範囲取得() As Boolean
        Dim datDate As Date = fnc日付(mintStartDate)
        ' Weekday gives 1 for Sunday through 7 for Saturday, and the Mod 7 step goes back to the
        ' latest start day on or before the date; for example, a Wednesday (4) with a Monday start
        ' (2) steps back (4 - 2 + 7) Mod 7 = 2 days.
        Dim datStart As Date = datDate.AddDays(-((Weekday(datDate) - mint週開始 + 7) Mod 7))
        mintStart週日付 = Format(datStart, "yyyyMMdd")
        mintEnd週日付 = Format(datStart.AddDays(6), "yyyyMMdd")
        Return True
    End Function

    ''' <summary>
    ''' 開始日を含む締め月と、その月を含む期首からの４半期・年度。
    ''' </summary>
    Public Function Fnc年月範囲取得() As Boolean
        Dim datDate As Date = fnc日付(mintStartDate)

        '締日を過ぎた日付は翌月の締め月
        Dim dat月 As Date = New Date(datDate.Year, datDate.Month, 1)
        ' A date after the closing day belongs to the next closing month: with closing day 20, the
        ' 21st of March falls in the April month, which runs from 21 March to 20 April.
        If datDate > fnc締め日(dat月) Then
            dat月 = dat月.AddMonths(1)
        End If
        mintStart月日付 = Format(fnc締め日(dat月.AddMonths(-1)).AddDays(1), "yyyyMMdd")
        mintEnd月日付 = Format(fnc締め日(dat月), "yyyyMMdd")

        ' This counts months since the fiscal start month, from 0 to 11; with 期首 4, an April month
        ' gives 0 and a January month gives (1 - 4 + 12) Mod 12 = 9.
        Dim int期首から As Integer = (dat月.Month - mint期首 + 12) Mod 12
        ' This steps back to the quarter's first month; January, 9 months in, steps back 9 Mod 3 =
        ' 0, so its quarter is January to March.
        Dim dat４半 As Date = dat月.AddMonths(-(int期首から Mod 3))
        mintStart４半日付 = Format(fnc締め日(dat４半.AddMonths(-1)).AddDays(1), "yyyyMMdd")
        mintEnd４半日付 = Format(fnc締め日(dat４半.AddMonths(2)), "yyyyMMdd")

        ' This steps back to the fiscal start month, and the year then ends eleven closing months
        ' later.
        Dim dat年 As Date = dat月.AddMonths(-int期首から)
        mintStart年日付 = Format(fnc締め日(dat年.AddMonths(-1)).AddDays(1), "yyyyMMdd")
        mintEnd年日付 = Format(fnc締め日(dat年.AddMonths(11)), "yyyyMMdd")
        Return True
    End Function

    '締め月（月初日）の締日
    Private Function fnc締め日(ByVal dat月 As Date) As Date
        Dim int日数 As Integer = Date.DaysInMonth(dat月.Year, dat月.Month)
        ' A closing day of zero, or one at or past the month's length, means month end, so 31
        ' gives the 28th or 29th in February.
        If mint締日 = 0 Or mint締日 >= int日数 Then
            Return New Date(dat月.Year, dat月.Month, int日数)
        End If
        Return New Date(dat月.Year, dat月.Month, mint締日)
    End Function

    Private Function fnc日付(ByVal intDate As Integer) As Date
        ' This splits yyyyMMdd by integer division; an impossible day such as 31 in a 30-day month
        ' makes the Date constructor throw.
        Return New Date(intDate \ 10000, (intDate \ 100) Mod 100, intDate Mod 100)
    End Function

End Class
