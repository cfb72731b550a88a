'-------------------------------------------------------------------------------
'　設定：この帳票のプリンター（画面定義の Xmlプリンター）
'-------------------------------------------------------------------------------
Public Class FrmMT2622_設定

    'ヘッダーのプリンター欄
    Private Const C_HPプリンター As Integer = 11

    ''' <summary>
    ''' インストール済みプリンターを並べ、今のプリンターを表示する（入力も可）。
    ''' </summary>
    Private Sub FrmMT2622_設定_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each installed printer name becomes a choice in the list, so the user can pick one
        ' without typing it.
        For Each strPrinter As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            cmbPrinter.Items.Add(strPrinter)
        Next
        ' The combo starts from the printer held in gstrPrinterNm, so OK with no change writes the
        ' same name back.
        cmbPrinter.Text = gstrPrinterNm
    End Sub

    ''' <summary>
    ''' 画面定義ファイルの Xmlプリンター だけを変えて書き戻し、gstrPrinterNm とヘッダーに反映する。
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The path is built from the caller's screen-definition file name
        ' (Frmプリント範囲.mstr画面定義_File) under gstrAPL_PATH, so that form must be set up before this
        ' dialog runs.
        Dim strFile As String = gstrAPL_PATH & gFrmプリント範囲.mstr画面定義_File
        Dim Shift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(mFrmMT2622.XmlData))
        Dim udtXml As mFrmMT2622.XmlData

        ' The whole definition is read into the structure and written back whole, so every other
        ' setting in the file keeps its value.
        Using reader As New System.IO.StreamReader(strFile, Shift_JIS)
            udtXml = CType(serializer.Deserialize(reader), mFrmMT2622.XmlData)
        End Using
        udtXml.Xmlプリンター = Trim(cmbPrinter.Text)
        ' False overwrites the file. Reading and writing use the same Shift_JIS encoding, so
        ' Japanese text in the file keeps its bytes.
        Using writer As New System.IO.StreamWriter(strFile, False, Shift_JIS)
            serializer.Serialize(writer, udtXml)
        End Using

        ' The global and header slot 11 change only after the write has finished. If reading or
        ' writing throws, both keep the old printer.
        gstrPrinterNm = udtXml.Xmlプリンター
        With gFrmプリント範囲.CntHP
            .mcntHP_NAME(C_HPプリンター) = gstrPrinterNm
            .mcntHP_Disp()
        End With
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
