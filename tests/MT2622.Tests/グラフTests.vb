'-------------------------------------------------------------------------------
'　グラフ画面（FrmMT2622_グラフ）：F12 からの表示、並べ替え、表示件数と改ページ
'-------------------------------------------------------------------------------
<Collection("画面")>
Public Class グラフTests

    ''' <summary>
    ''' Today's date as a yyyymmdd integer, the format of HIDUKE and of the log file name.
    ''' </summary>
    Private mintToday As Integer

    ''' <summary>
    ''' xUnit builds a new instance per test, so every test starts from a cleared database and fresh
    ''' globals.
    ''' </summary>
    Public Sub New()
        subDB初期化()
        sub共通初期化()
        ' The date comes from the database server clock, matching what the program queries.
        mintToday = CInt(fncSQL("SELECT to_char(now(), 'YYYYMMDD')::integer"))
        fncSQL("INSERT INTO TENPO VALUES (@p0, 1, '本店'), (@p0, 2, '駅前店'), (@p0, 3, '郊外店')", C_会社)
        fncSQL("INSERT INTO YOSAN (KAISYA, TENPO, HIDUKE, DKEI, URKEI) VALUES (@p0, 1, @p1, 700000, 1000000), (@p0, 2, @p1, 350000, 500000), (@p0, 3, @p1, 100000, 200000)", C_会社, mintToday)
        ' Sales compare URKEI, and gross profit is URKEI - DKEI. For the main store, the budget
        ' profit is 1,000,000 - 700,000 = 300,000 and the actual is 1,200,000 - 800,000 = 400,000,
        ' shown as 300 and 400 with ratio (400-300)/300 = 33.
        fncSQL("INSERT INTO URTZM (KAISYA, TENPO, HIDUKE, DKEI, URKEI) VALUES (@p0, 1, @p1, 800000, 1200000), (@p0, 2, @p1, 300000, 400000), (@p0, 3, @p1, 150000, 300000)", C_会社, mintToday)
    End Sub

    Private Function fncグラフ(ByVal strName As String) As AxMSChart20Lib.AxMSChart
        ' Searches nested controls. It throws if the chart is absent.
        Return CType(gFrmグラフ.Controls.Find(strName, True)(0), AxMSChart20Lib.AxMSChart)
    End Function

    '行ごとの「ラベル:予算,実績,対比」
    Private Function fnc表示(ByVal strName As String) As String
        Dim chart As AxMSChart20Lib.AxMSChart = fncグラフ(strName)
        Dim lst As New List(Of String)
        ' Chart rows and columns are Short and 1-based. Selecting Row and Column first makes Data
        ' return that cell.
        For intRow As Short = 1 To chart.RowCount
            chart.Row = intRow
            Dim strCol As New List(Of String)
            For intCol As Short = 1 To 3
                chart.Column = intCol
                strCol.Add(chart.Data)
            Next
            lst.Add(chart.DataGrid.RowLabel(intRow, 1) & ":" & String.Join(",", strCol))
        Next
        Return String.Join(" ", lst)
    End Function

    Private Sub subF12()
        sub範囲画面で(Sub() gFrmプリント範囲.CntFP.cntFkey_Down_Chk(12))
    End Sub

    ''' <summary>
    ''' F1 closes the graph screen and then F1 on the range screen ends the program, so
    ''' Application.Run can return.
    ''' </summary>
    Private Sub subF1で終了()
        subグラフ画面で(Sub() gFrmグラフ.CntFP.cntFkey_Down_Chk(1))
        sub範囲画面で(Sub() gFrmプリント範囲.CntFP.cntFkey_Down_Chk(1))
    End Sub

    <Fact>
    Public Sub F12で店舗ごとの予算実績を表示しF1で戻って再表示できる()
        Dim str売上 As String = "", str粗利 As String = "", str再表示 As String = ""
        Dim strTab As String = ""
        subF12()
        subグラフ画面で(
            Sub()
                str売上 = fnc表示("MSChart1")
                str粗利 = fnc表示("MSChart3")
                strTab = String.Join(",", gFrmグラフ.TabCon.TabPages.Cast(Of TabPage).Select(Function(t) t.Text))
                gFrmグラフ.CntFP.cntFkey_Down_Chk(1)
            End Sub)
        sub範囲画面で(
            Sub()
                ' The change is made while the range screen is showing, so the second F12 must
                ' query again. The third store's actual becomes 600 and its ratio becomes
                ' (600-200)/200 = 200.
                fncSQL("UPDATE URTZM SET URKEI = URKEI * 2 WHERE KAISYA = @p0 AND TENPO = 3", C_会社)
                gFrmプリント範囲.CntFP.cntFkey_Down_Chk(12)
            End Sub)
        subグラフ画面で(
            Sub()
                str再表示 = fnc表示("MSChart1")
                gFrmグラフ.CntFP.cntFkey_Down_Chk(1)
            End Sub)
        sub範囲画面で(Sub() gFrmプリント範囲.CntFP.cntFkey_Down_Chk(1))
        subプログラム実行()

        Assert.Equal("売　上,仕　入,粗　利,粗　利　率", strTab)
        '予算・実績は千円、対比は予算に対する増減％（0 は空欄）
        Assert.Equal("本店:1000,1200,20 駅前店:500,400,-20 郊外店:200,300,50", str売上)
        Assert.Equal("本店:300,400,33 駅前店:150,100,-33 郊外店:100,150,50", str粗利)
        Assert.Equal("本店:1000,1200,20 駅前店:500,400,-20 郊外店:200,600,200", str再表示)
        Dim strLog As String = IO.File.ReadAllText(IO.Path.Combine(gstr起動PATH, "LOG", "MT2622_" & mintToday & ".log"))
        Assert.Contains("FrmMT2622_グラフ,店別予算グラフ表示,担当者 : 1", strLog)
    End Sub

    <Fact>
    Public Sub 並べ替えボタンで順序が変わり選んだボタンが赤になる()
        Dim str実績降順 As String = "", str対比昇順 As String = ""
        Dim col As Color
        subF12()
        subグラフ画面で(
            Sub()
                ' Descending actual keeps the original order here because 1200 > 400 > 300.
                gFrmグラフ.btnSort2_1.PerformClick()
                str実績降順 = fnc表示("MSChart1")
                col = gFrmグラフ.btnSort2_1.ForeColor
                ' Ascending ratio orders the stores -20, 20, 50.
                gFrmグラフ.btnSort5_1.PerformClick()
                str対比昇順 = fnc表示("MSChart1")
            End Sub)
        subF1で終了()
        subプログラム実行()

        Assert.Equal("本店:1000,1200,20 駅前店:500,400,-20 郊外店:200,300,50", str実績降順)
        Assert.Equal(Color.Red, col)
        Assert.Equal("駅前店:500,400,-20 本店:1000,1200,20 郊外店:200,300,50", str対比昇順)
    End Sub

    <Fact>
    Public Sub 表示件数で改ページし範囲外の件数は受け付けない()
        Dim lst As New List(Of String)
        Dim str仕入 As String = ""
        subF12()
        subグラフ画面で(
            Sub()
                With gFrmグラフ
                    ' Focus moves into and out of the box around each entry. The entry is checked
                    ' when focus leaves it.
                    .txtScale_1.Focus()
                    .txtScale_1.Text = "2"
                    .btnScale_1.Focus()
                    ' With a page size of 2, the first page shows two stores, with forward visible
                    ' and back hidden.
                    .btnScale_1.PerformClick()
                    lst.Add(fnc表示("MSChart1") & "|" & .btnF_1.Visible & .btnR_1.Visible)
                    ' The next page shows the last two stores, stores 2 and 3, so it always holds
                    ' a full page.
                    .btnF_1.PerformClick()
                    lst.Add(fnc表示("MSChart1") & "|" & .btnF_1.Visible & .btnR_1.Visible)
                    '売上で改ページした後、仕入の並べ替えは仕入の表示件数で全店を表示する
                    .TabCon.SelectedTab = .TabPage2
                    .btnSort1_2.PerformClick()
                    str仕入 = fnc表示("MSChart2")
                    .TabCon.SelectedTab = .TabPage1
                    ' Returns to the first page.
                    .btnRR_1.PerformClick()
                    lst.Add(fnc表示("MSChart1"))
                    '店舗数を超える件数は最大数にする
                    .txtScale_1.Text = "9"
                    .btnScale_1.PerformClick()
                    lst.Add(fnc表示("MSChart1"))
                    '0 は入力で戻される
                    .txtScale_1.Focus()
                    ' Leaving the box with 0 shows the range message and restores the previous
                    ' value, 3.
                    .txtScale_1.Text = "0"
                    .btnScale_1.Focus()
                End With
            End Sub)
        ' A separate step reads the box after the timer has closed the message box shown by the
        ' check.
        subグラフ画面で(Sub() lst.Add(gFrmグラフ.txtScale_1.Text))
        subF1で終了()
        subプログラム実行()

        Assert.Equal("本店:1000,1200,20 駅前店:500,400,-20|TrueFalse", lst(0))
        Assert.Equal("駅前店:500,400,-20 郊外店:200,300,50|FalseTrue", lst(1))
        ' Nothing is stocked in SIRZM, so the actual cells are blank and every ratio is -100
        ' against the DKEI budget.
        Assert.Equal("本店:700,,-100 駅前店:350,,-100 郊外店:100,,-100", str仕入)
        Assert.Equal("本店:1000,1200,20 駅前店:500,400,-20", lst(2))
        Assert.Equal("本店:1000,1200,20 駅前店:500,400,-20 郊外店:200,300,50", lst(3))
        Assert.Equal("3", lst(4))
        Assert.Equal({"店舗の最大数よりオーバーしています。最大数に設定します。", "1-999 です"}, mlstMsg.ToArray())
    End Sub

End Class
