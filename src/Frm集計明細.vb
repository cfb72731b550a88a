'-------------------------------------------------------------------------------
'　集計明細：取得元（売上・予算・仕入）を条件で絞り、店舗別に集計して gudtOutTable_1 へ
'-------------------------------------------------------------------------------
Public Class Frm集計明細

    ''' <summary>
    ''' One condition range. It is used in the WHERE clause only when blnWhereFlag is True, and then
    ''' From and To are inclusive.
    ''' </summary>
    Public Structure udtPara基本
        Public blnWhereFlag As Boolean
        Public lngFrom As Long
        Public lngTo As Long
        Public intGroup As Integer          '基準単位 0 店舗別
    End Structure

    Public Structure udtPara取得
        Public blnGetFlag As Boolean
    End Structure

    Public Structure udtParaヒント
        Public strHinto As String
    End Structure

    Public gcnnMate As NpgsqlConnection
    Public gintDataTableNo As Integer
    Public gintBaraType As Integer
    Public gblnFrmDisp As Boolean
    Public gintTanaDate As Integer

    Public gPara基本(20) As udtPara基本       '条件（1 日付 3 店舗 4～20 各コード）
    Public gPara取得(60) As udtPara取得       '取得元（27 売上 51 予算 53 仕入）
    Public gPara明細(10) As udtPara取得       '明細項目（2 原価 4 売価 7 粗利）
    Public gParaヒント(10) As udtParaヒント

    '集計結果：GTENPO と 取得元_明細項目 の列
    Public gudtOutTable_1 As New DataTable

    '取得元：番号・テーブル・列名の接頭・ヒント番号
    Private mstr取得元(,) As String = {{"27", "URTZM", "URIALL", "4"}, {"51", "YOSAN", "YOS_B", "0"}, {"53", "SIRZM", "SIRALL", "0"}}
    '明細項目：番号・列名
    Private mstr明細(,) As String = {{"2", "DKEI"}, {"4", "URKEI"}, {"7", "SORI"}}
    '条件：番号・列名
    Private mstr条件(,) As String = {{"1", "HIDUKE"}, {"3", "TENPO"}, {"4", "DBNRI"}, {"5", "BUNRI"}, {"6", "BUMON"}, _
                                   {"7", "SIIRE"}, {"8", "MAKER"}, {"9", "CLASS"}, {"10", "SYOHN"}, {"11", "TANTO"}, _
                                   {"12", "TOKUI"}, {"15", "REPORT"}, {"19", "ITAKU"}, {"20", "REGI"}}

    ''' <summary>
    ''' すべての条件・取得元・明細項目・ヒントを初期化する。
    ''' </summary>
    Public Sub subPara_new()
        ' ReDim without Preserve gives fresh elements. All flags become False, numbers 0, and
        ' hints Nothing, so no condition or source is left over from an earlier run.
        ReDim gPara基本(20)
        ReDim gPara取得(60)
        ReDim gPara明細(10)
        ReDim gParaヒント(10)
    End Sub

    Private Sub Frm集計明細_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The form is painted before the totals run on the UI thread.
        Me.Refresh()
        sub集計()
        '閉じるのは Shown の後のメッセージで、Close ではなく DialogResult で（Shown の中で閉じると Mono は
        '次の ShowDialog で Shown を起こさず、Close は窓の管理下で別の画面が作業中だと無視される）
        Me.BeginInvoke(New MethodInvoker(Sub() Me.DialogResult = DialogResult.OK))
    End Sub

    Private Sub sub集計()
        ' A new table each run means the caller's previous result is replaced, not added to.
        gudtOutTable_1 = New DataTable
        gudtOutTable_1.Columns.Add("GTENPO", GetType(Integer))
        ' The GTENPO key lets Rows.Find merge the totals from several sources into one row per
        ' store.
        gudtOutTable_1.PrimaryKey = New DataColumn() {gudtOutTable_1.Columns("GTENPO")}
        For i As Integer = 0 To UBound(mstr取得元)
            If gPara取得(CInt(mstr取得元(i, 0))).blnGetFlag Then
                For j As Integer = 0 To UBound(mstr明細)
                    If gPara明細(CInt(mstr明細(j, 0))).blnGetFlag Then
                        ' Columns are named prefix_item, such as URIALL_URKEI. DefaultValue 0
                        ' means a store found in only one source shows 0 in the other sources'
                        ' columns.
                        gudtOutTable_1.Columns.Add(mstr取得元(i, 2) & "_" & mstr明細(j, 1), GetType(Decimal)).DefaultValue = 0D
                    End If
                Next
            End If
        Next

        ' The bar counts every source (3) and moves on even for sources that are not selected, so
        ' it always reaches the end.
        pbrBar.Maximum = UBound(mstr取得元) + 1
        For i As Integer = 0 To UBound(mstr取得元)
            If gPara取得(CInt(mstr取得元(i, 0))).blnGetFlag Then
                ' Column 3 of the source table picks the hint. Sales reads gParaヒント(4), and budget
                ' and purchases read gParaヒント(0).
                sub取得元集計(mstr取得元(i, 1), mstr取得元(i, 2), gParaヒント(CInt(mstr取得元(i, 3))).strHinto)
            End If
            pbrBar.Value = i + 1
            pbrBar.Refresh()
        Next
    End Sub

    ''' <summary>
    ''' 1つの取得元を店舗別に集計し、結果の行へ加える。
    ''' </summary>
    Private Sub sub取得元集計(ByVal strTable As String, ByVal strPrefix As String, ByVal strHinto As String)
        Using cmd As New NpgsqlCommand
            cmd.Connection = gcnnMate
            ' Only the hint and the fixed table names go into the SQL text. A Nothing hint adds
            ' nothing, and company and ranges are passed as parameters.
            Dim strSQL As String = "SELECT " & strHinto & " TENPO, COALESCE(SUM(DKEI), 0), COALESCE(SUM(URKEI), 0) FROM " _
                                 & strTable & " WHERE KAISYA = @KAISYA"
            cmd.Parameters.AddWithValue("KAISYA", gintIni会社)
            For i As Integer = 0 To UBound(mstr条件)
                With gPara基本(CInt(mstr条件(i, 0)))
                    If .blnWhereFlag Then
                        ' Parameter names use the loop position i, so every condition gets its own
                        ' @F and @T names.
                        strSQL &= " AND " & mstr条件(i, 1) & " BETWEEN @F" & i & " AND @T" & i
                        cmd.Parameters.AddWithValue("F" & i, .lngFrom)
                        cmd.Parameters.AddWithValue("T" & i, .lngTo)
                    End If
                End With
            Next
            cmd.CommandText = strSQL & " GROUP BY TENPO"

            Using reader As NpgsqlDataReader = cmd.ExecuteReader()
                While reader.Read()
                    Dim row As DataRow = gudtOutTable_1.Rows.Find(reader.GetInt32(0))
                    If row Is Nothing Then
                        row = gudtOutTable_1.NewRow
                        row("GTENPO") = reader.GetInt32(0)
                        gudtOutTable_1.Rows.Add(row)
                    End If
                    ' COALESCE makes both sums 0 instead of NULL, so GetDecimal can read them.
                    Dim decDKEI As Decimal = reader.GetDecimal(1)
                    Dim decURKEI As Decimal = reader.GetDecimal(2)
                    '列は明細項目の指定どおりに作ってある
                    If gPara明細(2).blnGetFlag Then row(strPrefix & "_DKEI") = decDKEI
                    If gPara明細(4).blnGetFlag Then row(strPrefix & "_URKEI") = decURKEI
                    ' Gross profit is sales minus cost; sales 1000 with cost 700 gives 300. Each
                    ' source has its own prefix, so sources never overwrite each other.
                    If gPara明細(7).blnGetFlag Then row(strPrefix & "_SORI") = decURKEI - decDKEI
                End While
            End Using
        End Using
    End Sub

End Class
