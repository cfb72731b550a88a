' Shows per-store bar charts for four global tables (gdtb売上, gdtb仕入, gdtb粗利 and gdtb粗利率), one
' MSChart per tab, and copies the selection criteria from gFrmプリント範囲 into header labels. Shown
' sets up the function-key panel, fills the labels, builds every chart through its _New routine
' and writes a log line. Each tab has five sort buttons, which physically reorder its global
' table, and four paging buttons plus a scale box, which move a row window over that table. The
' window bounds mintStart and mintEND and the row limit mintMax_Row are shared by all tabs, while
' each tab keeps its own page size. Function keys either close the form or are passed on to the
' listener through Frmプリント範囲_Out.
Imports MSDATASRC
Imports MSChart20Lib
Imports AxMSChart20Lib

Public Class FrmMT2622_グラフ
    ''' <summary>
    ''' Used as the prefix of the log line written in Shown.
    ''' </summary>
    Public mstrPGMID As String = "FrmMT2622_グラフ"
    ''' <summary>
    ''' Set by the caller before the form is shown; Shown copies it into txtTitle.
    ''' </summary>
    Public gstrTitleName As String       '表題
    ''' <summary>
    ''' Each _New routine overwrites this with its own table's row count. After Shown it holds the
    ''' count of gdtb粗利率, and every tab's scale, paging and sort-window checks compare against that
    ''' value.
    ''' </summary>
    Private mintMax_Row As Integer       '参照件数
    Private mintI As Integer
    Private mintJ As Integer
    Private mdRow As DataRow             '参照行

    ''' <summary>
    ''' mintStart and mintEND are zero-based row indexes shared by all four charts. Each paging
    ''' handler and sort rebuilds them from these values and its own mintX_Line_n, so switching tabs
    ''' carries the last window over.
    ''' </summary>
    Private mintStart As Integer
    Private mintEND As Integer
    ''' <summary>
    ''' Page size of each tab, meaning the number of chart rows shown at once. _New sets it to the
    ''' full row count, the scale button replaces it, and the paging buttons only read it.
    ''' </summary>
    Private mintX_Line_1 As Integer
    Private mintX_Line_2 As Integer
    Private mintX_Line_3 As Integer
    Private mintX_Line_4 As Integer

    ''' <summary>
    ''' Raised with the F-key number (5, 6 or 7) so that the listener can run the matching print or
    ''' PDF output.
    ''' </summary>
    Public Event Frmプリント範囲_Out(ByVal e As Integer)
    ''' <summary>
    ''' Holds a copy of the panel's enabled flags for indices 1 to 24. It is filled in Shown after
    ''' the keys are configured, and index 0 is not copied.
    ''' </summary>
    Private FKey(24) As Boolean

    ''' <summary>
    ''' These values equal the F-key numbers that CntFP reports, so the Select in CntFP_cntFkey_Down
    ''' can compare them directly.
    ''' </summary>
    Private Const C_F終了 As Integer = 1
    Private Const C_F中止 As Integer = 3
    Private Const C_F印刷 As Integer = 5
    Private Const C_F即印刷 As Integer = 6
    Private Const C_FＰＤＦ As Integer = 7
    Private Const C_F実行 As Integer = 12


    ''' <summary>
    ''' Owner drawing must be switched on before TabCon_Draw is attached, or the DrawItem event
    ''' would not be raised for the tab headers.
    ''' </summary>
    Private Sub FrmMT2622_グラフ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        TabCon.DrawMode = TabDrawMode.OwnerDrawFixed
        AddHandler TabCon.DrawItem, AddressOf Me.TabCon_Draw
    End Sub

    ''' <summary>
    ''' Runs the setup in a fixed order: key panel, title, criteria labels, optional tab removal,
    ''' the charts, and finally the log line.
    ''' </summary>
    Private Sub FrmMT2622_グラフ_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        '画面表示処理

        'Fキーの初期化
        Me.CntFP.mcntFP_Init()

        '表題名
        txtTitle.Text = gstrTitleName

        ' After mcntFP_Init, only entries 0, 1, 5, 6 and 7 are changed here. Key 5 is labelled 表示,
        ' but the key handler turns it into C_F印刷.
        Me.CntFP.mcntFPintF_FUNC(0) = True
        Me.CntFP.mcntFPintF_FUNC(1) = True
        Me.CntFP.mcntFPstrL_NAME(1) = "F1"
        Me.CntFP.mcntFPstrB_NAME(1) = "戻る"
        Me.CntFP.mcntFPcolBColor(1) = Color.LightCoral
        Me.CntFP.mcntFPcolFColor(1) = Color.Black

        Me.CntFP.mcntFPintF_FUNC(5) = True
        Me.CntFP.mcntFPstrL_NAME(5) = "F5"
        Me.CntFP.mcntFPstrB_NAME(5) = "表示"
        Me.CntFP.mcntFPcolBColor(5) = gcolB表示
        Me.CntFP.mcntFPcolFColor(5) = gcolF表示

        Me.CntFP.mcntFPintF_FUNC(6) = True
        Me.CntFP.mcntFPstrL_NAME(6) = "F6"
        Me.CntFP.mcntFPstrB_NAME(6) = "即印字"
        Me.CntFP.mcntFPcolBColor(6) = gcolB即印字
        Me.CntFP.mcntFPcolFColor(6) = gcolF即印字

        Me.CntFP.mcntFPintF_FUNC(7) = True
        Me.CntFP.mcntFPstrL_NAME(7) = "F7"
        Me.CntFP.mcntFPstrB_NAME(7) = "ＰＤＦ"
        Me.CntFP.mcntFPcolBColor(7) = gcolBＰＤＦ
        Me.CntFP.mcntFPcolFColor(7) = gcolFＰＤＦ

        Dim intI As Integer
        ' Runs after all key settings above, so FKey reflects this screen's configuration rather
        ' than the initial state.
        For intI = 1 To 24
            FKey(intI) = Me.CntFP.mcntFPintF_FUNC(intI)
        Next

        Me.CntFP.cntsubFP_Disp(1)

        sub画面項目表示()

        ' TabPage2 is dropped when the global flag is 0. The four _New calls below still run
        ' whether or not it is dropped.
        If gintIni下代表示 = 0 Then
            TabCon.TabPages.Remove(TabPage2)
        End If

        ' グラフの画面表示
        subグラフ売上_New()
        subグラフ仕入_New()
        subグラフ粗利_New()
        subグラフ粗利率_New()
        ' Shown selects the first remaining page only after all charts are built. When TabPage2
        ' has been removed, that page is still the first one.
        TabCon.SelectTab(0)

        'ログ出力
        gobjCommDB.psbログ出力(mstrPGMID & "," & Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "表示,担当者 : " & Format(gFrmプリント範囲.glngIni担当者, "####0"))
    End Sub

    Private Sub FrmMT2622_グラフ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Keys.F1 to Keys.F12 give 1 to 12, which matches the C_F constants (F1 gives 1, F7 gives 7).
        If e.KeyCode >= Keys.F1 And e.KeyCode <= Keys.F12 Then
            ' Keys outside F1 to F12 are ignored here. Any action happens only when CntFP raises
            ' cntFkey_Down back to this form.
            CntFP.cntFkey_Down_Chk(e.KeyCode - Keys.F1 + 1)
        End If
    End Sub

    ''' <summary>
    ''' F1 closes the form, and 5, 6 and 7 are re-raised unchanged as Frmプリント範囲_Out. Any other key
    ''' number, including 3 and 12, matches no Case and does nothing.
    ''' </summary>
    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down
        '/** {F1:閉じる} ****************************************
        Select Case e
            Case C_F終了 : Me.Close()
            Case C_F印刷 : RaiseEvent Frmプリント範囲_Out(C_F印刷)
            Case C_F即印刷 : RaiseEvent Frmプリント範囲_Out(C_F即印刷)
            Case C_FＰＤＦ : RaiseEvent Frmプリント範囲_Out(C_FＰＤＦ)
        End Select
        ' Because e is passed ByVal, this clears only the local copy.
        e = 0
    End Sub

    ''' <summary>
    ''' Fills the header from the criteria controls on gFrmプリント範囲, so that form must still exist and
    ''' hold its values when Shown runs.
    ''' </summary>
    Private Sub sub画面項目表示()
        With gFrmプリント範囲
            lblGBox2.Text = .gbox_rbn_2.Text.TrimEnd & " :"
            ' Every "*" is removed, so a label such as "*日付" becomes "日付".
            lblDate.Text = Replace(.lbl日付.Text, "*", "")
            txtDateFrom.Text = .txt日付From.Text
            ' The To-date controls start hidden and become visible only in the rbn2_6 branch. If
            ' none of the six buttons is checked, lblKikan keeps its designer text.
            lblDateKara.Visible = False
            txtDateTo.Visible = False
            If .rbn2_1.Checked = True Then lblKikan.Text = .rbn2_1.Text
            If .rbn2_2.Checked = True Then lblKikan.Text = .rbn2_2.Text
            If .rbn2_3.Checked = True Then lblKikan.Text = .rbn2_3.Text
            If .rbn2_4.Checked = True Then lblKikan.Text = .rbn2_4.Text
            If .rbn2_5.Checked = True Then lblKikan.Text = .rbn2_5.Text
            If .rbn2_6.Checked = True Then
                lblKikan.Text = .rbn2_6.Text
                lblDateKara.Visible = True
                txtDateTo.Visible = True
                txtDateTo.Text = .txt日付To.Text
            End If

            lblTenpo.Text = Replace(.lbl店舗.Text, "*", "")
            txtTenpofrom.Text = .txt店舗From.Text
            lblTenpofrom.Text = .lbl店舗NmFrom.Text
            ' The store To controls follow the visibility of the source form's txt店舗To. Their text
            ' is copied only when that control is visible.
            If .txt店舗To.Visible = False Then
                lblTenpokara.Visible = False
                txtTenpoTo.Visible = False
                lblTenpoTo.Visible = False
            Else
                txtTenpoTo.Text = .txt店舗To.Text
                lblTenpoTo.Text = .lbl店舗NmTo.Text
            End If

        End With

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As System.EventArgs) Handles Timer1.Tick
        ' The "F" pattern gives the full long date and long time for the current culture, and it
        ' is refreshed on every tick.
        txtDateTime.Text = Now.ToString("F")
    End Sub

#Region "TAB CONTROL描画"
    ''' <summary>
    ''' Paints one tab header: the selected tab gets red text on a transparent background, and the
    ''' others get gray text on white. The text is centred both ways within e.Bounds.
    ''' </summary>
    Private Sub TabCon_Draw(sender As Object, e As DrawItemEventArgs)
        Dim tabCtrl As TabControl = CType(sender, TabControl)
        Dim tabName As String = tabCtrl.TabPages.Item(e.Index).Text

        Dim sf As New StringFormat()
        Dim textBrush As Brush
        Dim tabBackBrush As Brush

        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        If e.State = DrawItemState.Selected Then
            '選択されているタブのページ

            '文字は赤、背景は透明に
            textBrush = Brushes.Red
            tabBackBrush = Brushes.Transparent
        Else
            '選択されていないタブのページ

            '文字は灰色、背景は白に
            textBrush = Brushes.Gray
            tabBackBrush = Brushes.White
        End If

        '背景の描画
        e.Graphics.FillRectangle(tabBackBrush, e.Bounds)

        'TABに文字列を描画
        e.Graphics.DrawString(tabName, e.Font, textBrush, e.Bounds, sf)
        ' Only the StringFormat is disposed. The brushes come from the shared Brushes class and
        ' are not owned by this method.
        sf.Dispose()
    End Sub
#End Region

    Private Sub TabPage3_Click(sender As Object, e As EventArgs) Handles TabPage3.Click

    End Sub
#Region "仕入の処理"
    ''' <summary>
    ''' Opens the 仕入 chart on one page holding every row. For example, 12 rows give mintStart 0,
    ''' mintEND 11 and mintX_Line_2 12. With 0 rows, mintEND is -1, the page size is 0 and the fill
    ''' loop does not run.
    ''' </summary>
    Private Sub subグラフ仕入_New()
        'MSChart仕入の設定処理
        mintMax_Row = gdtb仕入.Rows.Count
        MSChart2.ColumnCount = 4

        'X軸の初期設定
        mintStart = 0
        mintEND = mintMax_Row - 1
        mintX_Line_2 = mintEND - mintStart + 1

        subグラフ仕入表示()

        btnSort1_2.ForeColor = Color.Red
        btnSort2_2.ForeColor = Color.Black
        btnSort3_2.ForeColor = Color.Black
        btnSort4_2.ForeColor = Color.Black
        btnSort5_2.ForeColor = Color.Black

    End Sub
    ''' <summary>
    ''' Copies table rows mintStart to mintEND into chart rows 1 to N, with TENPONM as the row
    ''' label. Columns 1 to 3 take Y_DATA, DATA and RITU, and column 4 is always "0". The paging
    ''' buttons are then shown or hidden from the new window.
    ''' </summary>
    Private Sub subグラフ仕入表示()
        Dim dsd1 As AxMSChart = MSChart2
        Dim drData As DataRow
        Dim y As Integer
        Dim i As Integer

        ' RowCount is set to the page size before filling, so every chart row below is written. y
        ' counts from 1 because the chart rows are one-based while the table rows are zero-based.
        dsd1.RowCount = CShort(mintX_Line_2)
        txtScale_2.Text = Format(mintX_Line_2, "##0")

        y = 0

        For i = mintStart To mintEND
            y = y + 1

            ' Rows(i) follows the table's physical order, which is why the sort routine rebuilds
            ' the table instead of only setting a view.
            drData = gdtb仕入.Rows(i)

            ' CStr of a DBNull value raises an exception, so TENPONM must not be null in any shown
            ' row.
            dsd1.DataGrid.RowLabel(CShort(y), 1) = CStr(drData.Item("TENPONM"))

            ' Row and Column select the target cell, so they must be set before each Data
            ' assignment. Otherwise the value lands in the previously selected cell.
            dsd1.Row = CShort(y)
            dsd1.Column = 1
            ' CInt rounds to the nearest even integer at .5 (2.5 gives 2). The "#####" format
            ' turns 0 into an empty string rather than "0".
            dsd1.Data = Format(CInt(drData.Item("Y_DATA")), "#####")

            dsd1.Column = 2
            dsd1.Data = Format(CInt(drData.Item("DATA")), "#####")

            dsd1.Column = 3
            dsd1.Data = Format(CInt(drData.Item("RITU")), "#####")

            dsd1.Column = 4
            dsd1.Data = "0"

        Next
        dsd1 = Nothing

        ' For example, with 30 rows, a page of 10 and a window of 10 to 19, both the back and
        ' forward pairs are shown. A window of 20 to 29 hides the forward pair.
        If mintStart > 0 Then
            btnRR_2.Visible = True
            btnR_2.Visible = True
        Else
            btnRR_2.Visible = False
            btnR_2.Visible = False
        End If
        If mintEND < mintMax_Row - 1 Then
            btnFF_2.Visible = True
            btnF_2.Visible = True
        Else
            btnFF_2.Visible = False
            btnF_2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Sorts by TENPOCD ascending, redraws, and marks this button red while turning the other four
    ''' black.
    ''' </summary>
    Private Sub btnSort1_2_Click(sender As Object, e As EventArgs) Handles btnSort1_2.Click
        Dim strSort As String = "TENPOCD"
        sub仕入_Sort(strSort)
        subグラフ仕入表示()
        btnSort1_2.ForeColor = Color.Red
        btnSort2_2.ForeColor = Color.Black
        btnSort3_2.ForeColor = Color.Black
        btnSort4_2.ForeColor = Color.Black
        btnSort5_2.ForeColor = Color.Black

    End Sub
    Private Sub btnSort2_2_Click(sender As Object, e As EventArgs) Handles btnSort2_2.Click
        ' DATA descending; rows with equal DATA keep TENPOCD ascending order.
        Dim strSort As String = "DATA DESC , TENPOCD"
        sub仕入_Sort(strSort)
        subグラフ仕入表示()
        btnSort1_2.ForeColor = Color.Black
        btnSort2_2.ForeColor = Color.Red
        btnSort3_2.ForeColor = Color.Black
        btnSort4_2.ForeColor = Color.Black
        btnSort5_2.ForeColor = Color.Black
    End Sub
    Private Sub btnSort3_2_Click(sender As Object, e As EventArgs) Handles btnSort3_2.Click
        Dim strSort As String = "DATA  , TENPOCD"
        sub仕入_Sort(strSort)
        subグラフ仕入表示()
        btnSort1_2.ForeColor = Color.Black
        btnSort2_2.ForeColor = Color.Black
        btnSort3_2.ForeColor = Color.Red
        btnSort4_2.ForeColor = Color.Black
        btnSort5_2.ForeColor = Color.Black

    End Sub
    Private Sub btnSort4_2_Click(sender As Object, e As EventArgs) Handles btnSort4_2.Click
        ' RITU descending, with TENPOCD ascending as the tie-break.
        Dim strSort As String = "RITU DESC , TENPOCD"
        sub仕入_Sort(strSort)
        subグラフ仕入表示()
        btnSort1_2.ForeColor = Color.Black
        btnSort2_2.ForeColor = Color.Black
        btnSort3_2.ForeColor = Color.Black
        btnSort4_2.ForeColor = Color.Red
        btnSort5_2.ForeColor = Color.Black

    End Sub
    Private Sub btnSort5_2_Click(sender As Object, e As EventArgs) Handles btnSort5_2.Click
        Dim strSort As String = "RITU , TENPOCD"
        sub仕入_Sort(strSort)
        subグラフ仕入表示()
        btnSort1_2.ForeColor = Color.Black
        btnSort2_2.ForeColor = Color.Black
        btnSort3_2.ForeColor = Color.Black
        btnSort4_2.ForeColor = Color.Black
        btnSort5_2.ForeColor = Color.Red

    End Sub
    ''' <summary>
    ''' Rebuilds gdtb仕入 in the requested order. The current window's start is kept, so the same
    ''' positions show the newly sorted stores.
    ''' </summary>
    Private Sub sub仕入_Sort(ByVal strSort As String)
        ' The DefaultView sort sets the order, and importing the rows in that order into a
        ' schema-only Clone makes the physical row order match it.
        Dim dtTempView As System.Data.DataView = gdtb仕入.DefaultView
        Dim dtTemp As DataTable = gdtb仕入.Clone
        With dtTempView
            .Sort = strSort
        End With
        Dim dr As DataRowView
        For Each dr In dtTempView
            dtTemp.ImportRow(dr.Row)
        Next
        ' ImportRow has already copied each row into dtTemp, so clearing the old table leaves the
        ' new one intact before the global reference is switched.
        gdtb仕入.Clear()
        gdtb仕入 = dtTemp

        ' The window may be another tab's, so it is fitted to this tab's page size and kept inside
        ' the table, as the next-page button does.
        mintEND = mintStart + mintX_Line_2 - 1
        If mintEND > mintMax_Row - 1 Then
            mintEND = mintMax_Row - 1
        End If
        ' For example, with mintMax_Row 25, a page of 10 and mintStart 20, mintEND 29 is clipped
        ' to 24 and mintStart becomes 15.
        mintStart = mintEND - mintX_Line_2 + 1

        dtTemp = Nothing
        dtTempView = Nothing

    End Sub

    ''' <summary>
    ''' Applies a new page size from txtScale_2 and always returns to the first page. CInt raises an
    ''' exception on non-numeric text. For example, with 30 rows, entering 8 gives window 0 to 7;
    ''' entering 50 shows the message and uses 30; entering 0 gives mintEND -1 and an empty chart.
    ''' </summary>
    Private Sub btnScale_2_Click(sender As Object, e As EventArgs) Handles btnScale_2.Click
        Dim intKosu As Integer
        intKosu = CInt(txtScale_2.Text)
        If intKosu > mintMax_Row Then
            MsgBox("店舗の最大数よりオーバーしています。最大数に設定します。")
            intKosu = mintMax_Row
        End If

        mintStart = 0
        mintEND = intKosu - 1
        mintX_Line_2 = mintEND - mintStart + 1
        subグラフ仕入表示()
    End Sub
    ''' <summary>
    ''' Focus only moves to the apply button; the button is not clicked, so the new size takes
    ''' effect only when it is pressed.
    ''' </summary>
    Private Sub txtScale_2_LostFocus(sender As Object, e As EventArgs) Handles txtScale_2.LostFocus
        btnScale_2.Focus()
    End Sub
    ''' <summary>
    ''' Rewrites the scale box from the stored page size, so an unapplied edit there is discarded,
    ''' and then jumps to rows 0 to page-1.
    ''' </summary>
    Private Sub btnRR_2_Click(sender As Object, e As EventArgs) Handles btnRR_2.Click
        txtScale_2.Text = Format(mintX_Line_2, "##0")
        mintStart = 0
        mintEND = mintX_Line_2 - 1
        subグラフ仕入表示()
        btnSort1_2.Focus()
    End Sub
    Private Sub btnR_2_Click(sender As Object, e As EventArgs) Handles btnR_2.Click
        txtScale_2.Text = Format(mintX_Line_2, "##0")
        ' With mintStart 5 and a page of 10, this gives -5, which is raised to 0, so the window
        ' becomes 0 to 9.
        mintStart = mintStart - mintX_Line_2
        If mintStart < 0 Then
            mintStart = 0
        End If
        mintEND = mintStart + mintX_Line_2 - 1
        subグラフ仕入表示()
        btnSort1_2.Focus()
    End Sub
    ''' <summary>
    ''' Aligns the last page with the final row. With 25 rows and a page of 10, the window becomes
    ''' 15 to 24.
    ''' </summary>
    Private Sub btnFF_2_Click(sender As Object, e As EventArgs) Handles btnFF_2.Click
        txtScale_2.Text = Format(mintX_Line_2, "##0")
        mintEND = mintMax_Row - 1
        mintStart = mintEND - mintX_Line_2 + 1
        subグラフ仕入表示()
        btnSort1_2.Focus()
    End Sub
    Private Sub btnF_2_Click(sender As Object, e As EventArgs) Handles btnF_2.Click
        txtScale_2.Text = Format(mintX_Line_2, "##0")
        ' Steps forward by one page, clipped to the last row, and then recomputes the start so the
        ' page stays full. For example, window 10 to 19 with 25 rows moves to 15 to 24, which
        ' overlaps the previous page by five rows.
        mintEND = mintEND + mintX_Line_2
        If mintEND > mintMax_Row - 1 Then
            mintEND = mintMax_Row - 1
        End If
        mintStart = mintEND - mintX_Line_2 + 1
        subグラフ仕入表示()
        ' Focus goes to the first sort button after each page move.
        btnSort1_2.Focus()
    End Sub

#End Region

    Private Sub subグラフ在庫_new()

    End Sub

#Region "売上の処理"
    ''' <summary>
    ''' This is the first chart built in Shown. Its mintMax_Row and window are overwritten by the
    ''' three _New calls that follow, so its buttons later use the values left by the last one.
    ''' </summary>
    Private Sub subグラフ売上_New()
        mintMax_Row = gdtb売上.Rows.Count
        MSChart1.ColumnCount = 4
        'X軸の初期設定
        mintStart = 0
        mintEND = mintMax_Row - 1
        mintX_Line_1 = mintEND - mintStart + 1

        subグラフ売上表示()

        btnSort1_1.ForeColor = Color.Red
        btnSort2_1.ForeColor = Color.Black
        btnSort3_1.ForeColor = Color.Black
        btnSort4_1.ForeColor = Color.Black
        btnSort5_1.ForeColor = Color.Black

    End Sub
    ''' <summary>
    ''' Fills MSChart1 exactly as the 仕入 display fills MSChart2, but from gdtb売上 and with
    ''' mintX_Line_1 as the page size.
    ''' </summary>
    Private Sub subグラフ売上表示()
        Dim dsd1 As AxMSChart = MSChart1
        'X軸、y軸の設定
        Dim drData As DataRow
        Dim y As Integer
        Dim i As Integer

        dsd1.RowCount = CShort(mintX_Line_1)
        txtScale_1.Text = Format(mintX_Line_1, "##0")

        y = 0

        For i = mintStart To mintEND
            y = y + 1

            ' The index i comes from the shared window, so it must stay below gdtb売上.Rows.Count,
            ' or Rows(i) raises an exception.
            drData = gdtb売上.Rows(i)

            dsd1.DataGrid.RowLabel(CShort(y), 1) = CStr(drData.Item("TENPONM"))

            dsd1.Row = CShort(y)
            dsd1.Column = 1
            dsd1.Data = Format(CInt(drData.Item("Y_DATA")), "#####")


            dsd1.Column = 2
            dsd1.Data = Format(CInt(drData.Item("DATA")), "#####")

            dsd1.Column = 3
            dsd1.Data = Format(CInt(drData.Item("RITU")), "#####")

            dsd1.Column = 4
            dsd1.Data = "0"

        Next
        dsd1 = Nothing

        If mintStart > 0 Then
            btnRR_1.Visible = True
            btnR_1.Visible = True
        Else
            btnRR_1.Visible = False
            btnR_1.Visible = False
        End If
        ' The forward buttons appear only while mintEND is before the last index of the shared
        ' mintMax_Row.
        If mintEND < mintMax_Row - 1 Then
            btnFF_1.Visible = True
            btnF_1.Visible = True
        Else
            btnFF_1.Visible = False
            btnF_1.Visible = False
        End If
    End Sub
    Private Sub btnSort1_1_Click(sender As Object, e As EventArgs) Handles btnSort1_1.Click
        Dim strSort As String = "TENPOCD"
        sub売上_Sort(strSort)
        subグラフ売上表示()
        btnSort1_1.ForeColor = Color.Red
        btnSort2_1.ForeColor = Color.Black
        btnSort3_1.ForeColor = Color.Black
        btnSort4_1.ForeColor = Color.Black
        btnSort5_1.ForeColor = Color.Black

    End Sub
    Private Sub btnSort2_1_Click(sender As Object, e As EventArgs) Handles btnSort2_1.Click
        ' DATA descending, with TENPOCD ascending among equal values.
        Dim strSort As String = "DATA DESC , TENPOCD"
        sub売上_Sort(strSort)
        subグラフ売上表示()
        btnSort1_1.ForeColor = Color.Black
        btnSort2_1.ForeColor = Color.Red
        btnSort3_1.ForeColor = Color.Black
        btnSort4_1.ForeColor = Color.Black
        btnSort5_1.ForeColor = Color.Black
    End Sub
    Private Sub btnSort3_1_Click(sender As Object, e As EventArgs) Handles btnSort3_1.Click
        Dim strSort As String = "DATA  , TENPOCD"
        sub売上_Sort(strSort)
        subグラフ売上表示()
        btnSort1_1.ForeColor = Color.Black
        btnSort2_1.ForeColor = Color.Black
        btnSort3_1.ForeColor = Color.Red
        btnSort4_1.ForeColor = Color.Black
        btnSort5_1.ForeColor = Color.Black

    End Sub
    Private Sub btnSort4_1_Click(sender As Object, e As EventArgs) Handles btnSort4_1.Click
        Dim strSort As String = "RITU DESC , TENPOCD"
        sub売上_Sort(strSort)
        subグラフ売上表示()
        btnSort1_1.ForeColor = Color.Black
        btnSort2_1.ForeColor = Color.Black
        btnSort3_1.ForeColor = Color.Black
        btnSort4_1.ForeColor = Color.Red
        btnSort5_1.ForeColor = Color.Black

    End Sub
    Private Sub btnSort5_1_Click(sender As Object, e As EventArgs) Handles btnSort5_1.Click
        Dim strSort As String = "RITU , TENPOCD"
        sub売上_Sort(strSort)
        subグラフ売上表示()
        btnSort1_1.ForeColor = Color.Black
        btnSort2_1.ForeColor = Color.Black
        btnSort3_1.ForeColor = Color.Black
        btnSort4_1.ForeColor = Color.Black
        btnSort5_1.ForeColor = Color.Red

    End Sub
    ''' <summary>
    ''' Same clone, import, clear and window steps as the purchase sort, but it replaces gdtb売上.
    ''' </summary>
    Private Sub sub売上_Sort(ByVal strSort As String)
        Dim dtTempView As System.Data.DataView = gdtb売上.DefaultView
        Dim dtTemp As DataTable = gdtb売上.Clone
        With dtTempView
            .Sort = strSort
        End With
        Dim dr As DataRowView
        For Each dr In dtTempView
            dtTemp.ImportRow(dr.Row)
        Next
        gdtb売上.Clear()
        gdtb売上 = dtTemp

        ' The window is fitted to mintX_Line_1 because mintStart may have been left by another
        ' tab's paging.
        mintEND = mintStart + mintX_Line_1 - 1
        If mintEND > mintMax_Row - 1 Then
            mintEND = mintMax_Row - 1
        End If
        mintStart = mintEND - mintX_Line_1 + 1

        dtTemp = Nothing
        dtTempView = Nothing

    End Sub

    Private Sub btnScale_1_Click(sender As Object, e As EventArgs) Handles btnScale_1.Click
        Dim intKosu As Integer
        ' The same scale rules apply as on the 仕入 tab. A value above mintMax_Row is capped after
        ' the message, and the window restarts at row 0.
        intKosu = CInt(txtScale_1.Text)
        If intKosu > mintMax_Row Then
            MsgBox("店舗の最大数よりオーバーしています。最大数に設定します。")
            intKosu = mintMax_Row
        End If

        mintStart = 0
        mintEND = intKosu - 1
        mintX_Line_1 = mintEND - mintStart + 1
        subグラフ売上表示()
    End Sub
    Private Sub txtScale_1_LostFocus(sender As Object, e As EventArgs) Handles txtScale_1.LostFocus
        btnScale_1.Focus()
    End Sub
    Private Sub btnRR_1_Click(sender As Object, e As EventArgs) Handles btnRR_1.Click
        txtScale_1.Text = Format(mintX_Line_1, "##0")
        mintStart = 0
        mintEND = mintX_Line_1 - 1
        subグラフ売上表示()
        btnSort1_1.Focus()
    End Sub
    Private Sub btnR_1_Click(sender As Object, e As EventArgs) Handles btnR_1.Click
        txtScale_1.Text = Format(mintX_Line_1, "##0")
        ' With a page of 10 and mintStart 30, this gives window 20 to 29. At mintStart 0 it stays
        ' at 0 to 9.
        mintStart = mintStart - mintX_Line_1
        If mintStart < 0 Then
            mintStart = 0
        End If
        mintEND = mintStart + mintX_Line_1 - 1
        subグラフ売上表示()
        btnSort1_1.Focus()
    End Sub
    Private Sub btnFF_1_Click(sender As Object, e As EventArgs) Handles btnFF_1.Click
        txtScale_1.Text = Format(mintX_Line_1, "##0")
        ' With 40 rows and a page of 15, the window becomes 25 to 39.
        mintEND = mintMax_Row - 1
        mintStart = mintEND - mintX_Line_1 + 1
        subグラフ売上表示()
        btnSort1_1.Focus()
    End Sub
    Private Sub btnF_1_Click(sender As Object, e As EventArgs) Handles btnF_1.Click
        txtScale_1.Text = Format(mintX_Line_1, "##0")
        ' From window 0 to 14 with a page of 15 and 40 rows, the first press gives 15 to 29, and
        ' the second clips 44 to 39 and gives 25 to 39.
        mintEND = mintEND + mintX_Line_1
        If mintEND > mintMax_Row - 1 Then
            mintEND = mintMax_Row - 1
        End If
        mintStart = mintEND - mintX_Line_1 + 1
        subグラフ売上表示()
        btnSort1_1.Focus()
    End Sub
#End Region

#Region "粗利の処理"
    ''' <summary>
    ''' Builds MSChart3 from gdtb粗利 on a single page covering all of its rows, with the first sort
    ''' button highlighted.
    ''' </summary>
    Private Sub subグラフ粗利_New()
        'MSChart粗利の設定処理
        mintMax_Row = gdtb粗利.Rows.Count
        MSChart3.ColumnCount = 4

        'X軸の初期設定
        mintStart = 0
        mintEND = mintMax_Row - 1
        mintX_Line_3 = mintEND - mintStart + 1
        subグラフ粗利表示()

        btnSort1_3.ForeColor = Color.Red
        btnSort2_3.ForeColor = Color.Black
        btnSort3_3.ForeColor = Color.Black
        btnSort4_3.ForeColor = Color.Black
        btnSort5_3.ForeColor = Color.Black

    End Sub
    ''' <summary>
    ''' The same cell layout as the other charts: column 4 is always written as "0", and RITU is
    ''' formatted as a whole number, so 12.6 is shown as 13.
    ''' </summary>
    Private Sub subグラフ粗利表示()
        Dim dsd1 As AxMSChart = MSChart3

        'X軸、y軸の設定
        Dim drData As DataRow
        Dim y As Integer
        Dim i As Integer

        dsd1.RowCount = CShort(mintX_Line_3)
        txtScale_3.Text = Format(mintX_Line_3, "##0")

        y = 0

        For i = mintStart To mintEND
            y = y + 1

            ' Rows are read by position after any sort, so the chart always shows the table's
            ' current physical order.
            drData = gdtb粗利.Rows(i)

            dsd1.DataGrid.RowLabel(CShort(y), 1) = CStr(drData.Item("TENPONM"))

            dsd1.Row = CShort(y)
            dsd1.Column = 1
            dsd1.Data = Format(CInt(drData.Item("Y_DATA")), "#####")

            dsd1.Column = 2
            dsd1.Data = Format(CInt(drData.Item("DATA")), "#####")

            dsd1.Column = 3
            dsd1.Data = Format(CInt(drData.Item("RITU")), "#####")

            dsd1.Column = 4
            dsd1.Data = "0"

        Next
        dsd1 = Nothing

        If mintStart > 0 Then
            btnRR_3.Visible = True
            btnR_3.Visible = True
        Else
            btnRR_3.Visible = False
            btnR_3.Visible = False
        End If
        If mintEND < mintMax_Row - 1 Then
            btnFF_3.Visible = True
            btnF_3.Visible = True
        Else
            btnFF_3.Visible = False
            btnF_3.Visible = False
        End If
    End Sub
    Private Sub btnSort1_3_Click(sender As Object, e As EventArgs) Handles btnSort1_3.Click
        Dim strSort As String = "TENPOCD"
        sub粗利_Sort(strSort)
        subグラフ粗利表示()
        btnSort1_3.ForeColor = Color.Red
        btnSort2_3.ForeColor = Color.Black
        btnSort3_3.ForeColor = Color.Black
        btnSort4_3.ForeColor = Color.Black
        btnSort5_3.ForeColor = Color.Black

    End Sub
    Private Sub btnSort2_3_Click(sender As Object, e As EventArgs) Handles btnSort2_3.Click
        Dim strSort As String = "DATA DESC , TENPOCD"
        sub粗利_Sort(strSort)
        subグラフ粗利表示()
        btnSort1_3.ForeColor = Color.Black
        btnSort2_3.ForeColor = Color.Red
        btnSort3_3.ForeColor = Color.Black
        btnSort4_3.ForeColor = Color.Black
        btnSort5_3.ForeColor = Color.Black

    End Sub
    Private Sub btnSort3_3_Click(sender As Object, e As EventArgs) Handles btnSort3_3.Click
        Dim strSort As String = "DATA  , TENPOCD"
        sub粗利_Sort(strSort)
        subグラフ粗利表示()
        btnSort1_3.ForeColor = Color.Black
        btnSort2_3.ForeColor = Color.Black
        btnSort3_3.ForeColor = Color.Red
        btnSort4_3.ForeColor = Color.Black
        btnSort5_3.ForeColor = Color.Black

    End Sub
    Private Sub btnSort4_3_Click(sender As Object, e As EventArgs) Handles btnSort4_3.Click
        ' RITU descending; equal RITU values fall back to TENPOCD ascending.
        Dim strSort As String = "RITU DESC , TENPOCD"
        sub粗利_Sort(strSort)
        subグラフ粗利表示()
        btnSort1_3.ForeColor = Color.Black
        btnSort2_3.ForeColor = Color.Black
        btnSort3_3.ForeColor = Color.Black
        btnSort4_3.ForeColor = Color.Red
        btnSort5_3.ForeColor = Color.Black

    End Sub
    Private Sub btnSort5_3_Click(sender As Object, e As EventArgs) Handles btnSort5_3.Click
        Dim strSort As String = "RITU , TENPOCD"
        sub粗利_Sort(strSort)
        subグラフ粗利表示()
        btnSort1_3.ForeColor = Color.Black
        btnSort2_3.ForeColor = Color.Black
        btnSort3_3.ForeColor = Color.Black
        btnSort4_3.ForeColor = Color.Black
        btnSort5_3.ForeColor = Color.Red

    End Sub
    ''' <summary>
    ''' Same clone, import, clear and window steps as the purchase sort, but it replaces gdtb粗利.
    ''' </summary>
    Private Sub sub粗利_Sort(ByVal strSort As String)
        Dim dtTempView As System.Data.DataView = gdtb粗利.DefaultView
        Dim dtTemp As DataTable = gdtb粗利.Clone
        With dtTempView
            .Sort = strSort
        End With
        Dim dr As DataRowView
        For Each dr In dtTempView
            dtTemp.ImportRow(dr.Row)
        Next
        gdtb粗利.Clear()
        gdtb粗利 = dtTemp

        ' Fits the shared window to mintX_Line_3 and clips it at the last row, before the redraw
        ' that follows in the button handler.
        mintEND = mintStart + mintX_Line_3 - 1
        If mintEND > mintMax_Row - 1 Then
            mintEND = mintMax_Row - 1
        End If
        mintStart = mintEND - mintX_Line_3 + 1

        dtTemp = Nothing
        dtTempView = Nothing

    End Sub
    Private Sub btnScale_3_Click(sender As Object, e As EventArgs) Handles btnScale_3.Click
        Dim intKosu As Integer
        ' CInt also accepts text such as "8.4" and rounds it to 8 before the comparison with
        ' mintMax_Row.
        intKosu = CInt(txtScale_3.Text)
        If intKosu > mintMax_Row Then
            MsgBox("店舗の最大数よりオーバーしています。最大数に設定します。")
            intKosu = mintMax_Row
        End If

        mintStart = 0
        mintEND = intKosu - 1
        mintX_Line_3 = mintEND - mintStart + 1
        subグラフ粗利表示()
    End Sub
    Private Sub txtScale_3_LostFocus(sender As Object, e As EventArgs) Handles txtScale_3.LostFocus
        btnScale_3.Focus()
    End Sub
    Private Sub btnRR_3_Click(sender As Object, e As EventArgs) Handles btnRR_3.Click
        txtScale_3.Text = Format(mintX_Line_3, "##0")
        mintStart = 0
        mintEND = mintX_Line_3 - 1
        subグラフ粗利表示()
        btnSort1_3.Focus()
    End Sub
    Private Sub btnR_3_Click(sender As Object, e As EventArgs) Handles btnR_3.Click
        txtScale_3.Text = Format(mintX_Line_3, "##0")
        ' Moves back one page of mintX_Line_3 rows, never before row 0.
        mintStart = mintStart - mintX_Line_3
        If mintStart < 0 Then
            mintStart = 0
        End If
        mintEND = mintStart + mintX_Line_3 - 1
        subグラフ粗利表示()
        btnSort1_3.Focus()
    End Sub
    Private Sub btnFF_3_Click(sender As Object, e As EventArgs) Handles btnFF_3.Click
        txtScale_3.Text = Format(mintX_Line_3, "##0")
        ' mintEND is taken from the shared mintMax_Row rather than from gdtb粗利.Rows.Count.
        mintEND = mintMax_Row - 1
        mintStart = mintEND - mintX_Line_3 + 1
        subグラフ粗利表示()
        btnSort1_3.Focus()
    End Sub
    Private Sub btnF_3_Click(sender As Object, e As EventArgs) Handles btnF_3.Click
        txtScale_3.Text = Format(mintX_Line_3, "##0")
        ' Advances mintEND by one page and clips it; the start is then derived so the page keeps
        ' mintX_Line_3 rows.
        mintEND = mintEND + mintX_Line_3
        If mintEND > mintMax_Row - 1 Then
            mintEND = mintMax_Row - 1
        End If
        mintStart = mintEND - mintX_Line_3 + 1
        subグラフ粗利表示()
        btnSort1_3.Focus()

    End Sub
#End Region

#Region "粗利率の処理"
    ''' <summary>
    ''' Called last in Shown, so gdtb粗利率's row count stays in mintMax_Row for every tab's handlers
    ''' afterwards, and the window is left at 0 to count-1.
    ''' </summary>
    Private Sub subグラフ粗利率_New()
        'MSChart粗利率の設定処理
        mintMax_Row = gdtb粗利率.Rows.Count
        MSChart4.ColumnCount = 4

        'X軸の初期設定
        mintStart = 0
        mintEND = mintMax_Row - 1
        mintX_Line_4 = mintEND - mintStart + 1
        subグラフ粗利率表示()

        btnSort1_4.ForeColor = Color.Red
        btnSort2_4.ForeColor = Color.Black
        btnSort3_4.ForeColor = Color.Black
        btnSort4_4.ForeColor = Color.Black
        btnSort5_4.ForeColor = Color.Black

    End Sub
    ''' <summary>
    ''' Fills MSChart4 from gdtb粗利率 over the shared window, using mintX_Line_4 for both RowCount and
    ''' the scale box.
    ''' </summary>
    Private Sub subグラフ粗利率表示()
        Dim dsd1 As AxMSChart = MSChart4

        'X軸、y軸の設定
        Dim drData As DataRow
        Dim y As Integer
        Dim i As Integer

        dsd1.RowCount = CShort(mintX_Line_4)
        txtScale_4.Text = Format(mintX_Line_4, "##0")

        y = 0

        For i = mintStart To mintEND
            y = y + 1

            drData = gdtb粗利率.Rows(i)

            dsd1.DataGrid.RowLabel(CShort(y), 1) = CStr(drData.Item("TENPONM"))

            dsd1.Row = CShort(y)
            dsd1.Column = 1
            ' A DBNull in Y_DATA, DATA or RITU makes CInt raise an exception, so every shown row
            ' needs numeric values in these three columns.
            dsd1.Data = Format(CInt(drData.Item("Y_DATA")), "#####")

            dsd1.Column = 2
            dsd1.Data = Format(CInt(drData.Item("DATA")), "#####")

            dsd1.Column = 3
            dsd1.Data = Format(CInt(drData.Item("RITU")), "#####")

            dsd1.Column = 4
            dsd1.Data = "0"

        Next
        dsd1 = Nothing

        If mintStart > 0 Then
            btnRR_4.Visible = True
            btnR_4.Visible = True
        Else
            btnRR_4.Visible = False
            btnR_4.Visible = False
        End If
        ' If a page holds every row, both paging pairs are hidden, because mintStart is 0 and
        ' mintEND is the last index.
        If mintEND < mintMax_Row - 1 Then
            btnFF_4.Visible = True
            btnF_4.Visible = True
        Else
            btnFF_4.Visible = False
            btnF_4.Visible = False
        End If
    End Sub
    Private Sub btnSort1_4_Click(sender As Object, e As EventArgs) Handles btnSort1_4.Click
        Dim strSort As String = "TENPOCD"
        sub粗利率_Sort(strSort)
        subグラフ粗利率表示()
        btnSort1_4.ForeColor = Color.Red
        btnSort2_4.ForeColor = Color.Black
        btnSort3_4.ForeColor = Color.Black
        btnSort4_4.ForeColor = Color.Black
        btnSort5_4.ForeColor = Color.Black

    End Sub
    Private Sub btnSort2_4_Click(sender As Object, e As EventArgs) Handles btnSort2_4.Click
        Dim strSort As String = "DATA DESC , TENPOCD"
        sub粗利率_Sort(strSort)
        subグラフ粗利率表示()
        btnSort1_4.ForeColor = Color.Black
        btnSort2_4.ForeColor = Color.Red
        btnSort3_4.ForeColor = Color.Black
        btnSort4_4.ForeColor = Color.Black
        btnSort5_4.ForeColor = Color.Black

    End Sub
    Private Sub btnSort3_4_Click(sender As Object, e As EventArgs) Handles btnSort3_4.Click
        Dim strSort As String = "DATA  , TENPOCD"
        sub粗利率_Sort(strSort)
        subグラフ粗利率表示()
        btnSort1_4.ForeColor = Color.Black
        btnSort2_4.ForeColor = Color.Black
        btnSort3_4.ForeColor = Color.Red
        btnSort4_4.ForeColor = Color.Black
        btnSort5_4.ForeColor = Color.Black

    End Sub
    Private Sub btnSort4_4_Click(sender As Object, e As EventArgs) Handles btnSort4_4.Click
        Dim strSort As String = "RITU DESC , TENPOCD"
        sub粗利率_Sort(strSort)
        subグラフ粗利率表示()
        btnSort1_4.ForeColor = Color.Black
        btnSort2_4.ForeColor = Color.Black
        btnSort3_4.ForeColor = Color.Black
        btnSort4_4.ForeColor = Color.Red
        btnSort5_4.ForeColor = Color.Black

    End Sub
    Private Sub btnSort5_4_Click(sender As Object, e As EventArgs) Handles btnSort5_4.Click
        ' RITU ascending, with TENPOCD ascending as the tie-break.
        Dim strSort As String = "RITU , TENPOCD"
        sub粗利率_Sort(strSort)
        subグラフ粗利率表示()
        btnSort1_4.ForeColor = Color.Black
        btnSort2_4.ForeColor = Color.Black
        btnSort3_4.ForeColor = Color.Black
        btnSort4_4.ForeColor = Color.Black
        btnSort5_4.ForeColor = Color.Red

    End Sub
    ''' <summary>
    ''' Same clone, import, clear and window steps as the purchase sort, but it replaces gdtb粗利率.
    ''' </summary>
    Private Sub sub粗利率_Sort(ByVal strSort As String)
        Dim dtTempView As System.Data.DataView = gdtb粗利率.DefaultView
        Dim dtTemp As DataTable = gdtb粗利率.Clone
        With dtTempView
            .Sort = strSort
        End With
        Dim dr As DataRowView
        For Each dr In dtTempView
            dtTemp.ImportRow(dr.Row)
        Next
        ' After this line gdtb粗利率 refers to the new table, so later reads, including the next
        ' sort's DefaultView, use the sorted copy.
        gdtb粗利率.Clear()
        gdtb粗利率 = dtTemp

        ' With mintMax_Row 18, a page of 6 and mintStart 15, mintEND 20 is clipped to 17 and
        ' mintStart becomes 12.
        mintEND = mintStart + mintX_Line_4 - 1
        If mintEND > mintMax_Row - 1 Then
            mintEND = mintMax_Row - 1
        End If
        mintStart = mintEND - mintX_Line_4 + 1

        dtTemp = Nothing
        dtTempView = Nothing

    End Sub
    Private Sub btnScale_4_Click(sender As Object, e As EventArgs) Handles btnScale_4.Click
        Dim intKosu As Integer
        ' The page size entered here is kept in mintX_Line_4 and reused by every later paging and
        ' sort action on this tab.
        intKosu = CInt(txtScale_4.Text)
        If intKosu > mintMax_Row Then
            MsgBox("店舗の最大数よりオーバーしています。最大数に設定します。")
            intKosu = mintMax_Row
        End If

        mintStart = 0
        mintEND = intKosu - 1
        mintX_Line_4 = mintEND - mintStart + 1
        subグラフ粗利率表示()
    End Sub
    Private Sub txtScale_4_LostFocus(sender As Object, e As EventArgs) Handles txtScale_4.LostFocus
        btnScale_4.Focus()
    End Sub
    Private Sub btnRR_4_Click(sender As Object, e As EventArgs) Handles btnRR_4.Click
        txtScale_4.Text = Format(mintX_Line_4, "##0")
        mintStart = 0
        mintEND = mintX_Line_4 - 1
        subグラフ粗利率表示()
        btnSort1_4.Focus()
    End Sub
    Private Sub btnR_4_Click(sender As Object, e As EventArgs) Handles btnR_4.Click
        txtScale_4.Text = Format(mintX_Line_4, "##0")
        ' With a page of 6 and mintStart 12, the new window is 6 to 11.
        mintStart = mintStart - mintX_Line_4
        If mintStart < 0 Then
            mintStart = 0
        End If
        mintEND = mintStart + mintX_Line_4 - 1
        subグラフ粗利率表示()
        btnSort1_4.Focus()
    End Sub
    Private Sub btnFF_4_Click(sender As Object, e As EventArgs) Handles btnFF_4.Click
        txtScale_4.Text = Format(mintX_Line_4, "##0")
        ' With 18 rows and a page of 6, the window becomes 12 to 17.
        mintEND = mintMax_Row - 1
        mintStart = mintEND - mintX_Line_4 + 1
        subグラフ粗利率表示()
        btnSort1_4.Focus()

    End Sub
    Private Sub btnF_4_Click(sender As Object, e As EventArgs) Handles btnF_4.Click
        txtScale_4.Text = Format(mintX_Line_4, "##0")
        ' From window 6 to 11 with a page of 6 and 18 rows, this gives 12 to 17. A further press
        ' leaves it there, and the forward buttons are hidden.
        mintEND = mintEND + mintX_Line_4
        If mintEND > mintMax_Row - 1 Then
            mintEND = mintMax_Row - 1
        End If
        mintStart = mintEND - mintX_Line_4 + 1
        subグラフ粗利率表示()
        btnSort1_4.Focus()

    End Sub
#End Region

End Class
