'-------------------------------------------------------------------------------
'　共通処理：設定ファイル・データベース・システム日付・メッセージ・ログ・書出しファイル名
'-------------------------------------------------------------------------------
Public Class clsCommDB

    '設定ファイル（INI\初期設定.xml）の項目
    Public Structure XmlIniData
        Public Xml会社 As String
        Public Xml店舗 As String
        Public Xml名称 As String
        Public Xml端末 As String
        Public Xml端末名称 As String
        Public Xml担当者 As String
        Public Xml複数起動 As String
        Public Xmlオラクル As String
        Public XmlCSV_READ_PATH As String
        Public XmlCSV_READ_PATHLast As String
        Public XmlCSV_READ_Last As String
        Public XmlCSV_WRITE_PATH As String
        Public XmlCSV_WRITE_PATHLast As String
        Public XmlCSV_WRITE_Last As String
        Public XmlEXCEL_PATH As String
        Public XmlPDF_PATH As String
        Public XmlLOG_PATH As String
        Public XmlLOG As String
        Public Xml端末Level As String
        Public Xml担当Level As String
        Public XmlメンテMode As String
        Public Xml実行チェック As String
        Public XmlSuperPassWord As String
        Public XmlPrintNo As String
        Public Xml検索 As String
        Public Xml処理店舗 As String
        Public Xmlプリンター As String
        Public Xml週開始曜日 As String
        Public Xml下代表示 As String
    End Structure

    ''' <summary>
    ''' pfc共通開始 fills this, and psb共通終了 writes it back to the same file.
    ''' </summary>
    Public Xml初期設定 As XmlIniData
    Public mstrPATH As String
    Public mcnnMate As New NpgsqlConnection

    'システム日付（yyyyMMdd）・時刻（HHmmss）
    Public mintSYSDATE As Integer
    Public mintSYSDATE_Time As Integer

    'メッセージ
    Public mstrMsg_1 As String

    '書出しファイル名の指定
    Public mstrCSV_Write_Title As String
    Public mstrCSV_Write_Path As String
    Public mstrCSV_Write_Name As String
    Public mstrCSV_Write_Filter As String
    Public mstrCSV_Write_Filter_Chk As String
    Public mstrCSV_Write_File_Name As String
    '0 キャンセル　1 OK　2 拡張子エラー　9 書込み不可
    Public mintCSV_Write_Status As Integer

    '0 通常（カレントフォルダ）　それ以外 LOCALUSER\ユーザー
    Public gintSYS_TYPE As Integer = 0
    ''' <summary>
    ''' Written into each log line after the timestamp.
    ''' </summary>
    Public gstrUSER_ID As String = Environment.UserName

    ''' <summary>
    ''' It begins with "\" and is appended to mstrPATH, so mstrPATH must not end with a separator.
    ''' </summary>
    Private mstr初期設定_File As String = "\INI\初期設定.xml"
    Private serializer As New System.Xml.Serialization.XmlSerializer(GetType(XmlIniData))

    ''' <summary>
    ''' 設定ファイルを読み込む。読めないときは False。
    ''' </summary>
    Public Function pfc共通開始(ByVal objForm As Object) As Boolean
        Try
            ' No encoding is given, so StreamReader's default UTF-8 reading applies, unlike the
            ' Shift_JIS screen-definition file.
            Using reader As New System.IO.StreamReader(mstrPATH & mstr初期設定_File)
                Xml初期設定 = CType(serializer.Deserialize(reader), XmlIniData)
            End Using
            Return True
        Catch ex As Exception
            ' Any failure, such as a missing file or bad XML, returns False and leaves Xml初期設定 as
            ' it was.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 設定ファイルの接続文字列でデータベースを開く。接続できないときは False。
    ''' </summary>
    Public Function pfcDBOpen() As Boolean
        Try
            ' The connection string comes from the Xmlオラクル setting, so pfc共通開始 must succeed first.
            mcnnMate.ConnectionString = Xml初期設定.Xmlオラクル
            mcnnMate.Open()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 設定ファイルを書き戻す。
    ''' </summary>
    Public Sub psb共通終了()
        Using writer As New System.IO.StreamWriter(mstrPATH & mstr初期設定_File, False)
            serializer.Serialize(writer, Xml初期設定)
        End Using
    End Sub

    ''' <summary>
    ''' データベースの日付・時刻を取得する。
    ''' </summary>
    Public Sub pfcGetSysdate()
        ' The date and time come from the database server, so all terminals share one clock.
        Using cmd As New NpgsqlCommand("SELECT to_char(now(), 'YYYYMMDD'), to_char(now(), 'HH24MISS')", mcnnMate)
            Using reader As NpgsqlDataReader = cmd.ExecuteReader()
                reader.Read()
                ' to_char returns 8-digit text, and CInt turns it into the yyyyMMdd integer that
                ' Frmプリント範囲 splits.
                mintSYSDATE = CInt(reader.GetString(0))
                mintSYSDATE_Time = CInt(reader.GetString(1))
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' メッセージ intMsgNo の文言を mstrMsg_1 へ。無いときは False。intMsgNo2 は未使用。
    ''' </summary>
    Public Function FncGET_MSG(ByVal intMsgNo As Integer, ByVal intMsgNo2 As Integer) As Boolean
        mstrMsg_1 = ""
        Using cmd As New NpgsqlCommand("SELECT MSGTEXT FROM MSG WHERE MSGNO = @MSGNO", mcnnMate)
            cmd.Parameters.AddWithValue("MSGNO", intMsgNo)
            Dim objText As Object = cmd.ExecuteScalar()
            ' ExecuteScalar returns Nothing when no row matches and DBNull for a NULL column. Both
            ' count as no message, and mstrMsg_1 stays "".
            If objText Is Nothing OrElse IsDBNull(objText) Then
                Return False
            End If
            mstrMsg_1 = CStr(objText)
        End Using
        Return True
    End Function

    ''' <summary>
    ''' ログ出力が有効のとき、ログフォルダの日付別ファイルへ1行追記する。
    ''' </summary>
    Public Sub psbログ出力(ByVal strText As String)
        If Xml初期設定.XmlLOG <> "1" Then Exit Sub
        ' If XmlLOG_PATH is an absolute path, Path.Combine uses it instead of mstrPATH.
        Dim strFolder As String = System.IO.Path.Combine(mstrPATH, Xml初期設定.XmlLOG_PATH)
        System.IO.Directory.CreateDirectory(strFolder)
        ' One file per day. Each line holds the timestamp, user and text, separated by commas.
        System.IO.File.AppendAllText(System.IO.Path.Combine(strFolder, "MT2622_" & Format(Now, "yyyyMMdd") & ".log"), _
                                     Format(Now, "yyyy/MM/dd HH:mm:ss") & "," & gstrUSER_ID & "," & strText & vbCrLf)
    End Sub

    ''' <summary>
    ''' 書出しファイル名を指定させ、mstrCSV_Write_File_Name と mintCSV_Write_Status を設定する。
    ''' </summary>
    Public Sub pfcCSV_Write_Main()
        Using dlg As New SaveFileDialog
            dlg.Title = mstrCSV_Write_Title
            dlg.InitialDirectory = System.IO.Path.Combine(mstrPATH, mstrCSV_Write_Path)
            dlg.FileName = mstrCSV_Write_Name
            dlg.Filter = mstrCSV_Write_Filter
            ' No overwrite prompt is shown, so choosing an existing file is accepted as it is.
            dlg.OverwritePrompt = False
            If dlg.ShowDialog() <> DialogResult.OK Then
                mstrCSV_Write_File_Name = ""
                mintCSV_Write_Status = 0
                Exit Sub
            End If
            mstrCSV_Write_File_Name = dlg.FileName
        End Using
        mintCSV_Write_Status = fnc書出し先チェック(mstrCSV_Write_File_Name)
    End Sub

    ''' <summary>
    ''' 1 書込み可　2 拡張子が mstrCSV_Write_Filter_Chk でない　9 フォルダへ書き込めない
    ''' </summary>
    Private Function fnc書出し先チェック(ByVal strFile As String) As Integer
        ' The extension check ignores case, so with ".csv" a file named A.CSV passes.
        If Not strFile.EndsWith(mstrCSV_Write_Filter_Chk, StringComparison.OrdinalIgnoreCase) Then
            Return 2
        End If
        Try
            ' Writing and then deleting a temporary file shows the folder is writable. Any
            ' exception there gives 9.
            Dim strTest As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(strFile), "~MT2622.tmp")
            System.IO.File.WriteAllText(strTest, "")
            System.IO.File.Delete(strTest)
        Catch ex As Exception
            Return 9
        End Try
        Return 1
    End Function

End Class
