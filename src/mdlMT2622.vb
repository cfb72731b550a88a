'-------------------------------------------------------------------------------
'　MT2622 店別予算グラフ　共通変数定義
'-------------------------------------------------------------------------------
Public Module mdlMT2622

#Region "共通オブジェクト"
    '共通処理・マスタ
    Public gobjCommDB As New clsCommDB
    ''' <summary>
    ''' clsTenpo and clsTanto add lookups of their own; the other master objects below are plain
    ''' clsMaster instances, each a separate object.
    ''' </summary>
    Public gobjTenpo As New clsTenpo
    Public gobjDbnri As New clsMaster
    Public gobjBunri As New clsMaster
    Public gobjBumon As New clsMaster
    Public gobjTanto As New clsTanto
    Public gobjSystm As New clsSystm
    Public gobjSiire As New clsMaster
    Public gobjMaker As New clsMaster
    Public gobjClass As New clsMaster
    Public gobjSyohn As New clsMaster
    Public gobjKmf As New clsMaster
    Public gobjRegmf As New clsMaster
    ''' <summary>
    ''' This is one shared instance, so its inputs must be set before each range call, and its
    ''' outputs read before the next call overwrites them.
    ''' </summary>
    Public gobj日付管理 As New cls日付管理

    'フォーム
    Public gFrmMs_Get As New FrmMs_Get
    ''' <summary>
    ''' Each form is created once, when the module is first used, and these variables keep pointing
    ''' at that same instance.
    ''' </summary>
    Public gFrm集計明細 As New Frm集計明細
    Public gFrmプリント範囲 As New Frmプリント範囲
    Public gFrmグラフ As New FrmMT2622_グラフ

    'データベース接続（Load で State を参照するため先に作成）
    Public mcnnMate As New NpgsqlConnection
#End Region

#Region "共通変数"
    ''' <summary>
    ''' mFrmRptPrint uses this as the caption of its message box.
    ''' </summary>
    Public Const gstrPGMID As String = "MT2622"
    Public gstrVER As String
    Public gstrAPL_PATH As String
    Public gHeaderTitle As String
    ''' <summary>
    ''' An empty value means the default printer; mFrmRptPrint sets PrinterName only when this has
    ''' non-space text.
    ''' </summary>
    Public gstrPrinterNm As String = ""
    Public gintSTART_Date As Integer
    Public gintSTART_Time As Integer

    '設定ファイル（初期設定.xml）
    Public gintIni会社 As Integer
    ''' <summary>
    ''' Until these settings are read, numbers are 0, Booleans False and strings Nothing.
    ''' </summary>
    Public gintIni店舗 As Integer
    Public gstrIni名称 As String
    Public gintIni端末 As Integer
    Public gstrIni端末名称 As String
    Public glngIni担当者 As Long
    Public gintInt複数起動 As Integer
    Public gstrIniオラクル As String
    Public gstrIniCSV_READ_PATH As String
    Public gstrIniCSV_READ_PATHLast As String
    Public gintIniCSV_READ_Last As Integer
    Public gstrIniCSV_WRITE_PATH As String
    Public gstrIniCSV_WRITE_PATHLast As String
    Public gintIniCSV_WRITE_Last As Integer
    Public gstrIniEXCEL_PATH As String
    Public gstrIniPDF_PATH As String
    Public gstrIniLOG_PATH As String
    Public gstrIniLOG As String
    Public gintIni端末Level As Integer
    Public gintIni担当Level As Integer
    Public gintIniメンテMode As Integer
    Public gblnIni実行chk As Boolean
    Public gintIniSuperPassWord As Integer
    Public gintIniPrintNo As Integer
    Public gintIni検索 As Integer
    Public gintIni処理店舗 As Integer
    Public gstrIniプリンター As String
    Public gintIni週開始曜日 As Integer
    Public gintIni下代表示 As Integer

    'システム（期首月・締日）
    Public gint期首 As Integer
    ''' <summary>
    ''' In cls日付管理, a closing day of 0, or one at or past the month's length, means month end.
    ''' </summary>
    Public gint締日 As Integer

    '期間（1 日次 2 週 3 月次 4 ４半期 5 年次 6 期間指定）と集計日付（yyyyMMdd）
    Public gintRbnFlag2 As Integer
    ''' <summary>
    ''' As yyyyMMdd integers, a later day is always a larger number, so ranges can be compared and
    ''' tested with BETWEEN as plain numbers.
    ''' </summary>
    Public gintDate_S As Integer
    Public gintDate_E As Integer
    Public gintZDate_S As Integer
    Public gintZDate_E As Integer

    '印刷区分
    Public Const C_M表示 As Integer = 1
    Public Const C_M即時印字 As Integer = 2
    Public Const C_MPDF As Integer = 3
    ''' <summary>
    ''' With C_M即時印字 or C_MPDF, mFrmRptPrint closes itself after output; C_M表示 keeps it open as a
    ''' preview, and any other value leaves it open with nothing shown.
    ''' </summary>
    Public gintPrintType As Integer

    'ファンクションキーの色
    Public gcolB表示 As Color = Color.LightSkyBlue
    Public gcolF表示 As Color = Color.Black
    Public gcolB即印字 As Color = Color.LightGreen
    Public gcolF即印字 As Color = Color.Black
    Public gcolBＰＤＦ As Color = Color.Khaki
    Public gcolFＰＤＦ As Color = Color.Black
    Public gcolBＣＳＶ As Color = Color.Plum
    Public gcolFＣＳＶ As Color = Color.Black

    'ワークテーブル
    Public gdtbMain As New DataTable
    ''' <summary>
    ''' These tables start with no columns; any table passed to clsTenpo.Fnc店舗をDataTableへ needs
    ''' TENPOCD and TENPONM columns added first.
    ''' </summary>
    Public gdtb売上 As New DataTable
    Public gdtb仕入 As New DataTable
    Public gdtb粗利 As New DataTable
    Public gdtb在庫 As New DataTable
    Public gdtb粗利率 As New DataTable
#End Region

#Region "構造体"
    'コマンドライン
    Public Structure udtCommandData
        Public mstrConnand As String
    End Structure

    '画面項目定義
    Public Structure udt項目Data
        Public mstrName As String
        Public mintFlag As Integer
        Public mintKey As Integer
        Public mintPosX As Integer
        Public mintPosY As Integer
        Public mintIndex As Integer
        Public mintTabStop As Integer
        Public mintHome As Integer
        Public mintOrder As Integer
        Public mintNoteFlag As Integer
        Public mstrNoteContents As String
        Public mintToTxtFlag As Integer
        Public mlngInitFrom As Long
        Public mlngInitTo As Long
        Public mintNnsMaxByte As Integer
        Public mintCopyFlag As Integer
        Public mstrMemo1 As String
        Public mstrMemo2 As String
    End Structure

    'チェックボックス・ラジオボタンのグループ定義
    Public Structure udtボックス項目Data
        Public mintFlag As Integer
        Public mstrGbxNm As String
        Public mintLocationX As Integer
        Public mintLocationY As Integer
        Public mintSizeWidth As Integer
        Public mintSizeHeight As Integer
        ''' <summary>
        ''' Each of the six slots has its own flag, position and caption, and its checked state is
        ''' held separately in the mblnchkNm*_Chk fields below.
        ''' </summary>
        Public mblnchkNm1Flag As Boolean
        Public mintchkNm1_X As Integer
        Public mintchkNm1_Y As Integer
        Public mstrchkNm1 As String
        Public mblnchkNm2Flag As Boolean
        Public mintchkNm2_X As Integer
        Public mintchkNm2_Y As Integer
        Public mstrchkNm2 As String
        Public mblnchkNm3Flag As Boolean
        Public mintchkNm3_X As Integer
        Public mintchkNm3_Y As Integer
        Public mstrchkNm3 As String
        Public mblnchkNm4Flag As Boolean
        Public mintchkNm4_X As Integer
        Public mintchkNm4_Y As Integer
        Public mstrchkNm4 As String
        Public mblnchkNm5Flag As Boolean
        Public mintchkNm5_X As Integer
        Public mintchkNm5_Y As Integer
        Public mstrchkNm5 As String
        Public mblnchkNm6Flag As Boolean
        Public mintchkNm6_X As Integer
        Public mintchkNm6_Y As Integer
        Public mstrchkNm6 As String
        Public mblnchkNm1_Chk As Boolean
        Public mblnchkNm2_Chk As Boolean
        Public mblnchkNm3_Chk As Boolean
        Public mblnchkNm4_Chk As Boolean
        Public mblnchkNm5_Chk As Boolean
        Public mblnchkNm6_Chk As Boolean
    End Structure

    '帳票ヘッダー
    Public Structure udt帳票ヘッダー項目Data
        Public mstrHeaderNm1 As String
        Public mstrHeaderNm2 As String
        Public mstrHeaderNm3 As String
        Public mstrHeaderNm4 As String
        Public mstrHeaderNm5 As String
        Public mstrHeaderNm6 As String
        Public mstrHeaderNm7 As String
        Public mstrHeaderNm8 As String
        Public mstrHeaderNm9 As String
        Public mstrHeaderNm10 As String
        Public mstrHeaderNm11 As String
        Public mstrHeaderNm12 As String
        Public mstrHeaderNm13 As String
        Public mstrHeaderNm14 As String
        Public mstrHeaderNm15 As String
        Public mstrHeaderNm16 As String
        Public mstrHeaderNm17 As String
        Public mstrHeaderNm18 As String
        Public mstrHeaderNm19 As String
        Public mstrHeaderNm20 As String
        Public mstrHeaderNm21 As String
        Public mstrHeaderNm22 As String
        Public mstrHeaderNm23 As String
        Public mstrHeaderNm24 As String
        Public mstrHeaderNm25 As String
        Public mstrHeaderNm26 As String
        Public mstrHeaderNm27 As String
        Public mstrHeaderNm28 As String
        Public mstrHeaderNm29 As String
        Public mstrHeaderNm30 As String
    End Structure

    '店舗別の集計値（千円）
    Public Structure udtItemData
        Public intTenpo As Integer
        Public strTenpoNm As String
        Public decUriage_Y As Decimal
        Public decUriage As Decimal
        Public decSiire_Y As Decimal
        Public decSiire As Decimal
        Public decArari_Y As Decimal
        Public decArari As Decimal
        Public decZaiko_Y As Decimal
        Public decZaiko As Decimal
        Public decAritu_Y As Decimal
        Public decAritu As Decimal
    End Structure

    ''' <summary>
    ''' VB array bounds are inclusive, so gudtCommandData(5) has six entries, 0 to 5, and
    ''' gudt帳票ヘッダー項目Data(4) has five.
    ''' </summary>
    Public gudtCommandData(5) As udtCommandData
    Public gudt項目Data(15) As udt項目Data
    Public gudtチェックボックス項目Data(2) As udtボックス項目Data
    Public gudtラジオボックス項目Data(2) As udtボックス項目Data
    Public gudt帳票ヘッダー項目Data(4) As udt帳票ヘッダー項目Data
    ''' <summary>
    ''' This is a single shared record, and each new store's values overwrite the last; because it
    ''' is a Structure, assigning it to a local variable makes an independent copy.
    ''' </summary>
    Public gItemData As udtItemData
#End Region

End Module
