'-------------------------------------------------------------------------------
'　ＰＤＦ書出し（F7）と帳票のプリンター設定（Shift+F5）
'-------------------------------------------------------------------------------
<Collection("画面")>
Public Class 印刷Tests

    Public Sub New()
        subDB初期化()
        sub共通初期化()
        Dim intToday As Integer = CInt(fncSQL("SELECT to_char(now(), 'YYYYMMDD')::integer"))
        fncSQL("INSERT INTO TENPO VALUES (@p0, 1, '本店')", C_会社)
        ' One store with today's sales, so F12 has data to show.
        fncSQL("INSERT INTO URTZM (KAISYA, TENPO, HIDUKE, DKEI, URKEI) VALUES (@p0, 1, @p1, 800000, 1200000)", C_会社, intToday)
    End Sub

    <Fact>
    Public Sub F7は取消でメッセージ29を出し指定したファイルへグラフ画面を取り込んだ横１ページのＰＤＦを書く()
        '前の画面イメージは残さない（F7 が取り込んだものだけを書く）
        IO.File.Delete(IO.Path.Combine(Environment.CurrentDirectory, "ScreenImage.bmp"))
        Dim szグラフ As Size
        Dim blnキー入力 As Boolean
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "mt2622-pdf")
        ' A fresh folder, so GetFiles sees only what the program writes.
        If IO.Directory.Exists(strDir) Then IO.Directory.Delete(strDir, True)
        IO.Directory.CreateDirectory(strDir)
        Dim lst As New List(Of String)
        sub範囲画面で(Sub() gFrmプリント範囲.CntFP.cntFkey_Down_Chk(12))
        ' Three F7 rounds: cancel, a .txt name, and a .PDF name. They give messages 29, 23 and 21
        ' in that order.
        For Each strFile As String In {Nothing, IO.Path.Combine(strDir, "グラフ.txt"), IO.Path.Combine(strDir, "グラフ.PDF")}
            ' A per-iteration copy, so each queued step sees its own file name.
            Dim strName As String = strFile
            subグラフ画面で(Sub() gFrmグラフ.CntFP.cntFkey_Down_Chk(7))
            ' Waits for the save dialog, then enters the name or cancels.
            sub操作(Function() fncファイル画面() IsNot Nothing, Sub() subファイル名指定(strName))
            subグラフ画面で(Sub() lst.Add(gFrmプリント範囲.CntFP.mcntFPstrMsg))
        Next
        subグラフ画面で(
            Sub()
                szグラフ = gFrmグラフ.ClientSize
                blnキー入力 = gFrmグラフ.ContainsFocus
                gFrmグラフ.CntFP.cntFkey_Down_Chk(1)
            End Sub)
        sub範囲画面で(Sub() gFrmプリント範囲.CntFP.cntFkey_Down_Chk(1))
        subプログラム実行()

        Assert.Equal({fncMSG(29), fncMSG(23), fncMSG(21)}, lst.ToArray())
        ' Only the .PDF name produced a file; the .txt name wrote nothing.
        Assert.Equal({IO.Path.Combine(strDir, "グラフ.PDF")}, IO.Directory.GetFiles(strDir))
        Dim pdf As PdfSharp.Pdf.PdfDocument = PdfSharp.Pdf.IO.PdfReader.Open(IO.Path.Combine(strDir, "グラフ.PDF"), PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
        Assert.Equal(1, pdf.PageCount)
        ' Width greater than height means landscape.
        Assert.True(pdf.Pages(0).Width.Point > pdf.Pages(0).Height.Point)
        'ページの画像はグラフ画面を取り込んだもの
        Dim xobj As PdfSharp.Pdf.PdfDictionary = pdf.Pages(0).Resources.Elements.GetDictionary("/XObject")
        ' The page holds a single image object. Its pixel size equals the graph form's client
        ' size.
        Dim img As PdfSharp.Pdf.PdfDictionary = CType(CType(xobj.Elements.Values.Single(), PdfSharp.Pdf.Advanced.PdfReference).Value, PdfSharp.Pdf.PdfDictionary)
        Assert.Equal(szグラフ, New Size(img.Elements.GetInteger("/Width"), img.Elements.GetInteger("/Height")))
        '書出しの後もキー入力はグラフ画面へ
        Assert.True(blnキー入力)
    End Sub

    <Fact>
    Public Sub 設定で選んだプリンターを画面定義に保存し次の起動でヘッダーに出す()
        Dim strHeader As String = ""
        ' Key 17 is Shift+F5, the last '1' in the key mask checked in 起動Tests.
        sub範囲画面で(Sub() gFrmプリント範囲.CntFP.cntFkey_Down_Chk(17))
        sub操作(Function() Application.OpenForms.OfType(Of FrmMT2622_設定).Any(Function(f) f.Visible),
            Sub()
                Dim frm As FrmMT2622_設定 = Application.OpenForms.OfType(Of FrmMT2622_設定).First()
                frm.cmbPrinter.Text = "事務所プリンター"
                frm.btnOK.PerformClick()
            End Sub)
        sub範囲画面で(
            Sub()
                strHeader = gFrmプリント範囲.CntHP.mcntHP_NAME(11)
                gFrmプリント範囲.CntFP.cntFkey_Down_Chk(1)
            End Sub)
        subプログラム実行()
        Assert.Equal("事務所プリンター", strHeader)
        Dim strXml As String = IO.File.ReadAllText(gstr画面定義, Text.Encoding.GetEncoding("Shift_JIS"))
        Assert.Contains("<Xmlプリンター>事務所プリンター</Xmlプリンター>", strXml)

        ' False keeps the saved screen definition, so the second launch must read the printer from
        ' it.
        sub共通初期化(False)
        sub範囲画面で(
            Sub()
                strHeader = gFrmプリント範囲.CntHP.mcntHP_NAME(11)
                gFrmプリント範囲.CntFP.cntFkey_Down_Chk(1)
            End Sub)
        subプログラム実行()
        Assert.Equal("事務所プリンター", strHeader)
    End Sub

End Class
