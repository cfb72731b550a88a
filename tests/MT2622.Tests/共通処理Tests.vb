'-------------------------------------------------------------------------------
'　共通処理（clsCommDB）とマスタ（clsTenpo・clsTanto・clsSystm）
'-------------------------------------------------------------------------------
Public Class 共通処理Tests

    <Fact>
    Public Sub 設定ファイルが無ければ開始できない()
        Dim obj As New clsCommDB
        ' A folder that does not exist, so the settings file cannot be found.
        obj.mstrPATH = IO.Path.Combine(IO.Path.GetTempPath(), "mt2622-none")
        Assert.False(obj.pfc共通開始(Nothing))
    End Sub

    <Fact>
    Public Sub 接続できないサーバーには接続しない()
        Dim obj As clsCommDB = fnc共通処理()
        ' Port 1 on the loopback address refuses connections, and Timeout=3 caps the wait. Opening
        ' must report False rather than throw.
        obj.Xml初期設定.Xmlオラクル = "Host=127.0.0.1;Port=1;Database=mt2622;Username=postgres;Timeout=3"
        Assert.False(obj.pfcDBOpen())
    End Sub

    <Fact>
    Public Sub メッセージはあるものだけ取得できる()
        Dim obj As clsCommDB = fnc接続済み()
        ' Message 35 exists, so True; number 9999 does not, so False.
        Assert.True(obj.FncGET_MSG(35, 35))
        Assert.Equal("該当するデータがありません。", obj.mstrMsg_1)
        Assert.False(obj.FncGET_MSG(9999, 9999))
        obj.mcnnMate.Close()
    End Sub

    <Fact>
    Public Sub 店舗は会社と範囲で店舗順に取得する()
        subDB初期化()
        ' The rows are inserted out of order, and store 2 belongs to the next company (@p0 + 1),
        ' so both the company filter and the ordering are exercised.
        fncSQL("INSERT INTO TENPO VALUES (@p0, 3, '三号店'), (@p0, 1, '本店'), (@p0, 5, '五号店'), (@p0 + 1, 2, '他社店')", C_会社)
        Dim obj As New clsTenpo
        obj.mcnnMate = fnc接続済み().mcnnMate
        obj.mintKAISYA = C_会社
        obj.mintCD = 3
        Assert.True(obj.fncTENPO_Check())
        Assert.Equal("三号店", obj.mstrTENPO_Name)
        obj.mintCD = 2
        ' Store 2 exists only for the other company, so the check fails.
        Assert.False(obj.fncTENPO_Check())

        Dim dtb As New DataTable
        dtb.Columns.Add("TENPOCD", GetType(Integer))
        dtb.Columns.Add("TENPONM", GetType(String))
        ' The range 1 to 3 gives stores 1 and 3 in code order. Store 5 is outside the range and
        ' store 2 belongs to another company.
        obj.Fnc店舗をDataTableへ(dtb, 1, 3)
        Assert.Equal({"1:本店", "3:三号店"}, dtb.Rows.Cast(Of DataRow).Select(Function(r) r("TENPOCD") & ":" & r("TENPONM")).ToArray())
        obj.mcnnMate.Close()
        ' subDB初期化 clears only C_会社, so the other company's row is removed here.
        fncSQL("DELETE FROM TENPO WHERE KAISYA = @p0", C_会社 + 1)
    End Sub

    <Fact>
    Public Sub 担当者とシステムはあるときだけ取得できる()
        subDB初期化()
        fncSQL("INSERT INTO TANTO VALUES (@p0, 7, '山田')", C_会社)
        fncSQL("INSERT INTO SYSTM VALUES (@p0, 4, 20)", C_会社)
        Dim cnn As NpgsqlConnection = fnc接続済み().mcnnMate
        Dim objTanto As New clsTanto With {.mcnnMate = cnn, .mintKAISYA = C_会社, .mlngCD = 7}
        Assert.True(objTanto.fncTANTO_Check())
        Assert.Equal("山田", objTanto.mstrTANTO_Name)
        objTanto.mlngCD = 8
        Assert.False(objTanto.fncTANTO_Check())

        Dim objSystm As New clsSystm With {.mcnnMate = cnn}
        objSystm.mudtSYSTM(0).mintKAISYA = C_会社
        Assert.True(objSystm.fncシステム_get())
        Assert.Equal({4, 20}, {objSystm.mudtSYSTM(0).mintHAJIME, objSystm.mudtSYSTM(0).mintSIME})
        ' Cleared before looking up a company that has no row, so values from the last lookup
        ' cannot remain.
        objSystm.subシステム_Clear_All()
        objSystm.mudtSYSTM(0).mintKAISYA = C_会社 + 1
        Assert.False(objSystm.fncシステム_get())
        cnn.Close()
    End Sub

End Class
