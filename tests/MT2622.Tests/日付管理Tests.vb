'-------------------------------------------------------------------------------
'　期間（cls日付管理）：週の開始曜日、締日、期首月からの４半期・年度
'-------------------------------------------------------------------------------
Public Class 日付管理Tests

    ''' <summary>
    ''' The same start and end date, so each range is the one containing that day. Both range
    ''' computations run.
    ''' </summary>
    Private Function fnc期間(ByVal int日付 As Integer, ByVal int週開始 As Integer, ByVal int期首 As Integer, ByVal int締日 As Integer) As cls日付管理
        Dim obj As New cls日付管理
        obj.mint週開始 = int週開始
        obj.mint期首 = int期首
        obj.mint締日 = int締日
        obj.mintStartDate = int日付
        obj.mintEndDate = int日付
        obj.Fnc日付範囲取得()
        obj.Fnc年月範囲取得()
        Return obj
    End Function

    <Fact>
    Public Sub 週は開始曜日から7日間()
        '2026/12/16 は水曜。月曜(2)始まりなら 12/14～12/20、水曜(4)始まりなら当日から
        Dim obj As cls日付管理 = fnc期間(20261216, 2, 4, 0)
        Assert.Equal({20261214, 20261220}, {obj.mintStart週日付, obj.mintEnd週日付})
        obj = fnc期間(20261216, 4, 4, 0)
        Assert.Equal({20261216, 20261222}, {obj.mintStart週日付, obj.mintEnd週日付})
    End Sub

    <Fact>
    Public Sub 締日20日は21日から翌月の締め月()
        ' With closing day 20, December 20 still belongs to the period ending that day, and the
        ' 21st starts the period ending January 20.
        Dim obj As cls日付管理 = fnc期間(20261220, 1, 4, 20)
        Assert.Equal({20261121, 20261220}, {obj.mintStart月日付, obj.mintEnd月日付})
        obj = fnc期間(20261221, 1, 4, 20)
        Assert.Equal({20261221, 20270120}, {obj.mintStart月日付, obj.mintEnd月日付})
    End Sub

    <Fact>
    Public Sub 月末締めとうるう年の２月()
        ' Closing day 0 means month end, and 2028 is a leap year, so February ends on the 29th.
        Dim obj As cls日付管理 = fnc期間(20280215, 1, 4, 0)
        Assert.Equal({20280201, 20280229}, {obj.mintStart月日付, obj.mintEnd月日付})
        '締日 30 は２月では月末
        obj = fnc期間(20280301, 1, 4, 30)
        ' February closes on its last day, the 29th, so the period runs from March 1 to the 30th.
        Assert.Equal({20280301, 20280330}, {obj.mintStart月日付, obj.mintEnd月日付})
    End Sub

    <Fact>
    Public Sub 期首４月の４半期と年度は年をまたぐ()
        ' With an April fiscal start, January 15 falls in the January to March quarter, and its
        ' year began the previous April.
        Dim obj As cls日付管理 = fnc期間(20270115, 1, 4, 0)
        Assert.Equal({20270101, 20270331}, {obj.mintStart４半日付, obj.mintEnd４半日付})
        Assert.Equal({20260401, 20270331}, {obj.mintStart年日付, obj.mintEnd年日付})
        ' Closing day 20 moves every boundary to the 21st: November 30 lies in the period ending
        ' December 20, so the quarter runs from September 21 and the year from March 21.
        obj = fnc期間(20261130, 1, 4, 20)
        Assert.Equal({20260921, 20261220}, {obj.mintStart４半日付, obj.mintEnd４半日付})
        Assert.Equal({20260321, 20270320}, {obj.mintStart年日付, obj.mintEnd年日付})
    End Sub

End Class
