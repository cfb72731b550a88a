'-------------------------------------------------------------------------------
'　プリント範囲（作業画面）：画面定義から範囲項目・期間を並べ、ファンクションキーを受ける
'-------------------------------------------------------------------------------
Public Class Frmプリント範囲

#Region "フォーム内変数定義"
    '呼出し元から受け取るもの
    Public mcnnMate As NpgsqlConnection
    ''' <summary>
    ''' Supplies mintSYSDATE, the database date in yyyyMMdd form, which sub画面初期化 uses for the
    ''' year-month and date defaults.
    ''' </summary>
    Public gobjCommDB As clsCommDB
    ''' <summary>
    ''' Holds the file name only. FrmMT2622_設定 adds gstrAPL_PATH in front of it when it rewrites the
    ''' printer.
    ''' </summary>
    Public mstr画面定義_File As String
    ''' <summary>
    ''' gudt項目Data is read at indexes 1 to 15 by item number, and each box array at 1 and 2. All of
    ''' them must be filled before Load, which reads them.
    ''' </summary>
    Public gudtCommandData() As udtCommandData
    Public gudt項目Data() As udt項目Data
    Public gudtチェックボックス項目Data() As udtボックス項目Data
    Public gudtラジオボックス項目Data() As udtボックス項目Data

    'ファンクションキーの有効・無効（1～24）
    Public Fkey(24) As Boolean
    '中止（初期値へ戻す）の間は項目チェックをしない
    Public mblnChk_Cancel As Boolean
    '実行前チェックで誤りがあれば True（呼出し元が実行を拒否する）
    Public mblnERR_On As Boolean
    '担当者（担当者変更で更新、終了時に呼出し元が設定ファイルへ）
    Public glngIni担当者 As Long

    'F1～F12・Shift+F1～F12（13～24）のうち、自分で処理しないキーを渡す
    Public Event Frmプリント範囲_Out(ByVal e As Integer)
    'Shown の最後に発生
    Public Event Frmプリント範囲_ShownGo()

    '帳票項目名（gudt項目Data の番号）
    Private Const C_店舗 As Integer = 1
    ''' <summary>
    ''' Year-month and date get their own defaults, value checks and comparison values. All other
    ''' items are treated as digit-only codes.
    ''' </summary>
    Private Const C_年月 As Integer = 2
    Private Const C_日付 As Integer = 3

    'ファンクションキー
    Private Const C_F中止 As Integer = 3
    ''' <summary>
    ''' 13 is Shift+F1, because the KeyDown handler adds 12 to the key number when Shift is held.
    ''' </summary>
    Private Const C_F実行 As Integer = 12
    Private Const C_F担当 As Integer = 13

    '項目番号順のコントロール（0 は未使用）
    Private mlbl項目() As Label
    ''' <summary>
    ''' Index 0 of each control array is Nothing, so index i lines up with gudt項目Data(i).
    ''' </summary>
    Private mtxtFrom() As NnsTextBox.NnsTextBox
    Private mlblから() As Label
    Private mtxtTo() As NnsTextBox.NnsTextBox
#End Region

    Public Sub New()
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' The order of each array must follow item numbers 1 to 15. If two entries are swapped, a
        ' control gets another item's position, width and defaults.
        mlbl項目 = New Label() {Nothing, lbl店舗, lbl年月, lbl日付, lbl大分類, lbl分類, lbl部門, lbl仕入先, _
                                lblメーカー, lbl商品, lbl得意先, lbl担当者, lblクラス, lbl委託, lblレポート, lblレジ}
        mtxtFrom = New NnsTextBox.NnsTextBox() {Nothing, txt店舗From, txt年月From, txt日付From, txt大分類From, _
                                txt分類From, txt部門From, txt仕入先From, txtメーカーFrom, txt商品From, txt得意先From, _
                                txt担当者From, txtクラスFrom, txt委託From, txtレポートFrom, txtレジFrom}
        mlblから = New Label() {Nothing, lbl店舗から, lbl年月から, lbl日付から, lbl大分類から, lbl分類から, lbl部門から, _
                                lbl仕入先から, lblメーカーから, lbl商品から, lbl得意先から, lbl担当者から, lblクラスから, _
                                lbl委託から, lblレポートから, lblレジから}
        mtxtTo = New NnsTextBox.NnsTextBox() {Nothing, txt店舗To, txt年月To, txt日付To, txt大分類To, txt分類To, _
                                txt部門To, txt仕入先To, txtメーカーTo, txt商品To, txt得意先To, txt担当者To, txtクラスTo, _
                                txt委託To, txtレポートTo, txtレジTo}

        '入力中の項目のメモをキーパネルへ（Tag は項目番号）
        For i As Integer = 1 To 15
            ' Tag carries the item number, so the shared Enter and Leave handlers can find the
            ' item's definition. The From and To boxes of one item share the same number.
            mtxtFrom(i).Tag = i
            mtxtTo(i).Tag = i
            AddHandler mtxtFrom(i).Enter, AddressOf txt項目_Enter
            AddHandler mtxtTo(i).Enter, AddressOf txt項目_Enter
            AddHandler mtxtFrom(i).Leave, AddressOf txt項目_Leave
            AddHandler mtxtTo(i).Leave, AddressOf txt項目_Leave
        Next
    End Sub

#Region "画面表示"
    ''' <summary>
    ''' 呼出し元は定義（チェック・ラジオの _Chk を含む）を ShowDialog の直前に設定するので、ここで反映する。
    ''' </summary>
    Private Sub Frmプリント範囲_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Starts from the module-wide staff number. sub担当者変更 changes only this copy, and the
        ' caller saves it when it finishes.
        glngIni担当者 = mdlMT2622.glngIni担当者
        ' This runs in Load rather than New because the caller fills the definitions only just
        ' before ShowDialog.
        sub画面初期化()
    End Sub

    Private Sub Frmプリント範囲_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focus is set once the form is shown. ShownGo is raised last, so its handlers see the
        ' first item already focused and its memo on the key panel.
        sub初期フォーカス()
        RaiseEvent Frmプリント範囲_ShownGo()
    End Sub

    ''' <summary>
    ''' 画面定義どおりに項目・グループを並べ、初期値を入れる（Load と F3 中止）。
    ''' </summary>
    Private Sub sub画面初期化()
        'システム日付（yyyyMMdd）
        Dim intSYS As Integer = gobjCommDB.mintSYSDATE
        ' The yyyyMMdd integer is split by integer division: \ 10000 gives the year, (\ 100) Mod
        ' 100 gives the month, and Mod 100 gives the day.
        Dim datSYS As Date = DateSerial(intSYS \ 10000, (intSYS \ 100) Mod 100, intSYS Mod 100)

        For i As Integer = 1 To 15
            With gudt項目Data(i)
                '名称・From・（店舗名）・～・To・（店舗名）の順に横へ並べる
                mlbl項目(i).Text = (.mstrName & "").Trim
                mlbl項目(i).TextAlign = ContentAlignment.MiddleLeft
                ' The label is 110 wide, and the From box starts right after it at PosX + 110.
                mlbl項目(i).SetBounds(.mintPosX, .mintPosY, 110, 20)
                Dim intX As Integer = .mintPosX + 110
                For Each txt As NnsTextBox.NnsTextBox In New NnsTextBox.NnsTextBox() {mtxtFrom(i), mtxtTo(i)}
                    txt.NnsMaxByte = .mintNnsMaxByte
                    txt.MaxLength = .mintNnsMaxByte
                    txt.NnsSelAll = True
                    txt.NnsNextFocus = True
                    txt.TabStop = (.mintTabStop = 1)
                Next
                mtxtFrom(i).TabIndex = .mintIndex * 2
                mtxtTo(i).TabIndex = .mintIndex * 2 + 1
                ' The width grows by 8 per allowed byte plus 12. For example, a MaxByte of 5 gives
                ' 5 * 8 + 12 = 52.
                mtxtFrom(i).SetBounds(intX, .mintPosY, .mintNnsMaxByte * 8 + 12, 20)
                intX = mtxtFrom(i).Right + 4
                ' Only the store item makes room for a 150-wide name label plus a 4 gap before the
                ' から label.
                If i = C_店舗 Then
                    lbl店舗NmFrom.SetBounds(intX, .mintPosY + 2, 150, 20)
                    intX = intX + 154
                End If
                mlblから(i).SetBounds(intX, .mintPosY + 2, 20, 20)
                ' The To box sits 24 right of where the から label starts, which leaves the label's
                ' 20 width plus a 4 gap.
                mtxtTo(i).SetBounds(intX + 24, .mintPosY, .mintNnsMaxByte * 8 + 12, 20)
                If i = C_店舗 Then
                    lbl店舗NmTo.SetBounds(mtxtTo(i).Right + 4, .mintPosY + 2, 150, 20)
                End If
                ' Only the label and From box are shown or hidden here. To visibility is set later
                ' by fncTo表示, once the radio buttons have their states.
                mlbl項目(i).Visible = (.mintFlag = 1)
                mtxtFrom(i).Visible = (.mintFlag = 1)

                '初期値：年月・日付はシステム日付、その他は定義の値
                Select Case i
                    Case C_年月
                        ' The slash formats here match what fnc値チェック accepts, so the defaults
                        ' always pass the check.
                        mtxtFrom(i).Text = Format(datSYS, "yyyy/MM")
                        mtxtTo(i).Text = Format(datSYS, "yyyy/MM")
                    Case C_日付
                        mtxtFrom(i).Text = Format(datSYS, "yyyy/MM/dd")
                        mtxtTo(i).Text = Format(datSYS, "yyyy/MM/dd")
                    Case Else
                        ' Format "0" gives plain digits with no separators, which fnc数字 accepts.
                        mtxtFrom(i).Text = Format(.mlngInitFrom, "0")
                        mtxtTo(i).Text = Format(.mlngInitTo, "0")
                End Select
            End With
        Next

        '処理店舗が決まっていれば店舗Fromは固定、店舗Toは出さない
        If gintIni処理店舗 <> 99999 Then
            txt店舗From.Text = Format(gintIni処理店舗, "0")
            txt店舗From.Enabled = False
        End If
        lbl店舗NmFrom.Visible = (gudt項目Data(C_店舗).mintFlag = 1)

        'チェックボックス・ラジオボタン
        subボックス反映(gbox_chk_1, gudtチェックボックス項目Data(1), New Object() {chk1_1, chk1_2})
        subボックス反映(gbox_chk_2, gudtチェックボックス項目Data(2), New Object() {chk2_1, chk2_2})
        subボックス反映(gbox_rbn_1, gudtラジオボックス項目Data(1), New Object() {rbn1_1, rbn1_2})
        subボックス反映(gbox_rbn_2, gudtラジオボックス項目Data(2), New Object() {rbn2_1, rbn2_2, rbn2_3, rbn2_4, rbn2_5, rbn2_6})

        'To の表示（日付Toは期間指定のときだけ）
        For i As Integer = 1 To 15
            mtxtTo(i).Visible = fncTo表示(i)
            mlblから(i).Visible = fncTo表示(i)
        Next
        lbl店舗NmTo.Visible = fncTo表示(C_店舗)

        ' Names are looked up last, after store From may have been replaced by the fixed store.
        sub店舗名表示()
    End Sub

    ''' <summary>
    ''' グループの位置・大きさ・見出しと、各ボタンの位置・名称・表示・選択を定義から設定する。
    ''' </summary>
    Private Sub subボックス反映(ByVal gbox As GroupBox, ByVal udt As udtボックス項目Data, ByVal objBtn() As Object)
        With udt
            gbox.Text = (.mstrGbxNm & "").Trim
            gbox.SetBounds(.mintLocationX, .mintLocationY, .mintSizeWidth, .mintSizeHeight)
            gbox.Visible = (.mintFlag = 1)

            ' The definition always has six slots. Only the first UBound(objBtn) + 1 slots are
            ' applied.
            Dim blnFlag() As Boolean = {.mblnchkNm1Flag, .mblnchkNm2Flag, .mblnchkNm3Flag, .mblnchkNm4Flag, .mblnchkNm5Flag, .mblnchkNm6Flag}
            Dim intX() As Integer = {.mintchkNm1_X, .mintchkNm2_X, .mintchkNm3_X, .mintchkNm4_X, .mintchkNm5_X, .mintchkNm6_X}
            Dim intY() As Integer = {.mintchkNm1_Y, .mintchkNm2_Y, .mintchkNm3_Y, .mintchkNm4_Y, .mintchkNm5_Y, .mintchkNm6_Y}
            Dim strNm() As String = {.mstrchkNm1, .mstrchkNm2, .mstrchkNm3, .mstrchkNm4, .mstrchkNm5, .mstrchkNm6}
            Dim blnChk() As Boolean = {.mblnchkNm1_Chk, .mblnchkNm2_Chk, .mblnchkNm3_Chk, .mblnchkNm4_Chk, .mblnchkNm5_Chk, .mblnchkNm6_Chk}

            ' objBtn is declared As Object, so these members are late-bound. That lets one loop
            ' serve both CheckBox and RadioButton, but it needs Option Strict Off. In one radio
            ' group, setting a later button to Checked clears an earlier one.
            For i As Integer = 0 To UBound(objBtn)
                objBtn(i).Location = New Point(intX(i), intY(i))
                objBtn(i).Text = (strNm(i) & "").Trim
                objBtn(i).Visible = blnFlag(i)
                objBtn(i).Checked = blnChk(i)
            Next
        End With
    End Sub

    ''' <summary>
    ''' To を出す項目か：定義で表示・To表示、処理店舗固定なら店舗は出さない、日付は期間指定のときだけ。
    ''' </summary>
    Private Function fncTo表示(ByVal intI As Integer) As Boolean
        With gudt項目Data(intI)
            ' The item must be shown (Flag 1) and must also allow a To box (ToTxtFlag 1).
            If .mintFlag <> 1 OrElse .mintToTxtFlag <> 1 Then Return False
        End With
        If intI = C_店舗 AndAlso gintIni処理店舗 <> 99999 Then Return False
        ' The date range is used only when rbn2_6 is chosen. Otherwise the date acts as a single
        ' day.
        If intI = C_日付 AndAlso rbn2_6.Checked = False Then Return False
        Return True
    End Function

    ''' <summary>
    ''' 表示されていて入力できる項目のうち、インデックスの最も小さい項目へ。
    ''' </summary>
    Private Sub sub初期フォーカス()
        ' 0 means no item found yet. OrElse keeps gudt項目Data(0) from ever being compared.
        Dim intNo As Integer = 0
        For i As Integer = 1 To 15
            With gudt項目Data(i)
                If .mintFlag = 1 AndAlso mtxtFrom(i).Enabled Then
                    ' The item with the smallest mintIndex wins. On a tie, the lower item number
                    ' stays, because the test is a strict <.
                    If intNo = 0 OrElse .mintIndex < gudt項目Data(intNo).mintIndex Then
                        intNo = i
                    End If
                End If
            End With
        Next
        If intNo > 0 Then
            mtxtFrom(intNo).Focus()
            ' Enter is called directly so the memo appears even when Focus raises no Enter event,
            ' for example when the box already has focus.
            txt項目_Enter(mtxtFrom(intNo), EventArgs.Empty)
        End If
    End Sub

    Private Sub sub店舗名表示()
        lbl店舗NmFrom.Text = fnc店舗名(txt店舗From.Text)
        lbl店舗NmTo.Text = fnc店舗名(txt店舗To.Text)
    End Sub

    ''' <summary>
    ''' 店舗名（見つからないときは空白）。
    ''' </summary>
    Private Function fnc店舗名(ByVal strCD As String) As String
        ' An empty or non-digit code returns "" without a lookup. This also keeps CInt from
        ' failing on text.
        If fnc数字(strCD) = False Then Return ""
        ' gobjTenpo is shared, and each call overwrites its company and code before
        ' fncTENPO_Check.
        With gobjTenpo
            .mintKAISYA = gintIni会社
            .mintCD = CInt(strCD)
            If .fncTENPO_Check() = True Then
                Return .mstrTENPO_Name
            End If
        End With
        Return ""
    End Function

    ''' <summary>
    ''' ファンクションキーの有効・無効を Fkey() のとおりにキーパネルへ。
    ''' </summary>
    Public Sub subFkey_Function()
        For i As Integer = 1 To 24
            ' Index i of Fkey maps to key i on the panel: 1 to 12 are F1 to F12, and 13 to 24 are
            ' the same keys with Shift.
            CntFP.mcntFPintF_FUNC(i) = Fkey(i)
        Next
        CntFP.cntsubFP_Disp(1)
    End Sub
#End Region

#Region "イベント処理"
    Private Sub txt項目_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The memo for the box's item number is trimmed. Concatenating with "" turns a Nothing
        ' memo into an empty string.
        CntFP.mcntFPstrMsg = (gudt項目Data(CInt(sender.Tag)).mstrMemo1 & "").Trim
        CntFP.cntsubFP_Disp(5)
    End Sub

    Private Sub txt項目_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        CntFP.mcntFPstrMsg = ""
        CntFP.cntsubFP_Disp(5)
        ' During F3 reset, focus moves raise Leave. Skipping here avoids name lookups part-way
        ' through the reset, and sub画面初期化 refreshes the names at its end anyway.
        If mblnChk_Cancel = True Then Exit Sub
        If CInt(sender.Tag) = C_店舗 Then
            sub店舗名表示()
        End If
    End Sub

    Private Sub rbn2_6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbn2_6.CheckedChanged
        ' This runs on both check and uncheck, and also when subボックス反映 sets rbn2_6, so the date To
        ' follows the option at all times.
        txt日付To.Visible = fncTo表示(C_日付)
        lbl日付から.Visible = fncTo表示(C_日付)
    End Sub

    ''' <summary>
    ''' F1～F12、Shift 付きは 13～24。有効なキーだけ cntFkey_Down になる。
    ''' </summary>
    Private Sub Frmプリント範囲_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode >= Keys.F1 And e.KeyCode <= Keys.F12 Then
            ' F1 gives 1 and F12 gives 12. Shift+F1 gives 1 + 12 = 13, which is C_F担当.
            Dim intKey As Integer = e.KeyCode - Keys.F1 + 1
            If e.Shift = True Then
                intKey = intKey + 12
            End If
            ' Handled stops the key from being processed further, whether the panel accepts it or
            ' not.
            e.Handled = True
            CntFP.cntFkey_Down_Chk(intKey)
        End If
    End Sub

    ''' <summary>
    ''' 3 中止・13 担当者はここで、12 実行は項目チェックの後に、その他はそのまま呼出し元へ。
    ''' </summary>
    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down
        Select Case e
            Case C_F中止
                sub中止()
            Case C_F担当
                sub担当者変更()
            Case C_F実行
                'グラフ画面が店舗名を読むので、入力中の店舗も名称を合わせてから
                sub店舗名表示()
                mblnERR_On = Not fnc項目チェック()
                RaiseEvent Frmプリント範囲_Out(e)
            Case Else
                RaiseEvent Frmプリント範囲_Out(e)
        End Select
    End Sub
#End Region

#Region "実行処理"
    ''' <summary>
    ''' F3 中止：すべての項目を初期値へ戻す。
    ''' </summary>
    Private Sub sub中止()
        ' Set before the reset so Leave events raised by focus changes skip their work. It is
        ' cleared at the end so normal checks resume.
        mblnChk_Cancel = True
        CntFP.mcntFPstrMsg = ""
        CntFP.cntsubFP_Disp(5)
        sub画面初期化()
        ' A reset form counts as having no errors until the next F12.
        mblnERR_On = False
        sub初期フォーカス()
        mblnChk_Cancel = False
    End Sub

    ''' <summary>
    ''' Shift+F1 担当者：番号を入力させ、担当者マスタにあれば担当者を替える。
    ''' </summary>
    Private Sub sub担当者変更()
        ' InputBox returns "" on Cancel and also when the field is cleared. Both count as cancel.
        Dim strCD As String = InputBox("担当者番号を入力してください。", Me.Text, Format(glngIni担当者, "0"))
        'キャンセル
        If strCD = "" Then Exit Sub

        With gobjTanto
            .mintKAISYA = gintIni会社
            ' Only digits, and at most 9 of them, so CLng always fits in a Long.
            If fnc数字(strCD) = True AndAlso Len(strCD) <= 9 Then
                .mlngCD = CLng(strCD)
                If .fncTANTO_Check() = True Then
                    glngIni担当者 = .mlngCD
                    ' Header slot 8 shows the number zero-padded to five digits; 42 becomes 00042.
                    CntHP.mcntHP_NAME(8) = Format(glngIni担当者, "00000")
                    CntHP.mcntHP_Disp()
                    CntFP.mcntFPstrMsg = "担当者：" & .mstrTANTO_Name
                    CntFP.cntsubFP_Disp(5)
                    Exit Sub
                End If
            End If
        End With
        ' This is reached for non-digit input, more than 9 digits, or a number not in the staff
        ' master.
        CntFP.mcntFPstrMsg = "担当者 " & strCD & " は登録されていません。"
        CntFP.cntsubFP_Disp(5)
    End Sub

    ''' <summary>
    ''' 表示している項目の空白・数値・日付・From＞To を調べ、最初の誤りへフォーカスして False。
    ''' </summary>
    Private Function fnc項目チェック() As Boolean
        ' Only shown items are checked, in item-number order, with From before To. The first
        ' failure gets focus and ends the check.
        For i As Integer = 1 To 15
            If gudt項目Data(i).mintFlag = 1 Then
                If fnc値チェック(i, mtxtFrom(i).Text) = False Then
                    mtxtFrom(i).Focus()
                    Return False
                End If
                If fncTo表示(i) = True Then
                    ' From has already passed its check. OrElse compares only once To is also
                    ' valid, so CDec and CDate in fnc比較値 cannot fail.
                    If fnc値チェック(i, mtxtTo(i).Text) = False OrElse _
                       fnc比較値(i, mtxtFrom(i).Text) > fnc比較値(i, mtxtTo(i).Text) Then
                        mtxtTo(i).Focus()
                        Return False
                    End If
                End If
            End If
        Next
        Return True
    End Function

    Private Function fnc値チェック(ByVal intI As Integer, ByVal strText As String) As Boolean
        Select Case intI
            Case C_年月
                ' Year-month text is made into a full date by adding "/01", so a month of 13
                ' fails.
                Return strText <> "" AndAlso IsDate(strText & "/01")
            Case C_日付
                Return strText <> "" AndAlso IsDate(strText)
            Case Else
                Return fnc数字(strText)
        End Select
    End Function

    ''' <summary>
    ''' From・To の比較用の値（年月・日付は yyyyMMdd）。
    ''' </summary>
    Private Function fnc比較値(ByVal intI As Integer, ByVal strText As String) As Decimal
        Select Case intI
            Case C_年月
                ' Both year-month and date become one yyyyMMdd number, so From and To compare in
                ' calendar order.
                Return CDec(Format(CDate(strText & "/01"), "yyyyMMdd"))
            Case C_日付
                Return CDec(Format(CDate(strText), "yyyyMMdd"))
            Case Else
                ' Other items are digit strings that have already been checked. Decimal holds long
                ' codes that would overflow a Long.
                Return CDec(strText)
        End Select
    End Function

    ''' <summary>
    ''' 半角数字だけで空白でなければ True。
    ''' </summary>
    Private Function fnc数字(ByVal strText As String) As Boolean
        ' Like "*[!0-9]*" matches any text with at least one character outside 0 to 9. So minus
        ' signs, points and spaces all fail.
        Return strText <> "" AndAlso Not strText Like "*[!0-9]*"
    End Function
#End Region

End Class
