''' <summary>
''' Hosts a per-store comparison screen in which each store's sales, purchase and profit totals are
''' set against the matching figures from the YOS_B_ source columns. On load it opens or borrows the
''' database connection, shares it with the lookup objects, copies the settings, parses the screen
''' definition into the global item, checkbox, radio and header arrays, and builds empty DataTables.
''' On Shown it sets up the range form gFrmプリント範囲 and shows it modally, and that form is the working
''' screen. Key events from the range form and the graph form both arrive in gFrmプリント範囲_Out. There,
''' F12 fills the query slots of gFrm集計明細 and runs it, folds its output rows per store into
''' gdtbMain, sorts the table and splits it into the per-measure tables before showing gFrmグラフ. The
''' process ends when the range form closes, because this form closes right after it.
''' </summary>
Public Class mFrmMT2622
#Region "フォーム内変数定義"
    'フォームの状態フラグ
    Private mblnDBOpen As Boolean

    '帳票画面定義用INIファイル名 
    Dim mstr画面定義_File As String = "\INI\MT2622_店別予算グラフ.xml"

    '帳票画面定義 XMLファイル名のフルパス格納 
    Private mstrXml画面定義_File As String

    ''' <summary>
    ''' Shift_JIS is used both to read the screen definition and to write the default one, so the
    ''' file keeps one encoding from run to run.
    ''' </summary>
    Private Shift_JIS As System.Text.Encoding = _
        System.Text.Encoding.GetEncoding("Shift_JIS")
    ''' <summary>
    ''' Holds the parsed screen definition. XmlData is a structure, so Nothing here gives a value
    ''' whose fields are all Nothing rather than a null reference, which lets subXML_NoFile assign
    ''' its fields without creating anything first.
    ''' </summary>
    Public mXml画面定義 As XmlData = Nothing
    ''' <summary>
    ''' One serializer for XmlData serves both the read in subXml_画面定義_Read and the write of the
    ''' defaults in subXML_NoFile, so both sides use the same element layout.
    ''' </summary>
    Private serializer As New System.Xml.Serialization.XmlSerializer(GetType(XmlData))

    ''' <summary>
    ''' Decides whether F12 goes on to the graph. subﾃﾞｰﾀ取得 adds the aggregation output rows to it,
    ''' then subデータ取得処理 overwrites it with the final gdtbMain row count, and that count is the one
    ''' checked.
    ''' </summary>
    Private mdecRec_Cnt As Decimal = 0
    Private mdecRec_Cnt_M As Decimal = 0
    Private mdecRec_Cnt_T As Decimal = 0

    Private mTxtBox As NnsTextBox.NnsTextBox
    Private mintTag As Integer
    Private mstrCommand As String

    '設定ファイル書込み項目名
    Private Const C_F終了 As Integer = 1
    ''' <summary>
    ''' Function key numbers. gFrmプリント範囲_Out receives one of them as its argument and picks its
    ''' action by it. Numbers with no Case branch there do nothing when pressed.
    ''' </summary>
    Private Const C_F中止 As Integer = 3
    Private Const C_F印刷 As Integer = 5
    Private Const C_F即印刷 As Integer = 6
    Private Const C_FＰＤＦ As Integer = 7
    Private Const C_FＣＳＶ As Integer = 8
    Private Const C_F実行 As Integer = 12
    Private Const C_F担当 As Integer = 13
    Private Const C_F設定 As Integer = 17

    '帳票項目名
    Private Const C_店舗 As Integer = 1
    ''' <summary>
    ''' Item numbers are indices into gudt項目Data.
    ''' </summary>
    Private Const C_年月 As Integer = 2
    Private Const C_日付 As Integer = 3
    Private Const C_大分 As Integer = 4
    Private Const C_分類 As Integer = 5
    Private Const C_部門 As Integer = 6
    Private Const C_仕入先 As Integer = 7
    Private Const C_メーカー As Integer = 8
    Private Const C_商品 As Integer = 9
    Private Const C_得意先 As Integer = 10
    ''' <summary>
    ''' C_担当者 (11) is also used directly as the gPara基本 slot for the staff filter in sub集計明細_共通項目作成,
    ''' while every other filter item there uses a literal slot number.
    ''' </summary>
    Private Const C_担当者 As Integer = 11
    Private Const C_担当者変更 As Integer = 91
    Private Const C_クラス As Integer = 12
    Private Const C_委託 As Integer = 13
    Private Const C_レポート As Integer = 14
    Private Const C_レジ As Integer = 15


    '---- チェックボックス項目名 ↓----
    Private Const C_チェック1 As Integer = 1
    ''' <summary>
    ''' Indices into gudtチェックボックス項目Data. subXml_to_項目Data fills slot 1 from Xmlチェック1 and slot 2 from
    ''' Xmlチェック2.
    ''' </summary>
    Private Const C_チェック2 As Integer = 2
    '---- チェックボックス項目名 ↑----

    '---- ラジオボタン項目名 ↓----
    Private Const C_ラジオ1 As Integer = 1
    ''' <summary>
    ''' Indices into gudtラジオボックス項目Data. Group 2 is the period selector: its six buttons map to
    ''' gintRbnFlag2 values 1 to 6 and to the Case branches of sub日付範囲取得.
    ''' </summary>
    Private Const C_ラジオ2 As Integer = 2
    '---- ラジオボタン項目名 ↑----

    '---- 帳票ヘッダー行 ↓----
    Private Const C_ヘッダー1 As Integer = 1
    ''' <summary>
    ''' Indices into gudt帳票ヘッダー項目Data, one for each of the header lines A to D in the definition.
    ''' </summary>
    Private Const C_ヘッダー2 As Integer = 2
    Private Const C_ヘッダー3 As Integer = 3
    Private Const C_ヘッダー4 As Integer = 4
    '---- 帳票ヘッダー行 ↑----

    Private Const C_基本 As Integer = 0
    Private Const C_バラ As Integer = 1

#End Region

    ''' <summary>
    ''' Entry point. It runs this form as the application's main form, so the message loop, and with
    ''' it the process, ends when this form closes.
    ''' </summary>
    Public Shared Sub Main()
        Dim mFrmMT2622 As New mFrmMT2622
        System.Windows.Forms.Application.Run(mFrmMT2622)
    End Sub

    ''' <summary>
    ''' Copies the current staff number, staff level and last CSV write path back into Xml初期設定
    ''' before psb共通終了 runs, so the end routine sees values changed during the session, such as the
    ''' staff number taken from the range form on F1.
    ''' </summary>
    Private Sub mFrmMT2622_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        gobjCommDB.Xml初期設定.Xml担当者 = Format(glngIni担当者, "0")
        gobjCommDB.Xml初期設定.Xml担当Level = Format(gintIni担当Level, "0")
        gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast = gstrIniCSV_WRITE_PATHLast
        'Oracle切断
        gobjCommDB.psb共通終了()
        ' mblnDBOpen is True only when Load opened the connection itself. A connection that was
        ' already open when the form loaded belongs to whoever opened it, so it is left open here.
        If mblnDBOpen = True Then
            gobjCommDB.mcnnMate.Close()
        End If
        ' The lookup objects are released only after the connection they share has been handled
        ' above.
        gobjCommDB = Nothing
        gobjTenpo = Nothing
        gobjDbnri = Nothing
        gobjBunri = Nothing
        gobjBumon = Nothing
        gobjTanto = Nothing
        gobjSystm = Nothing
        gobjSiire = Nothing
        gobjMaker = Nothing
        gobjClass = Nothing
        gobjSyohn = Nothing
        gobjKmf = Nothing
        gobjRegmf = Nothing
        ' The forms are disposed, not only dropped: Mono's finalizer takes each owned message box off
        ' its form and lays that form out again, after its fonts may already be gone.
        gFrmグラフ.Dispose()
        gFrm集計明細.Dispose()
        gFrmプリント範囲.Dispose()
        gFrmMs_Get = Nothing
        gFrm集計明細 = Nothing
        gFrmプリント範囲 = Nothing
        gFrmグラフ = Nothing

    End Sub

    ''' <summary>
    ''' Order matters in Load. The start path must be in gobjCommDB before pfc共通開始, the connection
    ''' must exist before it is handed to the lookup objects, and mstrCommand must be read before
    ''' subXml_画面定義_Read, because the parse at its end splits that string.
    ''' </summary>
    Private Sub mFrmMT2622_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        gstrVER = "Ver " & Me.ProductVersion

        '起動時のパス取得
        gstrAPL_PATH = System.Windows.Forms.Application.StartupPath

        'フォルダパスセット
        gobjCommDB.mstrPATH = gstrAPL_PATH

        'プログラム開始
        If gobjCommDB.pfc共通開始(Nothing) = False Then
            ' End stops the process at once. FormClosed is not raised, so none of the cleanup
            ' there runs for a start that fails here.
            MsgBox("プログラム開始できませんでした。強制終了いたします。")
            End
        End If

        ' When mcnnMate is closed, gobjCommDB opens its own connection and this form adopts it,
        ' marking it as one to close on exit. When mcnnMate is already open, it is pushed into
        ' gobjCommDB instead and mblnDBOpen stays False.
        If mcnnMate.State = ConnectionState.Closed Then
            'データベースオープン
            If gobjCommDB.pfcDBOpen = False Then
                MsgBox("データベースに接続できませんでした。強制終了いたします。")
                End
            End If
            mcnnMate = gobjCommDB.mcnnMate
            mblnDBOpen = True
        Else
            gobjCommDB.mcnnMate = mcnnMate
            mblnDBOpen = False
        End If


        ' Every lookup object and sub-form is given the same connection, so all their queries run
        ' on one session.
        gobjTenpo.mcnnMate = gobjCommDB.mcnnMate
        gobjDbnri.mcnnMate = gobjCommDB.mcnnMate
        gobjBunri.mcnnMate = gobjCommDB.mcnnMate
        gobjBumon.mcnnMate = gobjCommDB.mcnnMate
        gobjTanto.mcnnMate = gobjCommDB.mcnnMate
        gobjSystm.mcnnMate = gobjCommDB.mcnnMate
        gobjSiire.mcnnMate = gobjCommDB.mcnnMate
        gobjMaker.mcnnMate = gobjCommDB.mcnnMate
        gobjClass.mcnnMate = gobjCommDB.mcnnMate
        gobjSyohn.mcnnMate = gobjCommDB.mcnnMate
        gobjKmf.mcnnMate = gobjCommDB.mcnnMate
        gobjRegmf.mcnnMate = gobjCommDB.mcnnMate
        gFrmMs_Get.mcnnMate = gobjCommDB.mcnnMate
        gFrm集計明細.gcnnMate = gobjCommDB.mcnnMate
        gFrmプリント範囲.mcnnMate = gobjCommDB.mcnnMate

        ' The lookup objects also get a reference to gobjCommDB itself, and the range form gets
        ' one just below.
        gobjTenpo.mobjcommDB = gobjCommDB
        gobjDbnri.mobjcommDB = gobjCommDB
        gobjBunri.mobjcommDB = gobjCommDB
        gobjBumon.mobjcommDB = gobjCommDB
        gobjTanto.mobjcommDB = gobjCommDB
        gobjSystm.mobjcommDB = gobjCommDB
        gobjSiire.mobjcommDB = gobjCommDB
        gobjMaker.mobjcommDB = gobjCommDB
        gobjClass.mobjcommDB = gobjCommDB
        gobjSyohn.mobjcommDB = gobjCommDB
        gobjKmf.mobjcommDB = gobjCommDB
        gobjRegmf.mobjcommDB = gobjCommDB

        gFrmプリント範囲.gobjCommDB = gobjCommDB

        ' pfcGetSysdate fills mintSYSDATE and mintSYSDATE_Time, which are read on the next two
        ' lines, so it must be called first.
        gobjCommDB.pfcGetSysdate()
        gintSTART_Date = gobjCommDB.mintSYSDATE
        gintSTART_Time = gobjCommDB.mintSYSDATE_Time

        '設定ファイルから情報を取得
        gintIni会社 = gobjCommDB.Xml初期設定.Xml会社
        ' Each entry from the settings file is copied into a global with a matching name. Of
        ' these, this form later reads gintIni処理店舗, gintIni週開始曜日, gstrIniPDF_PATH, the company,
        ' store, terminal and staff numbers and the company name.
        gintIni店舗 = gobjCommDB.Xml初期設定.Xml店舗
        gstrIni名称 = gobjCommDB.Xml初期設定.Xml名称
        gintIni端末 = gobjCommDB.Xml初期設定.Xml端末
        gstrIni端末名称 = gobjCommDB.Xml初期設定.Xml端末名称
        glngIni担当者 = gobjCommDB.Xml初期設定.Xml担当者
        gintInt複数起動 = gobjCommDB.Xml初期設定.Xml複数起動
        gstrIniオラクル = gobjCommDB.Xml初期設定.Xmlオラクル
        gstrIniCSV_READ_PATH = gobjCommDB.Xml初期設定.XmlCSV_READ_PATH
        gstrIniCSV_READ_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_READ_PATHLast
        gintIniCSV_READ_Last = gobjCommDB.Xml初期設定.XmlCSV_READ_Last
        gstrIniCSV_WRITE_PATH = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATH
        gstrIniCSV_WRITE_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast
        gintIniCSV_WRITE_Last = gobjCommDB.Xml初期設定.XmlCSV_WRITE_Last
        gstrIniEXCEL_PATH = gobjCommDB.Xml初期設定.XmlEXCEL_PATH
        gstrIniPDF_PATH = gobjCommDB.Xml初期設定.XmlPDF_PATH
        gstrIniLOG_PATH = gobjCommDB.Xml初期設定.XmlLOG_PATH
        gstrIniLOG = gobjCommDB.Xml初期設定.XmlLOG
        gintIni端末Level = gobjCommDB.Xml初期設定.Xml端末Level
        gintIni担当Level = gobjCommDB.Xml初期設定.Xml担当Level
        gintIniメンテMode = gobjCommDB.Xml初期設定.XmlメンテMode
        gblnIni実行chk = gobjCommDB.Xml初期設定.Xml実行チェック
        gintIniSuperPassWord = gobjCommDB.Xml初期設定.XmlSuperPassWord
        gintIniPrintNo = gobjCommDB.Xml初期設定.XmlPrintNo
        gintIni検索 = gobjCommDB.Xml初期設定.Xml検索
        gintIni処理店舗 = gobjCommDB.Xml初期設定.Xml処理店舗
        gstrIniプリンター = gobjCommDB.Xml初期設定.Xmlプリンター
        gintIni週開始曜日 = gobjCommDB.Xml初期設定.Xml週開始曜日
        gintIni下代表示 = gobjCommDB.Xml初期設定.Xml下代表示

        ' Command returns everything on the command line after the program name as one string.
        ' With no arguments it is empty, and Split later turns that into a single empty field.
        mstrCommand = Command()
        '帳票定義(XML)の読み込み
        subXml_画面定義_Read()

        ' The company's system record supplies 期首 and 締日, which sub日付範囲取得 passes to gobj日付管理
        ' whenever a period is worked out.
        gobjSystm.subシステム_Clear_All()
        gobjSystm.mudtSYSTM(0).mintKAISYA = gintIni会社
        gobjSystm.fncシステム_get()

        gint期首 = gobjSystm.mudtSYSTM(0).mintHAJIME
        gint締日 = gobjSystm.mudtSYSTM(0).mintSIME

        'データテーブルの準備
        subDataTable_Set()

    End Sub

    ''' <summary>
    ''' Raised by the range form when it is shown. The year-month text is selected for overtyping
    ''' only when gintIni処理店舗 is not 99999. 99999 is also the value for which sub集計明細_共通項目作成 takes
    ''' the store range from the screen instead of pinning it to one store.
    ''' </summary>
    Private Sub gFrmプリント範囲_ShownGo()
        If gintIni処理店舗 <> 99999 Then
            gFrmプリント範囲.txt年月From.SelectAll()
        End If
    End Sub

    Private Sub FrmMT2622_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Mono does not close a disabled form and raises Shown even after Close in Load, so when
        ' the screen definition could not be read (message 90) the form is enabled and closed here.
        If gudt項目Data(0).mstrMemo1 Is Nothing Then
            Me.Enabled = True
            Me.Close()
            Exit Sub
        End If
        'グラフ画面からのプリントOutイベント作成
        AddHandler gFrmグラフ.Frmプリント範囲_Out, AddressOf gFrmプリント範囲_Out
        AddHandler gFrmプリント範囲.Frmプリント範囲_Out, AddressOf gFrmプリント範囲_Out
        AddHandler gFrmプリント範囲.Frmプリント範囲_ShownGo, AddressOf gFrmプリント範囲_ShownGo
        With gFrmプリント範囲
            ' The range form receives the definition file name and, below, the parsed definition
            ' arrays.
            .mstr画面定義_File = mstr画面定義_File


            ' Each ReDim gives the range form a new array, but the next assignment replaces it
            ' with the very array this form filled. Both forms therefore share one instance, and
            ' changes made through either are seen by the other, such as the check flags set
            ' further down and the radio choice made by subCommand_処理.
            ReDim .gudtCommandData(UBound(gudtCommandData) + 1)
            .gudtCommandData = gudtCommandData
            ReDim .gudtチェックボックス項目Data(UBound(gudtチェックボックス項目Data) + 1)
            .gudtチェックボックス項目Data = gudtチェックボックス項目Data
            ReDim .gudtラジオボックス項目Data(UBound(gudtラジオボックス項目Data) + 1)
            .gudtラジオボックス項目Data = gudtラジオボックス項目Data

            ReDim .gudt項目Data(UBound(gudt項目Data) + 1)
            .gudt項目Data = gudt項目Data
            ' Field 17 of the title line. With the default definition this is the spaced title
            ' followed by blanks. TrimEnd drops the blanks, and the window text then removes every
            ' full-width and half-width space, so 店 別 予 算 グ ラ フ appears as 店別予算グラフ after
            ' gstrPGMID.
            gHeaderTitle = .gudt項目Data(0).mstrMemo1.TrimEnd
            .Text = gstrPGMID & Replace(Replace(gHeaderTitle, "　", ""), " ", "")

            ' Header panel slots 0 to 8 hold the title, company name, version, and label and value
            ' pairs for store, terminal and staff. mcntHP_Disp draws what has been set.
            .CntHP.mcntHP_Init()
            .CntHP.mcntHP_NAME(0) = gHeaderTitle
            .CntHP.mcntHP_NAME(1) = gstrIni名称
            .CntHP.mcntHP_NAME(2) = gstrVER
            .CntHP.mcntHP_NAME(3) = "店舗番号:"
            .CntHP.mcntHP_NAME(4) = Format(gintIni店舗, "####0")
            .CntHP.mcntHP_NAME(5) = "端末番号:"
            .CntHP.mcntHP_NAME(6) = Format(gintIni端末, "####0")
            .CntHP.mcntHP_NAME(7) = "担当者:"
            .CntHP.mcntHP_NAME(8) = Format(glngIni担当者, "####0")

            If Len(mXml画面定義.Xmlプリンター.Trim) > 0 Then
                ' A non-blank printer name from the screen definition goes into header slot 11.
                .CntHP.mcntHP_NAME(11) = mXml画面定義.Xmlプリンター
            End If

            .CntHP.mcntHP_Disp()

            '-------- １）タイトルフォークションキー
            .CntFP.mcntFP_Init()
            ' Each key slot gets an enable flag, a label, a caption and colours. The flags here
            ' are only defaults: they are copied into Fkey below and then partly overridden before
            ' the form is shown.
            .CntFP.mcntFPintF_FUNC(0) = True
            '-------- F1 
            .CntFP.mcntFPintF_FUNC(1) = True
            .CntFP.mcntFPstrL_NAME(1) = "F1"
            .CntFP.mcntFPstrB_NAME(1) = "終了"
            .CntFP.mcntFPcolBColor(1) = Color.LightCoral
            .CntFP.mcntFPcolFColor(1) = Color.Black
            '-------- F3
            .CntFP.mcntFPintF_FUNC(3) = False
            .CntFP.mcntFPstrL_NAME(3) = "F3"
            .CntFP.mcntFPstrB_NAME(3) = "中止"
            .CntFP.mcntFPcolBColor(3) = Color.LightPink
            .CntFP.mcntFPcolFColor(3) = Color.Red
            '-------- F5
            .CntFP.mcntFPintF_FUNC(5) = True
            .CntFP.mcntFPstrL_NAME(5) = "F5"
            .CntFP.mcntFPstrB_NAME(5) = "表示"
            .CntFP.mcntFPcolBColor(5) = gcolB表示
            .CntFP.mcntFPcolFColor(5) = gcolF表示
            '-------- F6
            .CntFP.mcntFPintF_FUNC(6) = True
            .CntFP.mcntFPstrL_NAME(6) = "F6"
            .CntFP.mcntFPstrB_NAME(6) = "即印字"
            .CntFP.mcntFPcolBColor(6) = gcolB即印字
            .CntFP.mcntFPcolFColor(6) = gcolF即印字
            '-------- F7
            .CntFP.mcntFPintF_FUNC(7) = True
            .CntFP.mcntFPstrL_NAME(7) = "F7"
            .CntFP.mcntFPstrB_NAME(7) = "ＰＤＦ"
            .CntFP.mcntFPcolBColor(7) = gcolBＰＤＦ
            .CntFP.mcntFPcolFColor(7) = gcolFＰＤＦ
            '-------- F8
            .CntFP.mcntFPintF_FUNC(8) = False
            .CntFP.mcntFPstrL_NAME(8) = "F8"
            .CntFP.mcntFPstrB_NAME(8) = "ＣＳＶ"
            .CntFP.mcntFPcolBColor(8) = gcolBＣＳＶ
            .CntFP.mcntFPcolFColor(8) = gcolFＣＳＶ
            '-------- F12
            .CntFP.mcntFPintF_FUNC(12) = True
            .CntFP.mcntFPstrL_NAME(12) = "F12"
            .CntFP.mcntFPstrB_NAME(12) = "実行"
            .CntFP.mcntFPcolBColor(12) = Color.White
            .CntFP.mcntFPcolFColor(12) = Color.Black

            '-------- F13
            .CntFP.mcntFPintF_FUNC(13) = False
            .CntFP.mcntFPstrL_NAME(13) = "F1 "
            .CntFP.mcntFPstrB_NAME(13) = "担当者"
            .CntFP.mcntFPcolBColor(13) = Color.LightGray
            .CntFP.mcntFPcolFColor(13) = Color.Black
            '-------- F17
            .CntFP.mcntFPintF_FUNC(17) = False
            ' Slot 17 is C_F設定, the key that opens the FrmMT2622_設定 dialog in gFrmプリント範囲_Out.
            .CntFP.mcntFPstrL_NAME(17) = "F5 "
            .CntFP.mcntFPstrB_NAME(17) = "設定"
            .CntFP.mcntFPcolBColor(17) = Color.LightGray
            .CntFP.mcntFPcolFColor(17) = Color.Black

            ' Fkey mirrors slot flags 1 to 24 before the first draw. Slot 0, enabled above, is not
            ' copied.
            For i As Integer = 1 To 24
                .Fkey(i) = .CntFP.mcntFPintF_FUNC(i)
            Next
            .CntFP.cntsubFP_Disp(1)

            .mblnChk_Cancel = False

            ' The staff number is redrawn padded to five digits, replacing the unpadded value set
            ' above. For example, staff 42 shows as 00042.
            .CntHP.mcntHP_NAME(8) = Format(glngIni担当者, "00000")
            .CntHP.mcntHP_Disp()

            ' Final key state before the form is shown: exit, cancel, execute, staff and settings
            ' on; display, immediate print, PDF and CSV off. subFkey_Function is called only after
            ' all the flags are set.
            .Fkey(1) = True
            .Fkey(3) = True
            .Fkey(5) = False
            .Fkey(6) = False
            .Fkey(7) = False
            .Fkey(8) = False
            .Fkey(12) = True
            .Fkey(13) = True
            .Fkey(17) = True
            .subFkey_Function()

            ' Defaults for the first display: both boxes of checkbox group 1 are ticked and the
            ' first button of radio group 1 is selected. Radio group 2 is left to subCommand_処理.
            .gudtチェックボックス項目Data(1).mblnchkNm1_Chk = True
            .gudtチェックボックス項目Data(1).mblnchkNm2_Chk = True
            .gudtラジオボックス項目Data(1).mblnchkNm1_Chk = True

            subCommand_処理()

            ' ShowDialog blocks here until the range form closes. All the work happens through its
            ' events in the meantime.
            .ShowDialog()
            ' The range form is the working screen. When it closes, this host form closes and the
            ' application ends (enabled first: Mono does not close a disabled form).
            Me.Enabled = True
            Me.Close()
        End With
    End Sub

    ''' <summary>
    ''' Presets the period group (radio group 2) from the first command-line field, and only when
    ''' that group's flag is 1. A String compared with = Nothing is also True when it is empty, so a
    ''' missing argument selects button 6, as do non-numeric text, 0 and any number outside 1 to 6.
    ''' For example, 3 selects button 3 and abc selects button 6. CInt rounds, so 2.7 selects button
    ''' 3.
    ''' </summary>
    Private Sub subCommand_処理()
        Dim i As Integer
        Dim j As Integer = 2
        With gFrmプリント範囲

            If .gudtラジオボックス項目Data(j).mintFlag = 1 Then
                If gudtCommandData(1).mstrConnand = Nothing Then
                    .gudtラジオボックス項目Data(j).mblnchkNm6_Chk = True
                ElseIf IsNumeric(gudtCommandData(1).mstrConnand) = False Then
                    .gudtラジオボックス項目Data(j).mblnchkNm6_Chk = True
                ElseIf CInt(gudtCommandData(1).mstrConnand) = 0 Then
                    .gudtラジオボックス項目Data(j).mblnchkNm6_Chk = True
                Else
                    Select Case CInt(gudtCommandData(1).mstrConnand)
                        Case Is = 1
                            .gudtラジオボックス項目Data(j).mblnchkNm1_Chk = True
                        Case Is = 2
                            .gudtラジオボックス項目Data(j).mblnchkNm2_Chk = True
                        Case Is = 3
                            .gudtラジオボックス項目Data(j).mblnchkNm3_Chk = True
                        Case Is = 4
                            .gudtラジオボックス項目Data(j).mblnchkNm4_Chk = True
                        Case Is = 5
                            .gudtラジオボックス項目Data(j).mblnchkNm5_Chk = True
                        Case Is = 6
                            .gudtラジオボックス項目Data(j).mblnchkNm6_Chk = True
                        Case Else
                            .gudtラジオボックス項目Data(j).mblnchkNm6_Chk = True
                    End Select
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Builds the full path from the start folder and the relative name, then loads it. Any
    ''' exception while deserializing or parsing shows message 90 and closes the form, which the
    ''' Shown handler then finishes.
    ''' </summary>
    Private Sub subXml_画面定義_Read()
        mstrXml画面定義_File = gstrAPL_PATH & mstr画面定義_File

        If System.IO.File.Exists(mstrXml画面定義_File) Then
            ' The reader is closed in both the success and the failure branch, so the file handle
            ' is released whichever way the read ends.
            Dim reader As New System.IO.StreamReader(mstrXml画面定義_File, Shift_JIS)
            Try
                mXml画面定義 = CType _
                      (serializer.Deserialize(reader), XmlData)
                reader.Close()
                ' Parsing runs inside the Try. A definition line with too few fields throws on its
                ' index lookup and is reported with message 90, just like a malformed file.
                subXml_to_項目Data()
            Catch ex As Exception
                With gobjCommDB
                    If .FncGET_MSG(90, 90) = True Then
                        MsgBox((.mstrMsg_1))
                    End If
                End With
                reader.Close()
                Me.Close()
                Exit Sub
            End Try
        Else
            ' With no file, defaults are built in memory, written to the same path and then parsed
            ' exactly as a file that was read.
            subXML_NoFile()
            subXml_to_項目Data()
        End If

    End Sub
    Private Sub subXML_NoFile()
        'XMLファイルが存在しない場合の初期設定
        mXml画面定義.Xml名称 = "Dummy,Name           ,Flag,Key,PosX,PosY,Inde,Tabs,Home,Order,Note,NoteContents          ,ToTxtFlag,InitFrom,     InitTo       ,NnsMaxByte,CopyFlag,Memo1                                                      ,Meno2             ,"
        ' Item lines are comma-separated in the column order named by Xml名称. Field 0 is not read;
        ' then come name, flag, key, X, Y, index, tab stop, home, order, note flag, note text,
        ' text flag, From and To defaults, byte length and copy flag, with the memos in 17 and 18.
        ' sub各項目定義変換処理 reads fields 1 to 18 by position.
        mXml画面定義.Xmlタイトル = "Dummy,           ,0001,000,0000,0000,0000,0000,0999,00000,0000,                      ,000000000,0000000000000,0000000000000,0000000000,00000000,店 別 予 算 グ ラ フ                                       ,                  ,"
        ' Flag 0001 appears only on the title, store, year-month and date lines. So with these
        ' defaults, the store range is the only one of the filter items in sub集計明細_共通項目作成 that is
        ' applied.
        mXml画面定義.Xml店舗 = "Dummy,店舗コード*:   ,0001,003,0270,0124,0001,0001,0003,00001,0000,店舗                  ,000000001,0000000000000,0000000099999,0000000005,00000001,店舗を設定してください。　０－９９９９９                   ,                  ,"
        mXml画面定義.Xml年月 = "Dummy,基準年月*:     ,0001,000,0270,0176,0002,0001,0900,00000,0002,年月                  ,000000001,0000000000000,0000000999999,0000000007,00000000,年月を設定してください。                                   ,                  ,"
        mXml画面定義.Xml日付 = "Dummy,基準日付*:     ,0001,001,0270,0202,0003,0001,0900,00000,0002,日付                  ,000000001,0000000000000,0000099999999,0000000010,00000000,日付を設定してください。                                   ,                  ,"
        ' The To values here, such as 9999 for the classification lines, are the same top values
        ' that sub集計明細_共通項目作成 treats as no filter when From is 0.
        mXml画面定義.Xml大分類 = "Dummy,大分類*:     ,0000,004,0270,0234,0000,0001,0007,00000,0000,大分類                ,000000001,0000000000000,0000000009999,0000000004,00000001,大分類を設定してください。　０－９９９９                   ,                  ,"
        mXml画面定義.Xml分類 = "Dummy,分類*:         ,0000,005,0270,0286,0000,0001,0006,00000,0000,分類                  ,000000001,0000000000000,0000000009999,0000000004,00000001,分類を設定してください。　０－９９９９                     ,                  ,"
        mXml画面定義.Xml部門 = "Dummy,部門*:         ,0000,006,0270,0336,0000,0001,0005,00001,0000,部門                  ,000000001,0000000000000,0000000009999,0000000004,00000001,部門を設定してください。　０－９９９９                     ,                  ,"
        mXml画面定義.Xml仕入先 = "Dummy,仕入先*:     ,0000,007,0270,0386,0000,0001,0008,00001,0000,仕入先                ,000000001,0000000000000,0000000999999,0000000006,00000001,仕入先を設定してください。　０－９９９９９９               ,                  ,"
        mXml画面定義.Xmlメーカー = "Dummy,メーカー*: ,0000,008,0270,0442,0000,0001,0009,00001,0000,メーカー              ,000000001,0000000000000,0000999999999,0000000009,00000001,メーカーを設定してください。　０－９９９９９９９９９       ,                  ,"
        mXml画面定義.Xml商品 = "Dummy,商品*:         ,0000,010,0270,0498,0000,0001,0101,00001,0000,商品　　              ,000000001,0000000000000,0999999999999,0000000013,00000001,商品を設定してください。　０－９９９９９９９９９           ,                  ,"
        mXml画面定義.Xml得意先 = "Dummy,得意先*:     ,0000,012,0270,0554,0000,0001,0022,00001,0000,得意先　              ,000000001,0000000000000,0999999999999,0000000013,00000001,得意先を設定してください。　０－９９９９９９９９９         ,                  ,"
        mXml画面定義.Xml担当者 = "Dummy,担当者*:   　,0000,011,0270,0234,0004,0001,0014,00001,0000,担当者　　            ,000000001,0000000000000,0000000099999,0000000005,00000001,担当者を設定してください。　０－９９９９９９９９９         ,                  ,"
        mXml画面定義.Xmlクラス = "Dummy,クラス*:   　,0000,009,0270,0498,0000,0001,0023,00001,0000,クラス　　            ,000000001,0000000000000,0000000009999,0000000004,00000001,クラスを設定してください。　０－９９９９                   ,                  ,"
        mXml画面定義.Xml委託 = "Dummy,委託   :     　,0000,019,0270,0554,0000,0001,0999,00001,0000,委託　　　            ,000000001,0000000000000,0000000000009,0000000001,00000001,委託を設定してください。　０－９  　　               　　　,                  ,"
        mXml画面定義.Xmlレポート = "Dummy,レポート : ,0000,015,0270,0582,0000,0001,0999,00001,0000,レポート　            ,000000001,0000000000000,0000000009999,0000000004,00000001,レポート番号を設定してください。　０－９９９９  　　       ,                  ,"
        mXml画面定義.Xmlレジ = "Dummy,レジ番号 :     ,0000,020,0220,0480,0000,0001,0999,00001,0000,レジ番号　            ,000000001,0000000000000,0000000009999,0000000004,00000001,レジ番号を設定してください。　０－９９９９  　　      　　 ,                  ,"
        '---- チェックボックス項目  ↓----
        mXml画面定義.Xmlチェック1 = "NotUse,0,プリント店舗,270,410,590,062,1,152,024,個別店舗,1,388,024,店舗合計,0,588,024,box3    ,0,788,024,box4    ,0,588,024,box5    ,0,588,024,box6    ,"
        ' Checkbox and radio lines have 31 fields. Field 0 is not read, 1 is the group flag, 2 the
        ' caption and 3 to 6 the position and size, followed by six groups of flag, X, Y and
        ' caption for boxes 1 to 6.
        mXml画面定義.Xmlチェック2 = "NotUse,0,プリント店舗,192,400,590,062,1,152,024,個別店舗,1,388,024,店舗合計,0,588,024,box3    ,0,788,024,box4    ,0,588,024,box5    ,0,588,024,box6    ,"
        '---- チェックボックス項目  ↑----
        '---- ラジオボックス項目 ↓----
        mXml画面定義.Xmlラジオ1 = "　Use   ,1,対象店舗    ,270,480,590,062,1,152,024,全店舗  ,1,388,024,売上店舗  ,0,588,024,box3    ,0,788,024,box4    ,0,588,024,box5    ,0,588,024,box6    ,"
        ' Radio group 2 lists its buttons in the order 日次, 週, 月次, ４半期, 年次, 期間指定, matching
        ' gintRbnFlag2 values 1 to 6 in subデータ取得処理 and sub日付範囲取得.
        mXml画面定義.Xmlラジオ2 = "　Use   ,1,期間指定    ,030,114,220,300,1,060,040,日 次   ,1,060,080,週      ,1,060,120,月　次  ,1,060,160,４半期  ,1,060,200,年　次  ,1,060,240,期間指定,"
        '---- ラジオボックス項目  ↑----
        '---- 帳票ヘッダー1 ↓----
        mXml画面定義.Xml帳票ヘッダーA = "Dummy ,売上数量,売上客数,売上金額,粗利益,予算,部門,売上数量,客点数,客数,売上金額,客単価,点単価,粗利額,粗利率,売上予算対比,部門名称,構成比,前年対比,構成比,前年対比,構成比,値引金額,前年対比,構成比,前年対比,粗利予算対比,,,,,,"
        ' Header lines must split into at least 31 fields, because sub帳票ヘッダー項目定義変換処理 reads indices
        ' 1 to 30. Empty fields simply give empty header names.
        mXml画面定義.Xml帳票ヘッダーB = "Dummy ,部門    ,売上数量,客点数  ,客数    ,      　,売上金額,客単価  ,点単価  ,粗利額  ,粗利率  ,売上予算対比,,,,,,,,,,,,,,,,,,,,,,,,,"
        mXml画面定義.Xml帳票ヘッダーC = "Dummy ,部門名称,前年対比,構成比　,前年対比,構成比　,前年対比,        ,構成比　,前年対比,構成比　,粗利予算対比,,,,,,,,,,,,,,,,,,,,,,,,,"
        mXml画面定義.Xml帳票ヘッダーD = "Dummy ,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,"
        '---- 帳票ヘッダー ↑----
        mXml画面定義.Xmlプリンター = ""


        ' The defaults are written back with the same encoding, so the next start reads this file
        ' instead of building the defaults again.
        Dim streamWriter As New System.IO.StreamWriter(mstrXml画面定義_File, False, Shift_JIS)
        serializer.Serialize(streamWriter, mXml画面定義)
        streamWriter.Close()

    End Sub

    Private Sub subXml_to_項目Data()

        '固定項目
        gudt項目Data(0).mintHome = C_レポート

        '共通項目
        Dim strData() As String

        'タイトル
        strData = Split(mXml画面定義.Xmlタイトル, ",")
        ' Index 0 holds the title line. Its memo field becomes gHeaderTitle in the Shown handler,
        ' and the Shown handler also tests that field to detect a failed read.
        sub各項目定義変換処理(strData, 0)

        '店舗コード
        strData = Split(mXml画面定義.Xml店舗, ",")
        sub各項目定義変換処理(strData, C_店舗)

        '年月（開始・終了）
        strData = Split(mXml画面定義.Xml年月, ",")
        sub各項目定義変換処理(strData, C_年月)

        '日付（開始・終了）
        strData = Split(mXml画面定義.Xml日付, ",")
        sub各項目定義変換処理(strData, C_日付)

        '大分類（開始・終了）
        strData = Split(mXml画面定義.Xml大分類, ",")
        sub各項目定義変換処理(strData, C_大分)

        '分類（開始・終了）
        strData = Split(mXml画面定義.Xml分類, ",")
        sub各項目定義変換処理(strData, C_分類)

        '部門（開始・終了）
        strData = Split(mXml画面定義.Xml部門, ",")
        sub各項目定義変換処理(strData, C_部門)

        '仕入先（開始・終了）
        strData = Split(mXml画面定義.Xml仕入先, ",")
        sub各項目定義変換処理(strData, C_仕入先)

        'メーカー（開始・終了）
        strData = Split(mXml画面定義.Xmlメーカー, ",")
        sub各項目定義変換処理(strData, C_メーカー)

        '商品（開始・終了）
        strData = Split(mXml画面定義.Xml商品, ",")
        sub各項目定義変換処理(strData, C_商品)

        '得意先（開始・終了）
        strData = Split(mXml画面定義.Xml得意先, ",")
        sub各項目定義変換処理(strData, C_得意先)

        '担当者（開始・終了）
        strData = Split(mXml画面定義.Xml担当者, ",")
        sub各項目定義変換処理(strData, C_担当者)

        'クラス（開始・終了）
        strData = Split(mXml画面定義.Xmlクラス, ",")
        sub各項目定義変換処理(strData, C_クラス)

        '委託（開始・終了）
        strData = Split(mXml画面定義.Xml委託, ",")
        sub各項目定義変換処理(strData, C_委託)

        'レポート（開始・終了）
        strData = Split(mXml画面定義.Xmlレポート, ",")
        sub各項目定義変換処理(strData, C_レポート)

        'レジ（開始・終了）
        strData = Split(mXml画面定義.Xmlレジ, ",")
        sub各項目定義変換処理(strData, C_レジ)

        '---- チェックボックス項目  ↓----
        'Xmlチェック1プリント店舗 
        strData = Split(mXml画面定義.Xmlチェック1, ",")
        ' Two checkbox groups and two radio groups are parsed. Their indices are the ones the
        ' Shown handler and subCommand_処理 use when they set Nm check flags.
        subチェックボックス定義変換処理(strData, C_チェック1)
        'Xmlチェック2 
        strData = Split(mXml画面定義.Xmlチェック2, ",")
        subチェックボックス定義変換処理(strData, C_チェック2)
        '---- チェックボックス項目  ↑----
        '---- ラジオボックス項目 ↓----
        'Xmlラジオ1印字
        strData = Split(mXml画面定義.Xmlラジオ1, ",")
        subラジオボックス定義変換処理(strData, C_ラジオ1)
        'Xmlラジオ2表示区分
        strData = Split(mXml画面定義.Xmlラジオ2, ",")
        subラジオボックス定義変換処理(strData, C_ラジオ2)
        '---- ラジオボックス項目  ↑----
        '---- 帳票ヘッダー1 ↓----
        strData = Split(mXml画面定義.Xml帳票ヘッダーA, ",")
        sub帳票ヘッダー項目定義変換処理(strData, C_ヘッダー1)
        strData = Split(mXml画面定義.Xml帳票ヘッダーB, ",")
        sub帳票ヘッダー項目定義変換処理(strData, C_ヘッダー2)
        strData = Split(mXml画面定義.Xml帳票ヘッダーC, ",")
        sub帳票ヘッダー項目定義変換処理(strData, C_ヘッダー3)
        strData = Split(mXml画面定義.Xml帳票ヘッダーD, ",")
        sub帳票ヘッダー項目定義変換処理(strData, C_ヘッダー4)
        '---- 帳票ヘッダー ↑----
        'プリンター
        gstrPrinterNm = mXml画面定義.Xmlプリンター

        'Command変換処理
        strData = Split(mstrCommand, ",")
        subＣｏｍｍａｎｄ項目定義変換処理(strData)

    End Sub
    ''' <summary>
    ''' Copies up to five comma-separated command fields into gudtCommandData(1) to (5). Further
    ''' fields are ignored, and slots past the number of fields given keep what they held. For
    ''' example, 3,X sets (1) to 3 and (2) to X.
    ''' </summary>
    Private Sub subＣｏｍｍａｎｄ項目定義変換処理(ByVal strData() As String)
        '各項目データバインド

        For i As Integer = 0 To UBound(strData)
            Select Case i
                Case 0
                    gudtCommandData(1).mstrConnand = strData(0)
                Case 1
                    gudtCommandData(2).mstrConnand = strData(1)
                Case 2
                    gudtCommandData(3).mstrConnand = strData(2)
                Case 3
                    gudtCommandData(4).mstrConnand = strData(3)
                Case 4
                    gudtCommandData(5).mstrConnand = strData(4)
                Case Else
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Maps fields 1 to 30 of one header line to mstrHeaderNm1 to 30, skipping field 0. With fewer
    ''' than 31 fields the lookup throws IndexOutOfRangeException, which the Try in subXml_画面定義_Read
    ''' reports as message 90.
    ''' </summary>
    Private Sub sub帳票ヘッダー項目定義変換処理(ByVal strData() As String, ByVal intI As Integer)

        '画面定義_Xml帳票ヘッダーの各項目定義をgudt項目Data配列へセット
        '各項目データバインド

        With gudt帳票ヘッダー項目Data(intI)

            .mstrHeaderNm1 = strData(1)
            .mstrHeaderNm2 = strData(2)
            .mstrHeaderNm3 = strData(3)
            .mstrHeaderNm4 = strData(4)
            .mstrHeaderNm5 = strData(5)
            .mstrHeaderNm6 = strData(6)
            .mstrHeaderNm7 = strData(7)
            .mstrHeaderNm8 = strData(8)
            .mstrHeaderNm9 = strData(9)
            .mstrHeaderNm10 = strData(10)
            .mstrHeaderNm11 = strData(11)
            .mstrHeaderNm12 = strData(12)
            .mstrHeaderNm13 = strData(13)
            .mstrHeaderNm14 = strData(14)
            .mstrHeaderNm15 = strData(15)
            .mstrHeaderNm16 = strData(16)
            .mstrHeaderNm17 = strData(17)
            .mstrHeaderNm18 = strData(18)
            .mstrHeaderNm19 = strData(19)
            .mstrHeaderNm20 = strData(20)
            .mstrHeaderNm21 = strData(21)
            .mstrHeaderNm22 = strData(22)
            .mstrHeaderNm23 = strData(23)
            .mstrHeaderNm24 = strData(24)
            .mstrHeaderNm25 = strData(25)
            .mstrHeaderNm26 = strData(26)
            .mstrHeaderNm27 = strData(27)
            .mstrHeaderNm28 = strData(28)
            .mstrHeaderNm29 = strData(29)
            .mstrHeaderNm30 = strData(30)

        End With

    End Sub
    ''' <summary>
    ''' Fields arrive as strings and are converted implicitly to each member's type. A position of
    ''' 062 becomes 62, and a flag of 1 or 0 assigned to a Boolean member becomes True or False.
    ''' Field 0, the Use or NotUse text, is not read.
    ''' </summary>
    Private Sub subチェックボックス定義変換処理(ByVal strData() As String, ByVal intI As Integer)

        With gudtチェックボックス項目Data(intI)
            '各項目データバインド
            .mintFlag = strData(1) 'フラグ          
            .mstrGbxNm = strData(2)  '名称
            .mintLocationX = strData(3) 'Ｘライン          
            .mintLocationY = strData(4)  'Ｙライン          
            .mintSizeWidth = strData(5)  '横幅            
            .mintSizeHeight = strData(6)  '縦幅            
            .mblnchkNm1Flag = strData(7)  'チェックボックス名1表示フラグ
            .mintchkNm1_X = strData(8)  'チェックボックス名1Ｘライン   
            .mintchkNm1_Y = strData(9)  'チェックボックス名1Ｙライン   
            .mstrchkNm1 = strData(10) 'チェックボックス名1        
            .mblnchkNm2Flag = strData(11)  'チェックボックス名2表示フラグ
            .mintchkNm2_X = strData(12)  'チェックボックス名2Ｘライン   
            .mintchkNm2_Y = strData(13)  'チェックボックス名2Ｙライン   
            .mstrchkNm2 = strData(14) 'チェックボックス名2        
            .mblnchkNm3Flag = strData(15)  'チェックボックス名3表示フラグ
            .mintchkNm3_X = strData(16)  'チェックボックス名3Ｘライン   
            .mintchkNm3_Y = strData(17)  'チェックボックス名3Ｙライン   
            .mstrchkNm3 = strData(18) 'チェックボックス名3        
            .mblnchkNm4Flag = strData(19)  'チェックボックス名4表示フラグ
            .mintchkNm4_X = strData(20)  'チェックボックス名4Ｘライン   
            .mintchkNm4_Y = strData(21)  'チェックボックス名4Ｙライン   
            .mstrchkNm4 = strData(22) 'チェックボックス名4        
            .mblnchkNm5Flag = strData(23)  'チェックボックス名5表示フラグ
            .mintchkNm5_X = strData(24)  'チェックボックス名5Ｘライン   
            .mintchkNm5_Y = strData(25)  'チェックボックス名5Ｙライン   
            .mstrchkNm5 = strData(26) 'チェックボックス名5        
            .mblnchkNm6Flag = strData(27)  'チェックボックス名6表示フラグ
            .mintchkNm6_X = strData(28)  'チェックボックス名6Ｘライン   
            .mintchkNm6_Y = strData(29)  'チェックボックス名6Ｙライン   
            .mstrchkNm6 = strData(30)  'チェックボックス名6        
        End With
    End Sub
    ''' <summary>
    ''' Same field layout and conversions as the checkbox parser, written into gudtラジオボックス項目Data.
    ''' </summary>
    Private Sub subラジオボックス定義変換処理(ByVal strData() As String, ByVal intI As Integer)

        'gudtラジオボックス項目Data配列へセット
        With gudtラジオボックス項目Data(intI)
            '各項目データバインド
            .mintFlag = strData(1) 'フラグ          
            .mstrGbxNm = strData(2)  '名称
            .mintLocationX = strData(3) 'Ｘライン          
            .mintLocationY = strData(4)  'Ｙライン          
            .mintSizeWidth = strData(5)  '横幅            
            .mintSizeHeight = strData(6)  '縦幅            
            .mblnchkNm1Flag = strData(7)  'ラジオボタン名1表示フラグ
            .mintchkNm1_X = strData(8)  'ラジオボタン名1Ｘライン   
            .mintchkNm1_Y = strData(9)  'ラジオボタン名1Ｙライン   
            .mstrchkNm1 = strData(10) 'ラジオボタン名1        
            .mblnchkNm2Flag = strData(11)  'ラジオボタン名2表示フラグ
            .mintchkNm2_X = strData(12)  'ラジオボタン名2Ｘライン   
            .mintchkNm2_Y = strData(13)  'ラジオボタン名2Ｙライン   
            .mstrchkNm2 = strData(14) 'ラジオボタン名2        
            .mblnchkNm3Flag = strData(15)  'ラジオボタン名3表示フラグ
            .mintchkNm3_X = strData(16)  'ラジオボタン名3Ｘライン   
            .mintchkNm3_Y = strData(17)  'ラジオボタン名3Ｙライン   
            .mstrchkNm3 = strData(18) 'ラジオボタン名3        
            .mblnchkNm4Flag = strData(19)  'ラジオボタン名4表示フラグ
            .mintchkNm4_X = strData(20)  'ラジオボタン名4Ｘライン   
            .mintchkNm4_Y = strData(21)  'ラジオボタン名4Ｙライン   
            .mstrchkNm4 = strData(22) 'ラジオボタン名4        
            .mblnchkNm5Flag = strData(23)  'ラジオボタン名5表示フラグ
            .mintchkNm5_X = strData(24)  'ラジオボタン名5Ｘライン   
            .mintchkNm5_Y = strData(25)  'ラジオボタン名5Ｙライン   
            .mstrchkNm5 = strData(26) 'ラジオボタン名5        
            .mblnchkNm6Flag = strData(27)  'ラジオボタン名6表示フラグ
            .mintchkNm6_X = strData(28)  'ラジオボタン名6Ｘライン   
            .mintchkNm6_Y = strData(29)  'ラジオボタン名6Ｙライン   
            .mstrchkNm6 = strData(30)  'ラジオボタン名6        
        End With
    End Sub
    ''' <summary>
    ''' Fields 1 to 18 map by position and field 0 is ignored. Numeric text is converted implicitly,
    ''' so a To default of 0000000099999 becomes 99999. A non-numeric field where a number is
    ''' expected throws, and the file read reports that as message 90.
    ''' </summary>
    Private Sub sub各項目定義変換処理(ByVal strData() As String, ByVal intI As Integer)
        '画面定義_Xmlの各項目定義をgudt項目Data配列へセット
        '各項目データバインド

        With gudt項目Data(intI)
            .mstrName = strData(1) '項目名          
            .mintFlag = strData(2) 'フラグ          
            .mintKey = strData(3)  'ファンクションキーNo
            .mintPosX = strData(4)  'Ｘライン          
            .mintPosY = strData(5)  'Ｙライン          
            .mintIndex = strData(6)  'インデックス      
            .mintTabStop = strData(7)  'タブストップ      
            .mintHome = strData(8) 'ホーム　　　     
            .mintOrder = strData(9)  'オーダー　　     
            .mintNoteFlag = strData(10)  '注意書き表示フラグ
            .mstrNoteContents = strData(11) '注意書き          
            .mintToTxtFlag = strData(12)  'テキスト表示    
            .mlngInitFrom = strData(13) 'Fromデフォルト値   
            .mlngInitTo = strData(14) 'Toデフォルト値     
            .mintNnsMaxByte = strData(15)  'バイト数        
            .mintCopyFlag = strData(16)  'コピーフラグ（項目保持）
            .mstrMemo1 = strData(17) 'メモ１            
            .mstrMemo2 = strData(18)  'メモ２            

        End With
    End Sub

    ''' <summary>
    ''' Builds the columns of gdtbMain and of the five per-measure tables. Each is keyed on TENPOCD,
    ''' with numeric defaults of 0 and an empty name. Clear removes rows but not columns, and adding
    ''' a column name that already exists throws DuplicateNameException, so this must run only once,
    ''' as it does from Load.
    ''' </summary>
    Private Sub subDataTable_Set()
        Dim columPrimaryKeyArray(0) As DataColumn   ' PrimaryKey設定用

        gdtbMain.Clear()
        ' The one-element key array is refilled for each table before it becomes that table's
        ' primary key. The key is what lets Rows.Find look up a store in subRowData_Syori.
        columPrimaryKeyArray(0) = gdtbMain.Columns.Add("TENPOCD", GetType(Integer))
        gdtbMain.Columns("TENPOCD").DefaultValue = 0
        gdtbMain.PrimaryKey = columPrimaryKeyArray
        gdtbMain.Columns.Add("TENPONM", GetType(String))
        gdtbMain.Columns("TENPONM").DefaultValue = ""
        ' Columns ending in _Y take the figures from the YOS_B_ source columns, and the plain
        ' columns take the SIRALL_ and URIALL_ figures. ARITU_Y and ARITU are profit over sales as
        ' a percentage.
        gdtbMain.Columns.Add("URIAGE_Y", GetType(Decimal))
        gdtbMain.Columns("URIAGE_Y").DefaultValue = 0
        gdtbMain.Columns.Add("URIAGE", GetType(Decimal))
        gdtbMain.Columns("URIAGE").DefaultValue = 0
        gdtbMain.Columns.Add("SIIRE_Y", GetType(Decimal))
        gdtbMain.Columns("SIIRE_Y").DefaultValue = 0
        gdtbMain.Columns.Add("SIIRE", GetType(Decimal))
        gdtbMain.Columns("SIIRE").DefaultValue = 0
        gdtbMain.Columns.Add("ARARI_Y", GetType(Decimal))
        gdtbMain.Columns("ARARI_Y").DefaultValue = 0
        gdtbMain.Columns.Add("ARARI", GetType(Decimal))
        gdtbMain.Columns("ARARI").DefaultValue = 0
        gdtbMain.Columns.Add("ZAIKO_Y", GetType(Decimal))
        gdtbMain.Columns("ZAIKO_Y").DefaultValue = 0
        gdtbMain.Columns.Add("ZAIKO", GetType(Decimal))
        gdtbMain.Columns("ZAIKO").DefaultValue = 0
        gdtbMain.Columns.Add("ARITU_Y", GetType(Decimal))
        gdtbMain.Columns("ARITU_Y").DefaultValue = 0
        gdtbMain.Columns.Add("ARITU", GetType(Decimal))
        gdtbMain.Columns("ARITU").DefaultValue = 0

        ' The four measure tables share one shape: Y_DATA, DATA, and RITU, the percentage by which
        ' DATA exceeds Y_DATA. subRow_data_Syori fills them.
        gdtb売上.Clear()
        columPrimaryKeyArray(0) = gdtb売上.Columns.Add("TENPOCD", GetType(Integer))
        gdtb売上.Columns("TENPOCD").DefaultValue = 0
        gdtb売上.PrimaryKey = columPrimaryKeyArray
        gdtb売上.Columns.Add("TENPONM", GetType(String))
        gdtb売上.Columns("TENPONM").DefaultValue = ""
        gdtb売上.Columns.Add("Y_DATA", GetType(Decimal))
        gdtb売上.Columns("Y_DATA").DefaultValue = 0
        gdtb売上.Columns.Add("DATA", GetType(Decimal))
        gdtb売上.Columns("DATA").DefaultValue = 0
        gdtb売上.Columns.Add("RITU", GetType(Decimal))
        gdtb売上.Columns("RITU").DefaultValue = 0

        gdtb仕入.Clear()
        columPrimaryKeyArray(0) = gdtb仕入.Columns.Add("TENPOCD", GetType(Integer))
        gdtb仕入.Columns("TENPOCD").DefaultValue = 0
        gdtb仕入.PrimaryKey = columPrimaryKeyArray
        gdtb仕入.Columns.Add("TENPONM", GetType(String))
        gdtb仕入.Columns("TENPONM").DefaultValue = ""
        gdtb仕入.Columns.Add("Y_DATA", GetType(Decimal))
        gdtb仕入.Columns("Y_DATA").DefaultValue = 0
        gdtb仕入.Columns.Add("DATA", GetType(Decimal))
        gdtb仕入.Columns("DATA").DefaultValue = 0
        gdtb仕入.Columns.Add("RITU", GetType(Decimal))
        gdtb仕入.Columns("RITU").DefaultValue = 0

        gdtb粗利.Clear()
        columPrimaryKeyArray(0) = gdtb粗利.Columns.Add("TENPOCD", GetType(Integer))
        gdtb粗利.Columns("TENPOCD").DefaultValue = 0
        gdtb粗利.PrimaryKey = columPrimaryKeyArray
        gdtb粗利.Columns.Add("TENPONM", GetType(String))
        gdtb粗利.Columns("TENPONM").DefaultValue = ""
        gdtb粗利.Columns.Add("Y_DATA", GetType(Decimal))
        gdtb粗利.Columns("Y_DATA").DefaultValue = 0
        gdtb粗利.Columns.Add("DATA", GetType(Decimal))
        gdtb粗利.Columns("DATA").DefaultValue = 0
        gdtb粗利.Columns.Add("RITU", GetType(Decimal))
        gdtb粗利.Columns("RITU").DefaultValue = 0

        gdtb在庫.Clear()
        columPrimaryKeyArray(0) = gdtb在庫.Columns.Add("TENPOCD", GetType(Integer))
        gdtb在庫.Columns("TENPOCD").DefaultValue = 0
        gdtb在庫.PrimaryKey = columPrimaryKeyArray
        gdtb在庫.Columns.Add("TENPONM", GetType(String))
        gdtb在庫.Columns("TENPONM").DefaultValue = ""
        gdtb在庫.Columns.Add("Y_DATA", GetType(Decimal))
        gdtb在庫.Columns("Y_DATA").DefaultValue = 0
        gdtb在庫.Columns.Add("DATA", GetType(Decimal))
        gdtb在庫.Columns("DATA").DefaultValue = 0
        gdtb在庫.Columns.Add("RITU", GetType(Decimal))
        gdtb在庫.Columns("RITU").DefaultValue = 0

        gdtb粗利率.Clear()
        columPrimaryKeyArray(0) = gdtb粗利率.Columns.Add("TENPOCD", GetType(Integer))
        gdtb粗利率.Columns("TENPOCD").DefaultValue = 0
        gdtb粗利率.PrimaryKey = columPrimaryKeyArray
        gdtb粗利率.Columns.Add("TENPONM", GetType(String))
        gdtb粗利率.Columns("TENPONM").DefaultValue = ""
        gdtb粗利率.Columns.Add("Y_DATA", GetType(Decimal))
        gdtb粗利率.Columns("Y_DATA").DefaultValue = 0
        gdtb粗利率.Columns.Add("DATA", GetType(Decimal))
        gdtb粗利率.Columns("DATA").DefaultValue = 0
        gdtb粗利率.Columns.Add("RITU", GetType(Decimal))
        gdtb粗利率.Columns("RITU").DefaultValue = 0

    End Sub
    ''' <summary>
    ''' Feeds every output row of the aggregation form into gdtbMain, one row at a time. subﾃﾞｰﾀ取得
    ''' calls this with type 1 after the aggregation dialog returns.
    ''' </summary>
    Private Sub subdtbData_To_dtbMain_Syori(ByVal intType As Integer)
        Dim i As Integer
        Dim intMax As Integer
        With gFrm集計明細
            intMax = .gudtOutTable_1.Rows.Count
            For i = 0 To (intMax - 1)
                subRowData_Syori(intType, .gudtOutTable_1.Rows(i))
            Next
        End With
    End Sub
    Private Sub subRowData_Syori(ByVal intTYpe As Integer, ByVal dROW As DataRow)
        Dim objKey(0) As Object
        With gItemData

            .intTenpo = dROW("GTENPO")
            If intTYpe = 1 Then
                ' Source amounts are divided by 1000 before they are stored. For example,
                ' URIALL_URKEI 1,250,000 and URIALL_SORI 300,000 give sales of 1250 and profit of
                ' 300, a rate of 24.
                .decSiire_Y = CDec(dROW("YOS_B_DKEI")) / 1000
                .decUriage_Y = CDec(dROW("YOS_B_URKEI")) / 1000
                .decArari_Y = CDec(dROW("YOS_B_SORI")) / 1000
                ' The rates worked out here avoid dividing by zero sales, but they are not what
                ' gdtbMain stores: subMain_Update works the rates out again from the running
                ' totals.
                If .decUriage_Y = 0 Then
                    .decAritu_Y = 0
                Else
                    .decAritu_Y = (.decArari_Y / .decUriage_Y) * 100
                End If

                .decSiire = ((CDec(dROW("SIRALL_DKEI")) / 1000))
                .decUriage = (CDec(dROW("URIALL_URKEI")) / 1000)
                .decArari = (CDec(dROW("URIALL_SORI")) / 1000)
                If .decUriage = 0 Then
                    .decAritu = 0
                Else
                    .decAritu = (.decArari / .decUriage) * 100
                End If

            Else
                ' For any other type only the stock figure is read. subMain_Update changes nothing
                ' for other types, so a new row keeps only the zeros that subMain_Insert sets.
                .decZaiko = ((CDec(dROW("TOT1_DKEI")) / 1000))
            End If

            objKey(0) = .intTenpo
            ' Find uses the TENPOCD primary key, so each store has at most one row. A store
            ' already in the table, including any placed there in subデータ取得処理 before the fetch, is
            ' updated rather than added again.
            Dim rowFind As DataRow = gdtbMain.Rows.Find(objKey)

            If rowFind Is Nothing Then
                subMain_Insert(intTYpe)
            Else
                subMain_Update(intTYpe, rowFind)
            End If


        End With
    End Sub
    ''' <summary>
    ''' Looks up the store name first. When fncTENPO_Check returns False, the name is set to empty
    ''' instead of keeping whatever name gobjTenpo held before.
    ''' </summary>
    Private Sub subMain_Insert(ByVal intType As Integer)
        With gobjTenpo
            .mintKAISYA = gintIni会社
            .mintCD = gItemData.intTenpo
            If .fncTENPO_Check() = True Then
            Else
                .mstrTENPO_Name = ""
            End If
        End With
        '************************************************************
        '追加
        '************************************************************
        Dim rowAdd As DataRow = gdtbMain.NewRow

        rowAdd("TENPOCD") = gItemData.intTenpo
        rowAdd("TENPONM") = gobjTenpo.mstrTENPO_Name

        ' Every total starts at 0, so the additions in subMain_Update for the first source row
        ' begin from zero.
        rowAdd("URIAGE_Y") = 0
        rowAdd("SIIRE_Y") = 0
        rowAdd("ARARI_Y") = 0
        rowAdd("ZAIKO_Y") = 0
        rowAdd("ARITU_Y") = 0

        rowAdd("URIAGE") = 0
        rowAdd("SIIRE") = 0
        rowAdd("ARARI") = 0
        rowAdd("ZAIKO") = 0
        rowAdd("ARITU") = 0

        '追加処理
        subMain_Update(intType, rowAdd)

        ' The row is filled through subMain_Update before Rows.Add, so it enters the table with
        ' its first totals already in place.
        gdtbMain.Rows.Add(rowAdd)
    End Sub
    Private Sub subMain_Update(ByVal intType As Integer, ByVal rowFind As DataRow)
        '更新処理
        Select Case intType
            Case 1
                ' Totals accumulate, so several output rows for one store are summed. The margin
                ' rates are worked out again from the summed profit and sales, as for one row.
                rowFind("URIAGE_Y") = CDec(rowFind("URIAGE_Y")) + gItemData.decUriage_Y
                rowFind("SIIRE_Y") = CDec(rowFind("SIIRE_Y")) + gItemData.decSiire_Y
                rowFind("ARARI_Y") = CDec(rowFind("ARARI_Y")) + gItemData.decArari_Y
                If CDec(rowFind("URIAGE_Y")) = 0 Then
                    rowFind("ARITU_Y") = 0
                Else
                    rowFind("ARITU_Y") = (CDec(rowFind("ARARI_Y")) / CDec(rowFind("URIAGE_Y"))) * 100
                End If
                rowFind("URIAGE") = CDec(rowFind("URIAGE")) + gItemData.decUriage
                rowFind("SIIRE") = CDec(rowFind("SIIRE")) + gItemData.decSiire
                rowFind("ARARI") = CDec(rowFind("ARARI")) + gItemData.decArari
                ' Example: two output rows for one store with sales 1000 and 500 and profit 200
                ' and 100 leave URIAGE at 1500, ARARI at 300 and ARITU at 20. Zero total sales
                ' give a rate of 0 instead of a division.
                If CDec(rowFind("URIAGE")) = 0 Then
                    rowFind("ARITU") = 0
                Else
                    rowFind("ARITU") = (CDec(rowFind("ARARI")) / CDec(rowFind("URIAGE"))) * 100
                End If
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Gives the graph form the title and shows it modally, so the F12 branch waits here until the
    ''' graph is closed.
    ''' </summary>
    Private Sub subグラフ実行()
        With gFrmグラフ
            .gstrTitleName = gHeaderTitle
            .ShowDialog()
        End With
    End Sub
    ''' <summary>
    ''' Splits every gdtbMain row, in its sorted order, into the sales, purchase, profit and
    ''' profit-rate tables. gdtb在庫 is not filled here.
    ''' </summary>
    Private Sub subデータグラフ分配()
        Dim i As Integer
        Dim intMax As Integer

        intMax = gdtbMain.Rows.Count
        For i = 0 To (intMax - 1)
            subRow_data_Syori(gdtbMain.Rows(i))
        Next
    End Sub
    Private Sub subRow_data_Syori(ByVal dROW As DataRow)
        With gItemData

            .intTenpo = dROW("TENPOCD")
            .strTenpoNm = dROW("TENPONM")
            .decUriage_Y = dROW("URIAGE_Y")
            .decSiire_Y = dROW("SIIRE_Y")
            .decArari_Y = dROW("ARARI_Y")
            .decZaiko_Y = dROW("ZAIKO_Y")
            .decAritu_Y = dROW("ARITU_Y")

            .decUriage = dROW("URIAGE")
            .decSiire = dROW("SIIRE")
            .decArari = dROW("ARARI")
            .decZaiko = dROW("ZAIKO")
            .decAritu = dROW("ARITU")

            Dim row As DataRow = gdtb売上.NewRow
            row("TENPOCD") = gItemData.intTenpo
            row("TENPONM") = gItemData.strTenpoNm
            row("Y_DATA") = gItemData.decUriage_Y
            row("DATA") = gItemData.decUriage
            If gItemData.decUriage_Y = 0 Then
                row("RITU") = 0
            Else
                ' RITU is the change from Y_DATA to DATA in percent. DATA 1100 against Y_DATA 1000
                ' gives 10, DATA 900 gives -10, and a Y_DATA of 0 gives 0.
                row("RITU") = ((gItemData.decUriage / gItemData.decUriage_Y) * 100) - 100
            End If
            gdtb売上.Rows.Add(row)

            row = gdtb仕入.NewRow
            row("TENPOCD") = gItemData.intTenpo
            row("TENPONM") = gItemData.strTenpoNm
            row("Y_DATA") = gItemData.decSiire_Y
            row("DATA") = gItemData.decSiire
            If gItemData.decSiire_Y = 0 Then
                row("RITU") = 0
            Else
                row("RITU") = ((gItemData.decSiire / gItemData.decSiire_Y) * 100) - 100
            End If
            gdtb仕入.Rows.Add(row)

            row = gdtb粗利.NewRow
            row("TENPOCD") = gItemData.intTenpo
            row("TENPONM") = gItemData.strTenpoNm
            row("Y_DATA") = gItemData.decArari_Y
            row("DATA") = gItemData.decArari
            If gItemData.decArari_Y = 0 Then
                row("RITU") = 0
            Else
                row("RITU") = ((gItemData.decArari / gItemData.decArari_Y) * 100) - 100
            End If
            gdtb粗利.Rows.Add(row)

            ' In the profit-rate table RITU compares two percentages, so a rate of 22 against 20
            ' gives 10, not 2.
            row = gdtb粗利率.NewRow
            row("TENPOCD") = gItemData.intTenpo
            row("TENPONM") = gItemData.strTenpoNm
            row("Y_DATA") = gItemData.decAritu_Y
            row("DATA") = gItemData.decAritu
            If gItemData.decAritu_Y = 0 Then
                row("RITU") = 0
            Else
                row("RITU") = ((gItemData.decAritu / gItemData.decAritu_Y) * 100) - 100
            End If
            gdtb粗利率.Rows.Add(row)
        End With
    End Sub


    Private Sub subデータ取得処理()

        Dim conSort As String = "TENPOCD "

        ' The checked period button becomes gintRbnFlag2, 1 to 6. When none is checked, the
        ' previous value stays.
        If gFrmプリント範囲.rbn2_1.Checked = True Then
            gintRbnFlag2 = 1
        ElseIf gFrmプリント範囲.rbn2_2.Checked = True Then
            gintRbnFlag2 = 2
        ElseIf gFrmプリント範囲.rbn2_3.Checked = True Then
            gintRbnFlag2 = 3
        ElseIf gFrmプリント範囲.rbn2_4.Checked = True Then
            gintRbnFlag2 = 4
        ElseIf gFrmプリント範囲.rbn2_5.Checked = True Then
            gintRbnFlag2 = 5
        ElseIf gFrmプリント範囲.rbn2_6.Checked = True Then
            gintRbnFlag2 = 6
        End If

        With gFrmプリント範囲
            ' Progress bar: slot 0 is set to 8, and slot 1 moves through 1, 2, 3, 5 and 7 across
            ' this method and subﾃﾞｰﾀ取得 before returning to 0.
            .CntFP.mcntFPintPbar(0) = 8
            .CntFP.mcntFPintPbar(1) = 1
            .CntFP.cntsubFP_Disp(6)
            With gobjCommDB
                If .FncGET_MSG(37, 37) = True Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            gFrmプリント範囲.CntFP.cntsubFP_Disp(5)

            ' All six tables are cleared, so a second F12 starts empty rather than adding to the
            ' previous run.
            gdtbMain.Clear()
            gdtb売上.Clear()
            gdtb仕入.Clear()
            gdtb粗利.Clear()
            gdtb在庫.Clear()
            gdtb粗利率.Clear()

            ' When the first button of radio group 1 is checked, Fnc店舗をDataTableへ is given
            ' gdtbMain and the store range before the fetch. When the To box is hidden, the range
            ' is the single From store; for example, From 12 gives 12 to 12.
            If gFrmプリント範囲.rbn1_1.Checked = True Then
                Dim intToR As Integer
                Dim intToD As Integer

                intToR = CInt(gFrmプリント範囲.txt店舗From.Text)
                If .txt店舗To.Visible = True Then
                    ' The To text is converted implicitly. Like CInt, that conversion throws on
                    ' empty or non-numeric text.
                    intToD = gFrmプリント範囲.txt店舗To.Text
                Else
                    intToD = CInt(gFrmプリント範囲.txt店舗From.Text)
                End If
                gobjTenpo.mintKAISYA = gintIni会社
                gobjTenpo.Fnc店舗をDataTableへ(gdtbMain, intToR, intToD)

            End If
            subﾃﾞｰﾀ取得()

            .CntFP.mcntFPintPbar(1) = 7
            .CntFP.cntsubFP_Disp(6)

            ' Sorting goes through the default view and a clone of the schema. Rows are copied in
            ' TENPOCD order into a new table, which then replaces gdtbMain. Clone keeps the
            ' columns and the primary key, so later Find calls still work on it.
            Dim dataView As New DataView
            Dim newTable As New DataTable

            dataView = gdtbMain.DefaultView
            newTable = gdtbMain.Clone
            dataView.Sort = conSort

            For Each rowView As DataRowView In dataView
                newTable.ImportRow(rowView.Row)
            Next

            gdtbMain.Clear()
            ' gdtbMain now refers to the new table. Anything still holding the old table sees it
            ' empty after the Clear above.
            gdtbMain = newTable
            newTable = Nothing
            dataView = Nothing

            .CntFP.mcntFPintPbar(1) = 0
            .CntFP.cntsubFP_Disp(6)
            .CntFP.mcntFPstrMsg = ""
            .CntFP.cntsubFP_Disp(5)

            ' The final store count decides the outcome. Zero shows message 35, puts focus on the
            ' store box, or on the date box when the store box is disabled, and returns without
            ' filling the measure tables.
            mdecRec_Cnt = gdtbMain.Rows.Count
            If mdecRec_Cnt = 0 Then
                With gobjCommDB
                    If .FncGET_MSG(35, 35) = True Then
                        MsgBox((.mstrMsg_1))
                    End If
                End With
                If .txt店舗From.Enabled = True Then
                    .txt店舗From.Focus()
                Else
                    .txt日付From.Focus()
                End If
                .CntFP.mcntFPintPbar(1) = 0
                .CntFP.cntsubFP_Disp(6)
                Exit Sub
            Else
                subデータグラフ分配()
            End If

        End With
    End Sub


#Region "イベント処理"
    Private Sub gFrmプリント範囲_Out(ByVal e As Integer)

        ' A new print form is created on every event but shown only by the preview, print and PDF
        ' branches, which dispose it once it closes.
        Dim frmプリント As New mFrmRptPrint
        Dim intPDFResult As Integer
        With gFrmプリント範囲
            .CntFP.mcntFPintPbar(1) = 0
            .CntFP.cntsubFP_Disp(6)
            .CntFP.mcntFPstrMsg = ""
            .CntFP.cntsubFP_Disp(5)

            ' The key number picks the action. Keys with no Case, including C_F中止, C_FＣＳＶ and
            ' C_F担当, do nothing here apart from the panel reset above.
            Select Case e
                Case Is = C_F設定
                    ' The settings dialog is disposed as soon as it closes, and the key panel is
                    ' drawn again afterwards.
                    Dim frmD As New FrmMT2622_設定
                    frmD.ShowDialog()
                    frmD.Dispose()
                    frmD = Nothing
                    .CntFP.cntsubFP_Disp(1)

                Case Is = C_F終了
                    '終了
                    glngIni担当者 = .glngIni担当者
                    ' Closing the range form ends its ShowDialog in the Shown handler, which then
                    ' closes this form as well.
                    .Close()
                    Me.Close()
                Case Is = C_F印刷
                    '表示
                    subScreenImage_Get()
                    ' The screen image is captured before the print form opens. gintPrintType is
                    ' set to the mode for this key just before the print form is shown.
                    gintPrintType = C_M表示
                    frmプリント.ShowDialog()
                    frmプリント.Dispose()
                    frmプリント = Nothing
                Case Is = C_F即印刷
                    '即時印刷
                    With gobjCommDB
                        ' Immediate print reports on the graph form's key panel: message 24 before
                        ' printing and 25 after. Each message is drawn and refreshed at once, so
                        ' the text appears around the modal print.
                        If .FncGET_MSG(24, 24) = True Then
                            gFrmグラフ.CntFP.mcntFPstrMsg = .mstrMsg_1
                        End If
                    End With
                    gFrmグラフ.CntFP.cntsubFP_Disp(5)
                    gFrmグラフ.CntFP.Refresh()
                    subScreenImage_Get()
                    gintPrintType = C_M即時印字
                    frmプリント.ShowDialog()
                    frmプリント.Dispose()
                    frmプリント = Nothing
                    With gobjCommDB
                        If .FncGET_MSG(25, 25) = True Then
                            gFrmグラフ.CntFP.mcntFPstrMsg = .mstrMsg_1
                        End If
                    End With
                    gFrmグラフ.CntFP.cntsubFP_Disp(5)
                    gFrmグラフ.CntFP.Refresh()
                Case Is = C_FＰＤＦ
                    subScreenImage_Get()
                    ' The print form opens only when subPDFFile_Out returns 1, a chosen file name.
                    intPDFResult = subPDFFile_Out()
                    If intPDFResult = 1 Then
                        gintPrintType = C_MPDF
                        frmプリント.ShowDialog()
                        frmプリント.Dispose()
                        frmプリント = Nothing
                    Else
                    End If
                ' F12 runs only when the range form has no error flagged. After the fetch, the
                ' graph is shown only when at least one store row remains.
                Case Is = C_F実行
                    If fnc実行条件チェック() = True Then
                        subデータ取得処理()
                        If mdecRec_Cnt <= 0 Then
                        Else
                            subグラフ実行()
                        End If
                    End If

                Case Else

            End Select
        End With
        e = Nothing
    End Sub
    ''' <summary>
    ''' Starts as True and turns False only when the range form's mblnERR_On is set, after message
    ''' 17 has been shown on its key panel.
    ''' </summary>
    Private Function fnc実行条件チェック() As Boolean
        fnc実行条件チェック = True
        With gFrmプリント範囲
            If .mblnERR_On = True Then
                With gobjCommDB
                    If .FncGET_MSG(17, 17) Then
                        gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                End With
                .CntFP.cntsubFP_Disp(5)
                Return False
            End If
        End With
    End Function

    ''' <summary>
    ''' SendWait sends Alt+Print Screen, which puts an image of the active window on the clipboard.
    ''' If the clipboard then holds a bitmap, it is saved as ScreenImage.bmp. The path is relative:
    ''' the file goes to the current directory when gintSYS_TYPE is 0, and under LOCALUSER and the
    ''' user ID otherwise. With no bitmap nothing is written, and any earlier file stays.
    ''' </summary>
    Private Sub subScreenImage_Get()
        SendKeys.SendWait("%{PRTSC}")
        Dim obj As IDataObject = Clipboard.GetDataObject
        If obj.GetDataPresent(DataFormats.Bitmap) Then
            Dim srcBitmap As Bitmap = obj.GetData(DataFormats.Bitmap)
            If gobjCommDB.gintSYS_TYPE = 0 Then
                srcBitmap.Save("ScreenImage.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
            Else
                srcBitmap.Save("LOCALUSER\" & gobjCommDB.gstrUSER_ID _
                            & "\ScreenImage.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Fills the query slots of gFrm集計明細 from the range form, after calling subPara_new. Each
    ''' filter item is applied only when its definition flag is 1. A range of From 0 with To at or
    ''' above the item's top value sets no filter.
    ''' </summary>
    Private Sub sub集計明細_共通項目作成()
        With gFrm集計明細
            .subPara_new()
            .gintDataTableNo = 1
            .gintBaraType = 0
            .gblnFrmDisp = True
            .gintTanaDate = 0

            .gParaヒント(4).strHinto = " /*+ INDEX(urtzm urtzm_idx_1) */ "

            '固定項目
            If gudt項目Data(C_店舗).mintFlag = 1 Then
                ' When gintIni処理店舗 is 99999, the store range comes from the screen, and 0 to 99999
                ' or more leaves slot 3 unfiltered. Any other value pins slot 3 to that one store;
                ' for example, 5 gives 5 to 5.
                If gintIni処理店舗 = 99999 Then
                    If CLng(gFrmプリント範囲.txt店舗From.Text) = 0 And CLng(gFrmプリント範囲.txt店舗To.Text) >= 99999 Then
                        .gPara基本(3).blnWhereFlag = False
                    Else
                        .gPara基本(3).blnWhereFlag = True
                        .gPara基本(3).lngFrom = CLng(gFrmプリント範囲.txt店舗From.Text)
                        .gPara基本(3).lngTo = CLng(gFrmプリント範囲.txt店舗To.Text)
                    End If
                Else
                    .gPara基本(3).blnWhereFlag = True
                    .gPara基本(3).lngFrom = gintIni処理店舗
                    .gPara基本(3).lngTo = gintIni処理店舗
                End If
            End If

            ' Slot 1 is the date filter and is always on. Its From and To are set to gintDate_S
            ' and gintDate_E in subﾃﾞｰﾀ取得.
            .gPara基本(1).blnWhereFlag = True

            If gudt項目Data(C_大分).mintFlag = 1 Then
                ' Example: From 0 and To 9999 leaves slot 4 untouched, while From 10 and To 20
                ' filters 10 to 20. CLng throws on empty or non-numeric text, so each box read
                ' here must hold a number whenever its item's flag is 1.
                If CLng(gFrmプリント範囲.txt大分類From.Text) = 0 And CLng(gFrmプリント範囲.txt大分類To.Text) >= 9999 Then

                Else
                    .gPara基本(4).blnWhereFlag = True
                    .gPara基本(4).lngFrom = CLng(gFrmプリント範囲.txt大分類From.Text)
                    .gPara基本(4).lngTo = CLng(gFrmプリント範囲.txt大分類To.Text)
                End If
            End If

            If gudt項目Data(C_分類).mintFlag = 1 Then
                If CLng(gFrmプリント範囲.txt分類From.Text) = 0 And CLng(gFrmプリント範囲.txt分類To.Text) >= 9999 Then

                Else
                    .gPara基本(5).blnWhereFlag = True
                    .gPara基本(5).lngFrom = CLng(gFrmプリント範囲.txt分類From.Text)
                    .gPara基本(5).lngTo = CLng(gFrmプリント範囲.txt分類To.Text)
                End If
            End If

            If gudt項目Data(C_部門).mintFlag = 1 Then
                If CLng(gFrmプリント範囲.txt部門From.Text) = 0 And CLng(gFrmプリント範囲.txt部門To.Text) >= 9999 Then

                Else
                    .gPara基本(6).blnWhereFlag = True
                    .gPara基本(6).lngFrom = CLng(gFrmプリント範囲.txt部門From.Text)
                    .gPara基本(6).lngTo = CLng(gFrmプリント範囲.txt部門To.Text)
                End If
            End If

            If gudt項目Data(C_仕入先).mintFlag = 1 Then

                ' Top values differ by item: 999999 for suppliers, 999999999 for makers, and
                ' 9999999999999 for products, staff and customers.
                If CLng(gFrmプリント範囲.txt仕入先From.Text) = 0 And CLng(gFrmプリント範囲.txt仕入先To.Text) >= 999999 Then

                Else
                    .gPara基本(7).blnWhereFlag = True
                    .gPara基本(7).lngFrom = CLng(gFrmプリント範囲.txt仕入先From.Text)
                    .gPara基本(7).lngTo = CLng(gFrmプリント範囲.txt仕入先To.Text)
                End If
            End If

            If gudt項目Data(C_メーカー).mintFlag = 1 Then
                If CLng(gFrmプリント範囲.txtメーカーFrom.Text) = 0 And CLng(gFrmプリント範囲.txtメーカーTo.Text) >= 999999999 Then

                Else
                    .gPara基本(8).blnWhereFlag = True
                    .gPara基本(8).lngFrom = CLng(gFrmプリント範囲.txtメーカーFrom.Text)
                    .gPara基本(8).lngTo = CLng(gFrmプリント範囲.txtメーカーTo.Text)
                End If
            End If

            'クラス
            If gudt項目Data(C_クラス).mintFlag = 1 Then
                ' Class item C_クラス filters slot 9.
                If CLng(gFrmプリント範囲.txtクラスFrom.Text) = 0 And CLng(gFrmプリント範囲.txtクラスTo.Text) >= 9999 Then

                Else
                    .gPara基本(9).blnWhereFlag = True
                    .gPara基本(9).lngFrom = CLng(gFrmプリント範囲.txtクラスFrom.Text)
                    .gPara基本(9).lngTo = CLng(gFrmプリント範囲.txtクラスTo.Text)
                End If
            End If

            If gudt項目Data(C_商品).mintFlag = 1 Then
                If CLng(gFrmプリント範囲.txt商品From.Text) = 0 And CLng(gFrmプリント範囲.txt商品To.Text) >= 9999999999999 Then

                Else
                    ' gPara基本 slot numbers do not follow gudt項目Data numbers. Product item C_商品
                    ' filters slot 10.
                    .gPara基本(10).blnWhereFlag = True
                    .gPara基本(10).lngFrom = CLng(gFrmプリント範囲.txt商品From.Text)
                    .gPara基本(10).lngTo = CLng(gFrmプリント範囲.txt商品To.Text)
                End If
            End If

            If gudt項目Data(C_担当者).mintFlag = 1 Then
                If CLng(gFrmプリント範囲.txt担当者From.Text) = 0 And CLng(gFrmプリント範囲.txt担当者To.Text) >= 9999999999999 Then

                Else
                    ' The staff filter uses C_担当者, 11, as its slot.
                    .gPara基本(C_担当者).blnWhereFlag = True
                    .gPara基本(C_担当者).lngFrom = CLng(gFrmプリント範囲.txt担当者From.Text)
                    .gPara基本(C_担当者).lngTo = CLng(gFrmプリント範囲.txt担当者To.Text)
                End If
            End If

            If gudt項目Data(C_得意先).mintFlag = 1 Then
                If CLng(gFrmプリント範囲.txt得意先From.Text) = 0 And CLng(gFrmプリント範囲.txt得意先To.Text) >= 9999999999999 Then

                Else
                    .gPara基本(12).blnWhereFlag = True
                    .gPara基本(12).lngFrom = CLng(gFrmプリント範囲.txt得意先From.Text)
                    .gPara基本(12).lngTo = CLng(gFrmプリント範囲.txt得意先To.Text)
                End If
            End If

            If gudt項目Data(C_委託).mintFlag = 1 Then

                If CLng(gFrmプリント範囲.txt委託From.Text) = 0 And CLng(gFrmプリント範囲.txt委託To.Text) = 999999999 Then

                Else
                    ' Consignment item C_委託 filters slot 19.
                    .gPara基本(19).blnWhereFlag = True
                    .gPara基本(19).lngFrom = CLng(gFrmプリント範囲.txt委託From.Text)
                    .gPara基本(19).lngTo = CLng(gFrmプリント範囲.txt委託To.Text)
                End If
            End If

            'レポート
            If gudt項目Data(C_レポート).mintFlag = 1 Then
                If CLng(gFrmプリント範囲.txtレポートFrom.Text) = 0 And CLng(gFrmプリント範囲.txtレポートTo.Text) >= 9999 Then

                Else
                    ' Report item C_レポート filters slot 15.
                    .gPara基本(15).blnWhereFlag = True
                    .gPara基本(15).lngFrom = CLng(gFrmプリント範囲.txtレポートFrom.Text)
                    .gPara基本(15).lngTo = CLng(gFrmプリント範囲.txtレポートTo.Text)
                End If
            End If

            'レジ
            If gudt項目Data(C_レジ).mintFlag = 1 Then
                If CLng(gFrmプリント範囲.txtレジFrom.Text) = 0 And CLng(gFrmプリント範囲.txtレジTo.Text) >= 9999 Then

                Else
                    .gPara基本(20).blnWhereFlag = True
                    .gPara基本(20).lngFrom = CLng(gFrmプリント範囲.txtレジFrom.Text)
                    .gPara基本(20).lngTo = CLng(gFrmプリント範囲.txtレジTo.Text)
                End If
            End If

        End With
    End Sub

    ''' <summary>
    ''' Sets up the save dialog in gobjCommDB with a title and a default name built from the title
    ''' with every space removed, for example 店別予算グラフ_ followed by gstrPGMID and .PDF, then runs
    ''' pfcCSV_Write_Main. The status picks the panel message: 0 gives message 29, 1 message 21, 2
    ''' message 23 and anything else message 20. The status is returned, and only 1 leads to
    ''' printing.
    ''' </summary>
    Private Function subPDFFile_Out() As Integer
        'PDFファイル出力
        gobjCommDB.mstrCSV_Write_Title = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "ＰＤＦ書出し"
        ' The dialog starts in the PDF folder from the settings file.
        gobjCommDB.mstrCSV_Write_Path = gstrIniPDF_PATH

        gobjCommDB.mstrCSV_Write_Name = Replace(Replace(gHeaderTitle, "　", ""), " ", "") _
                                        & "_" & gstrPGMID & ".PDF"

        gobjCommDB.mstrCSV_Write_Filter = "PDFファイル(*.pdf)|*.PDF"
        gobjCommDB.mstrCSV_Write_Filter_Chk = ".PDF"
        gobjCommDB.pfcCSV_Write_Main()
        Dim strPDF書出しName As String
        Dim intPDF書出し As Integer

        strPDF書出しName = gobjCommDB.mstrCSV_Write_File_Name
        intPDF書出し = gobjCommDB.mintCSV_Write_Status

        If intPDF書出し = 0 Then
            ' キャンセル時の終了 
            With gobjCommDB
                If .FncGET_MSG(29, 29) = True Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            gFrmプリント範囲.CntFP.cntsubFP_Disp(5)
        ElseIf intPDF書出し = 1 Then
            ' OKでデータセット 
            With gobjCommDB
                If .FncGET_MSG(21, 21) = True Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            gFrmプリント範囲.CntFP.cntsubFP_Disp(5)
        ElseIf intPDF書出し = 2 Then
            ' OKでデータセットエラー 
            With gobjCommDB
                If .FncGET_MSG(23, 23) = True Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            gFrmプリント範囲.CntFP.cntsubFP_Disp(5)
        Else
            ' NG Exit Sub 
            With gobjCommDB
                If .FncGET_MSG(20, 20) = True Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            gFrmプリント範囲.CntFP.cntsubFP_Disp(5)
        End If
        Return intPDF書出し
    End Function

    ''' <summary>
    ''' Order matters: sub日付範囲取得 must run first, because slot 1 takes gintDate_S and gintDate_E
    ''' below. The common filter slots are then set before the fetch-specific flags.
    ''' </summary>
    Sub subﾃﾞｰﾀ取得()
        '日付範囲
        sub日付範囲取得()

        With gFrmプリント範囲

            sub集計明細_共通項目作成()

            .CntFP.mcntFPintPbar(1) = 2
            .CntFP.cntsubFP_Disp(6)

            With gFrm集計明細

                .gPara基本(3).intGroup = 0 '基準単位0バラ　1集計　2組 レジ

                '取得項目
                .gPara取得(27).blnGetFlag = True
                .gPara取得(51).blnGetFlag = True
                .gPara取得(53).blnGetFlag = True

                '明細出力項目()
                .gPara明細(2).blnGetFlag = True
                .gPara明細(4).blnGetFlag = True
                .gPara明細(7).blnGetFlag = True

                .gPara基本(1).lngFrom = gintDate_S
                .gPara基本(1).lngTo = gintDate_E

                ' ShowDialog runs the aggregation modally, and its rows are read from
                ' gudtOutTable_1 once it closes.
                .ShowDialog()
                ' mdecRec_Cnt counts output rows here, but subデータ取得処理 overwrites it with the
                ' gdtbMain row count, which is what F12 checks.
                mdecRec_Cnt = mdecRec_Cnt + .gudtOutTable_1.Rows.Count
            End With

            '架空売上データセット
            subdtbData_To_dtbMain_Syori(1)


            ' Progress steps 3 and 5 are drawn one after the other once the merge is done.
            .CntFP.mcntFPintPbar(1) = 3
            .CntFP.cntsubFP_Disp(6)

            .CntFP.mcntFPintPbar(1) = 5
            .CntFP.cntsubFP_Disp(6)

        End With
    End Sub
    ''' <summary>
    ''' Works out gintDate_S and gintDate_E for the chosen period. 期間指定 uses the From and To dates
    ''' as typed. Every other period uses the From date as both ends and takes the start and end
    ''' that gobj日付管理 computes for the day, week, month, quarter or year.
    ''' </summary>
    Private Sub sub日付範囲取得()

        gintDate_S = 0
        gintDate_E = 0
        gintZDate_S = 0
        gintZDate_E = 0

        Dim dat1 As Date
        Dim dat2 As Date
        If gintRbnFlag2 = 6 Then
            ' The text is converted to Date implicitly, which throws on text that is not a valid
            ' date.
            dat1 = gFrmプリント範囲.txt日付From.Text
            dat2 = gFrmプリント範囲.txt日付To.Text
        Else
            dat1 = gFrmプリント範囲.txt日付From.Text
            dat2 = gFrmプリント範囲.txt日付From.Text
        End If

        'Ｈ１７．１１ｕｐｄ↓
        Dim dat3 As Date  'Ｈ１７．１１　Ｙ／Ｙ用
        Dim dat4 As Date  'Ｈ１７．１１　Ｙ／Ｙ用
        dat3 = dat1.AddYears(-1)  'Ｈ１７．１１　Ｙ／Ｙ用
        dat4 = dat2.AddYears(-1)  'Ｈ１７．１１　Ｙ／Ｙ用
        'Ｈ１７．１１ｕｐｄ↑

        With gobj日付管理

            ' The week start day from the settings, and the 期首 and 締日 read in Load, are given to
            ' gobj日付管理 before the two range functions are called.
            .mint週開始 = gintIni週開始曜日
            .mint期首 = gint期首
            .mint締日 = gint締日

            ' Dates are passed as yyyyMMdd integers, so year Y, month M and day D become Y*10000 +
            ' M*100 + D.
            .mintStartDate = Format(dat1, "yyyyMMdd")
            .mintEndDate = Format(dat2, "yyyyMMdd")

            .Fnc日付範囲取得()
            .Fnc年月範囲取得()
        End With
        With gobj日付管理
            Select Case gintRbnFlag2

                ' 日次 is a single day: the start date is used for both ends.
                Case Is = 1 '日次
                    gintDate_S = .mintStartDate
                    gintDate_E = .mintStartDate
                Case Is = 2 '週
                    gintDate_S = .mintStart週日付
                    gintDate_E = .mintEnd週日付
                Case Is = 3 '月次
                    gintDate_S = .mintStart月日付
                    gintDate_E = .mintEnd月日付
                Case Is = 4 '４半期
                    gintDate_S = .mintStart４半日付
                    gintDate_E = .mintEnd４半日付
                Case Is = 5 '年次
                    gintDate_S = .mintStart年日付
                    gintDate_E = .mintEnd年日付
                Case Is = 6 '期間指定
                    gintDate_S = .mintStartDate
                    gintDate_E = .mintEndDate
            End Select
        End With

    End Sub
#End Region

#Region "実行処理"
    '-------------------------------------------------------------------------------
    '　機能：	XMLデータ定義
    '-------------------------------------------------------------------------------
    Public Structure XmlData
        ''' <summary>
        ''' XmlSerializer writes each public field as an element holding one comma-separated line.
        ''' Xml名称 is the column header line for the item lines; nothing parses it, but it is written
        ''' out with the defaults.
        ''' </summary>
        Public Xml名称 As String
        Public Xmlタイトル As String
        Public Xml店舗 As String
        Public Xml年月 As String
        Public Xml日付 As String
        Public Xml大分類 As String
        Public Xml分類 As String
        Public Xml部門 As String
        Public Xml仕入先 As String
        Public Xmlメーカー As String
        Public Xml商品 As String
        Public Xml得意先 As String
        Public Xml担当者 As String
        Public Xmlクラス As String
        Public Xml委託 As String
        Public Xmlレポート As String
        Public Xmlレジ As String
        Public Xmlチェック1 As String
        Public Xmlチェック2 As String
        Public Xmlラジオ1 As String
        Public Xmlラジオ2 As String
        Public Xml帳票ヘッダーA As String
        Public Xml帳票ヘッダーB As String
        Public Xml帳票ヘッダーC As String
        Public Xml帳票ヘッダーD As String
        ''' <summary>
        ''' An empty printer name leaves header slot 11 unset in the Shown handler.
        ''' </summary>
        Public Xmlプリンター As String
    End Structure

#End Region

End Class
