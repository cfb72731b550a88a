'-------------------------------------------------------------------------------
'　起動・画面定義・終了（mFrmMT2622）と範囲画面（Frmプリント範囲）
'-------------------------------------------------------------------------------
<Collection("画面")>
Public Class 起動Tests

    ''' <summary>
    ''' The screen definition is read and written in this encoding.
    ''' </summary>
    Private Shift_JIS As Text.Encoding = Text.Encoding.GetEncoding("Shift_JIS")

    Public Sub New()
        subDB初期化()
        sub共通初期化()
    End Sub

    <Fact>
    Public Sub 起動すると範囲画面を出し担当者を替えてF1で設定を書き戻して終わる()
        fncSQL("INSERT INTO TANTO VALUES (@p0, 7, '山田')", C_会社)
        Dim strTitle As String = "", strHeader As String = "", strKey As String = "", strStaff As String = ""
        Dim cnn As NpgsqlConnection = Nothing
        sub範囲画面で(
            Sub()
                With gFrmプリント範囲
                    strTitle = .Text
                    strHeader = String.Join("|", .CntHP.mcntHP_NAME.Take(9))
                    ' One character per key from 1 to 17: '1' when the key is enabled.
                    strKey = String.Join("", Enumerable.Range(1, 17).Select(Function(i) If(.CntFP.mcntFPintF_FUNC(i), "1", "0")))
                    ' Kept so the test can check after exit that the program closed it.
                    cnn = gobjCommDB.mcnnMate
                    ' Key 13 (Shift+F1) asks for a new staff number through an InputBox.
                    .CntFP.cntFkey_Down_Chk(13)
                End With
            End Sub)
        '担当者番号の入力
        sub入力("8")
        sub範囲画面で(
            Sub()
                strStaff = gFrmプリント範囲.CntHP.mcntHP_NAME(8)
                gFrmプリント範囲.CntFP.cntFkey_Down_Chk(13)
            End Sub)
        sub入力("7")
        sub範囲画面で(
            Sub()
                strStaff &= "," & gFrmプリント範囲.CntHP.mcntHP_NAME(8)
                gFrmプリント範囲.CntFP.cntFkey_Down_Chk(1)
            End Sub)
        subプログラム実行()

        Assert.Equal("MT2622店別予算グラフ", strTitle)
        Assert.StartsWith("店 別 予 算 グ ラ フ|本部|Ver ", strHeader)
        ' Store, terminal and staff come from the shipped settings.
        Assert.EndsWith("|店舗番号:|1|端末番号:|1|担当者:|00001", strHeader)
        'F1 F3 F12 Shift+F1 Shift+F5 が有効、F5～F8 は無効
        Assert.Equal("10100000000110001", strKey)
        '登録の無い 8 は受け付けず、7 に替わる
        Assert.Equal("00001,00007", strStaff)
        Assert.Equal(ConnectionState.Closed, cnn.State)
        ' The chosen staff number is written back at exit to the start folder's settings file.
        ' sub共通初期化 overwrites that file before the next test.
        Assert.Contains("<Xml担当者>7</Xml担当者>", IO.File.ReadAllText(IO.Path.Combine(gstr起動PATH, "INI", "初期設定.xml")))
    End Sub

    <Fact>
    Public Sub 画面定義が無ければ既定値を書き変更すれば次の起動で読む()
        Dim strTitle As String = ""
        ' First launch without a screen definition, which makes the program write its defaults.
        sub範囲画面で(Sub() gFrmプリント範囲.CntFP.cntFkey_Down_Chk(1))
        subプログラム実行()
        Dim strXml As String = IO.File.ReadAllText(gstr画面定義, Shift_JIS)
        Assert.Contains("店 別 予 算 グ ラ フ", strXml)

        sub共通初期化(False)
        ' The title is edited in the saved file; False keeps the file for the next launch.
        IO.File.WriteAllText(gstr画面定義, strXml.Replace("店 別 予 算 グ ラ フ", "予 算 対 比"), Shift_JIS)
        sub範囲画面で(
            Sub()
                strTitle = gFrmプリント範囲.Text
                gFrmプリント範囲.CntFP.cntFkey_Down_Chk(1)
            End Sub)
        subプログラム実行()
        ' The window title is "MT2622" plus the header with its spaces removed, so "予 算 対 比"
        ' becomes "MT2622予算対比".
        Assert.Equal("MT2622予算対比", strTitle)
    End Sub

    <Fact>
    Public Sub 読めない画面定義はメッセージ90で終わる()
        ' Truncated XML. The program shows message 90 and ends by itself, with no steps queued.
        IO.File.WriteAllText(gstr画面定義, "<XmlData><Xml名称>", Shift_JIS)
        subプログラム実行()
        Assert.Equal({fncMSG(90)}, mlstMsg.ToArray())
    End Sub

End Class
