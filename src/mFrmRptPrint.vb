'-------------------------------------------------------------------------------
'　印刷：ScreenImage.bmp を gintPrintType に従い 表示・即時印字・ＰＤＦ書出し（横１ページ）
'-------------------------------------------------------------------------------
Public Class mFrmRptPrint

    '画面イメージ（ファイルの内容とそのビットマップ）
    Private mbytImage() As Byte
    ''' <summary>
    ''' The raw bytes are kept for the PDF path, which decodes them again, while printing and the
    ''' preview draw mimgScreen.
    ''' </summary>
    Private mimgScreen As Bitmap

    ''' <summary>
    ''' 画面イメージを読み、ＰＤＦ・即時印字は出力して閉じ、表示はプレビューを出す。
    ''' 閉じるのは DialogResult で（Mono は窓の管理下で別の画面が作業中だと Close を無視する）。
    ''' </summary>
    Private Sub mFrmRptPrint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The no-image, PDF and immediate-print paths each end by setting DialogResult, which
        ' closes a form opened with ShowDialog.
        If fncImage_Load() = False Then
            MsgBox("印刷する画面イメージがありません。", MsgBoxStyle.Exclamation, gstrPGMID)
            Me.DialogResult = DialogResult.OK
            Exit Sub
        End If
        ' The PDF path returns before any printer setting is touched, so it needs no printer.
        If gintPrintType = C_MPDF Then
            subPDF_Write()
            Me.DialogResult = DialogResult.OK
            Exit Sub
        End If
        With pdcPrint
            'プリンター指定が無いときは通常使うプリンター
            If Len(Trim(gstrPrinterNm)) > 0 Then
                .PrinterSettings.PrinterName = gstrPrinterNm
            End If
            ' Landscape is set for every printer path, then undone for the preview only when the
            ' paper size can be read.
            .DefaultPageSettings.Landscape = True
        End With
        Select Case gintPrintType
            Case C_M表示
                'Mono のプレビューは横向きを反映しないため、用紙の縦横を入れ替えて横１ページとする
                '（プリンターが無いと用紙は読めず、プレビューは空のまま）
                If pdcPrint.PrinterSettings.IsValid Then
                    With pdcPrint.DefaultPageSettings
                        .Landscape = False
                        ' Passing the old Height as the width and the old Width as the height
                        ' turns the portrait size sideways under the same paper name; for example,
                        ' 827 by 1169 becomes 1169 by 827 hundredths of an inch.
                        .PaperSize = New System.Drawing.Printing.PaperSize(.PaperSize.PaperName, .PaperSize.Height, .PaperSize.Width)
                    End With
                End If
                ' The preview control asks pdcPrint for its pages, which runs pdcPrint_PrintPage.
                ppcPreview.Document = pdcPrint
            Case C_M即時印字
                ' Print runs pdcPrint_PrintPage before it returns, so the form closes only after
                ' the page has been rendered.
                pdcPrint.Print()
                Me.DialogResult = DialogResult.OK
        End Select
    End Sub

    ''' <summary>
    ''' 隠れたら、閉じ終わった後でキー入力の先を下の画面へ戻す（Mono はすぐ閉じた画面から戻さない）。
    ''' </summary>
    Private Sub mFrmRptPrint_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then Exit Sub
        ' The form to refocus is the last visible form in Application.OpenForms other than this
        ' one.
        Dim frm As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f IsNot Me AndAlso f.Visible)
        ' BeginInvoke queues Focus so that it runs only after the current hide has finished.
        If frm IsNot Nothing Then frm.BeginInvoke(New MethodInvoker(Sub() frm.Focus()))
    End Sub

    ''' <summary>
    ''' subScreenImage_Get の保存先から画面イメージを読む（ファイルはロックしない）。無いときは False。
    ''' </summary>
    Private Function fncImage_Load() As Boolean
        Dim strFile As String
        ' When gintSYS_TYPE is 0, the file is ScreenImage.bmp in the working directory; any other
        ' value uses a file under LOCALUSER, in a folder named by gstrUSER_ID.
        If gobjCommDB.gintSYS_TYPE = 0 Then
            strFile = "ScreenImage.bmp"
        Else
            strFile = System.IO.Path.Combine("LOCALUSER", gobjCommDB.gstrUSER_ID, "ScreenImage.bmp")
        End If
        If System.IO.File.Exists(strFile) = False Then
            Return False
        End If
        ' Decoding from an in-memory copy leaves the file unlocked, and the new Bitmap copy is
        ' needed because an image read from a stream depends on that stream, which is disposed
        ' here.
        mbytImage = System.IO.File.ReadAllBytes(strFile)
        Using stmImage As New System.IO.MemoryStream(mbytImage)
            Using img As Image = Image.FromStream(stmImage)
                mimgScreen = New Bitmap(img)
            End Using
        End Using
        Return True
    End Function

    ''' <summary>
    ''' 範囲 rctArea に 幅 sngW・高さ sngH を縦横比のまま最大に収め、中央に置いた位置。
    ''' </summary>
    Private Function fncFit(ByVal rctArea As RectangleF, ByVal sngW As Single, ByVal sngH As Single) As RectangleF
        ' The smaller of the two ratios keeps both sides inside the area; for example, a 1000 by
        ' 500 image in an 800 by 800 area scales by 0.8 to 800 by 400 and sits 200 down.
        Dim sngRate As Single = Math.Min(rctArea.Width / sngW, rctArea.Height / sngH)
        Return New RectangleF(rctArea.X + (rctArea.Width - sngW * sngRate) / 2, _
                              rctArea.Y + (rctArea.Height - sngH * sngRate) / 2, _
                              sngW * sngRate, sngH * sngRate)
    End Function

    Private Sub pdcPrint_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdcPrint.PrintPage
        ' MarginBounds keeps the picture inside the page margins, and the whole screen image is
        ' shrunk or enlarged onto that single page.
        e.Graphics.DrawImage(mimgScreen, fncFit(e.MarginBounds, mimgScreen.Width, mimgScreen.Height))
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Ａ４横１ページ（余白10mm）に画面イメージを収め、mstrCSV_Write_File_Name へ書き出す。
    ''' </summary>
    Private Sub subPDF_Write()
        Dim pdfDoc As New PdfSharp.Pdf.PdfDocument
        Dim pdfPage As PdfSharp.Pdf.PdfPage = pdfDoc.AddPage()
        pdfPage.Width = PdfSharp.Drawing.XUnit.FromMillimeter(297)
        pdfPage.Height = PdfSharp.Drawing.XUnit.FromMillimeter(210)
        ' Ten millimetres is about 28.35 points, so the area left for the image is 277 by 190 mm.
        Dim sngMargin As Single = CSng(PdfSharp.Drawing.XUnit.FromMillimeter(10).Point)
        Using gfx As PdfSharp.Drawing.XGraphics = PdfSharp.Drawing.XGraphics.FromPdfPage(pdfPage)
            Using stmImage As New System.IO.MemoryStream(mbytImage)
                Using ximg As PdfSharp.Drawing.XImage = PdfSharp.Drawing.XImage.FromStream(stmImage)
                    ' Only the pixel aspect ratio matters here, because fncFit scales the image to
                    ' the area.
                    Dim rct As RectangleF = fncFit(New RectangleF(sngMargin, sngMargin, _
                                                   CSng(pdfPage.Width.Point) - sngMargin * 2, _
                                                   CSng(pdfPage.Height.Point) - sngMargin * 2), _
                                                   ximg.PixelWidth, ximg.PixelHeight)
                    gfx.DrawImage(ximg, rct.X, rct.Y, rct.Width, rct.Height)
                End Using
            End Using
        End Using
        ' The output path comes from gobjCommDB.mstrCSV_Write_File_Name, which must be set before
        ' this form loads.
        pdfDoc.Save(gobjCommDB.mstrCSV_Write_File_Name)
    End Sub

End Class
