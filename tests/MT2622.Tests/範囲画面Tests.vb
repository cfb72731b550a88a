'-------------------------------------------------------------------------------
'　範囲画面（Frmプリント範囲）からの実行：入力チェック、中止、期間、対象店舗、該当なし
'-------------------------------------------------------------------------------
<Collection("画面")>
Public Class 範囲画面Tests

    Public Sub New()
        subDB初期化()
        sub共通初期化()
        ' Gives fiscal start 4 and closing day 20 for the period test.
        fncSQL("INSERT INTO SYSTM VALUES (@p0, 4, 20)", C_会社)
        fncSQL("INSERT INTO TENPO VALUES (@p0, 1, '本店'), (@p0, 2, '二号店')", C_会社)
    End Sub

    <Fact>
    Public Sub 入力の誤りはメッセージ17で実行せず中止で初期値に戻り該当なしはメッセージ35()
        Dim lst As New List(Of String)
        Dim frm範囲 As Form = Nothing
        sub範囲画面で(
            Sub()
                frm範囲 = gFrmプリント範囲
                With gFrmプリント範囲
                    .txt店舗From.Text = ""
                    .CntFP.cntFkey_Down_Chk(12)
                    lst.Add(.CntFP.mcntFPstrMsg)
                    ' F3 cancels and restores the initial values. An emptied From store comes back
                    ' as "0".
                    .CntFP.cntFkey_Down_Chk(3)
                    lst.Add(.txt店舗From.Text)
                    .txt店舗To.Text = "abc"
                    .CntFP.cntFkey_Down_Chk(12)
                    lst.Add(.CntFP.mcntFPstrMsg)
                    .CntFP.cntFkey_Down_Chk(3)
                    .txt日付From.Text = "2026/13/45"
                    .CntFP.cntFkey_Down_Chk(12)
                    lst.Add(.CntFP.mcntFPstrMsg)
                    .CntFP.cntFkey_Down_Chk(3)
                    ' From greater than To is also rejected with message 17.
                    .txt店舗From.Text = "5"
                    .txt店舗To.Text = "3"
                    .CntFP.cntFkey_Down_Chk(12)
                    lst.Add(.CntFP.mcntFPstrMsg)
                    '範囲に店舗もデータも無い
                    .txt店舗From.Text = "50"
                    .txt店舗To.Text = "60"
                    .CntFP.cntFkey_Down_Chk(12)
                    lst.Add(gFrmグラフ.Visible.ToString())
                    .CntFP.cntFkey_Down_Chk(1)
                End With
            End Sub)
        subプログラム実行()

        Dim strMsg17 As String = fncMSG(17)
        Assert.Equal({strMsg17, "0", strMsg17, strMsg17, strMsg17, "False"}, lst.ToArray())
        Assert.Equal({fncMSG(35)}, mlstMsg.ToArray())
        '終了時に破棄され、メッセージボックスを持ったまま Mono のファイナライザーへ残さない
        Assert.Empty(frm範囲.OwnedForms)
    End Sub

    <Fact>
    Public Sub 期間ごとにその日付の行だけを集計し全店舗はデータの無い店舗も出す()
        '2026/11/18（水）：週 11/15～11/21、締日20の月 10/21～11/20、期首４月の４半期 9/21～12/20、年度 2026/3/21～2027/3/20
        fncSQL("INSERT INTO URTZM (KAISYA, TENPO, HIDUKE, URKEI) VALUES (@p0, 1, 20261118, 1000), (@p0, 1, 20261116, 10000), " _
             & "(@p0, 1, 20261121, 100000), (@p0, 1, 20261110, 1000000), (@p0, 1, 20260925, 10000000), (@p0, 1, 20260401, 100000000), " _
             & "(@p0, 1, 20261122, 1000000000), (@p0, 1, 20260320, 1), (@p0, 1, 20270321, 1)", C_会社)
        Dim lst As New List(Of String)
        ' The radio buttons are reached through functions, so each is looked up when its step runs
        ' on the UI thread.
        Dim rbn() As Func(Of RadioButton) = {Function() gFrmプリント範囲.rbn2_1, Function() gFrmプリント範囲.rbn2_2, Function() gFrmプリント範囲.rbn2_3,
                                            Function() gFrmプリント範囲.rbn2_4, Function() gFrmプリント範囲.rbn2_5, Function() gFrmプリント範囲.rbn2_6}
        For i As Integer = 0 To 5
            ' A per-iteration copy for the queued closures.
            Dim intI As Integer = i
            sub範囲画面で(
                Sub()
                    With gFrmプリント範囲
                        rbn(intI)().Checked = True
                        '期間指定の最後は売上店舗
                        .rbn1_2.Checked = (intI = 5)
                        .rbn1_1.Checked = (intI <> 5)
                        .txt日付From.Text = If(intI = 5, "2026/11/10", "2026/11/18")
                        .txt日付To.Text = "2026/11/18"
                        .CntFP.cntFkey_Down_Chk(12)
                    End With
                End Sub)
            subグラフ画面で(
                Sub()
                    Dim chart = CType(gFrmグラフ.Controls.Find("MSChart1", True)(0), AxMSChart20Lib.AxMSChart)
                    Dim strRow As New List(Of String)
                    For intRow As Short = 1 To chart.RowCount
                        chart.Row = intRow
                        ' Column 2 holds the actual amount.
                        chart.Column = 2
                        strRow.Add(chart.DataGrid.RowLabel(intRow, 1) & ":" & chart.Data)
                    Next
                    lst.Add(gFrmグラフ.lblKikan.Text.Trim & " " & String.Join(" ", strRow))
                    gFrmグラフ.CntFP.cntFkey_Down_Chk(1)
                End Sub)
        Next
        sub範囲画面で(Sub() gFrmプリント範囲.CntFP.cntFkey_Down_Chk(1))
        subプログラム実行()

        Assert.Equal({"日 次 本店:1 二号店:", "週 本店:111 二号店:", "月　次 本店:1011 二号店:", "４半期 本店:1011111 二号店:",
                      "年　次 本店:1111111 二号店:", "期間指定 本店:1011"}, lst.ToArray())
    End Sub

End Class
