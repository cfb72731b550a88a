'-------------------------------------------------------------------------------
'　集計明細（Frm集計明細）：取得元×明細項目の列、店舗別の合計、条件
'-------------------------------------------------------------------------------
Public Class 集計明細Tests

    ''' <summary>
    ''' Connects, sets a fixed group of source and detail flags and the date range 20261201 to
    ''' 20261231 on condition 1, then applies the caller's action before the dialog opens. The
    ''' result is read from gudtOutTable_1 after ShowDialog returns.
    ''' </summary>
    Private Function fnc集計(ByVal act条件 As Action(Of Frm集計明細)) As DataTable
        Dim obj As clsCommDB = fnc接続済み()
        gintIni会社 = C_会社
        Dim frm As New Frm集計明細
        With frm
            .gcnnMate = obj.mcnnMate
            .subPara_new()
            .gPara取得(27).blnGetFlag = True
            .gPara取得(51).blnGetFlag = True
            .gPara明細(2).blnGetFlag = True
            .gPara明細(4).blnGetFlag = True
            .gPara明細(7).blnGetFlag = True
            .gParaヒント(4).strHinto = " /*+ INDEX(urtzm urtzm_idx_1) */ "
            .gPara基本(1).blnWhereFlag = True
            .gPara基本(1).lngFrom = 20261201
            .gPara基本(1).lngTo = 20261231
            ' The action runs after the defaults, so a test can add or override conditions without
            ' repeating the setup.
            act条件(frm)
            .ShowDialog()
        End With
        ' The connection stays open through ShowDialog and is closed only after it returns.
        obj.mcnnMate.Close()
        Return frm.gudtOutTable_1
    End Function

    Private Function fnc行(ByVal dtb As DataTable, ByVal intTenpo As Integer) As String
        ' Rows.Find needs the output table to have a primary key that matches the store number.
        Dim row As DataRow = dtb.Rows.Find(intTenpo)
        ' Joins name=value pairs in column order, with each value turned into Decimal and
        ' formatted without decimals, so one string compares a whole row.
        Return String.Join(",", dtb.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName & "=" & CDec(row(c)).ToString("0")))
    End Function

    <Fact>
    Public Sub 店舗別に取得元ごとの原価売価粗利を合計する()
        subDB初期化()
        ' The row dated 20261130 lies before the range and the last row has another company code,
        ' so neither adds to the totals.
        fncSQL("INSERT INTO URTZM (KAISYA, TENPO, HIDUKE, BUMON, DKEI, URKEI) VALUES " _
             & "(@p0, 1, 20261201, 10, 600, 1000), (@p0, 1, 20261231, 20, 300, 500), (@p0, 2, 20261215, 10, 80, 100), " _
             & "(@p0, 1, 20261130, 10, 1, 1), (@p0 + 1, 1, 20261210, 10, 1, 1)", C_会社)
        fncSQL("INSERT INTO YOSAN (KAISYA, TENPO, HIDUKE, BUMON, DKEI, URKEI) VALUES (@p0, 1, 20261201, 10, 1000, 2000)", C_会社)
        fncSQL("INSERT INTO SIRZM (KAISYA, TENPO, HIDUKE, DKEI, URKEI) VALUES (@p0, 1, 20261201, 5, 5)", C_会社)

        Dim dtb As DataTable = fnc集計(Sub(frm) Return)
        Assert.Equal(2, dtb.Rows.Count)
        ' Store 1 gives DKEI 600+300=900, URKEI 1000+500=1500 and SORI 1500−900=600. Its budget
        ' gives 2000−1000=1000.
        Assert.Equal("GTENPO=1,URIALL_DKEI=900,URIALL_URKEI=1500,URIALL_SORI=600,YOS_B_DKEI=1000,YOS_B_URKEI=2000,YOS_B_SORI=1000", fnc行(dtb, 1))
        '予算の無い店舗は 0
        Assert.Equal("GTENPO=2,URIALL_DKEI=80,URIALL_URKEI=100,URIALL_SORI=20,YOS_B_DKEI=0,YOS_B_URKEI=0,YOS_B_SORI=0", fnc行(dtb, 2))
    End Sub

    <Fact>
    Public Sub 条件の範囲で絞る()
        subDB初期化()
        fncSQL("INSERT INTO URTZM (KAISYA, TENPO, HIDUKE, BUMON, DKEI, URKEI) VALUES " _
             & "(@p0, 1, 20261201, 10, 600, 1000), (@p0, 1, 20261231, 20, 300, 500), (@p0, 2, 20261215, 10, 80, 100)", C_会社)
        Dim dtb As DataTable = fnc集計(
            Sub(frm)
                ' Only the BUMON 20 row lies within 20 to 29, so store 2 (BUMON 10) drops out.
                ' Store 1 keeps 300 and 500, so SORI is 200.
                frm.gPara基本(6).blnWhereFlag = True
                frm.gPara基本(6).lngFrom = 20
                frm.gPara基本(6).lngTo = 29
            End Sub)
        Assert.Equal(1, dtb.Rows.Count)
        Assert.Equal("GTENPO=1,URIALL_DKEI=300,URIALL_URKEI=500,URIALL_SORI=200,YOS_B_DKEI=0,YOS_B_URKEI=0,YOS_B_SORI=0", fnc行(dtb, 1))
    End Sub

End Class
