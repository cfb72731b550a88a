'-------------------------------------------------------------------------------
'　テスト共通：データベース、共通オブジェクトの作り直し、プログラムの実行と画面操作
'-------------------------------------------------------------------------------
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared helpers for every test: a database, a rebuild of the program's global objects, and a way
''' to run the program and drive its screens. The lists and the queue at module level are shared by
''' all tests. They rely on the assembly setting above, which runs tests one at a time.
''' </summary>
Public Module TestSupport

    ''' <summary>
    ''' Company code that every inserted and deleted row is scoped to. Tests that need rows for a
    ''' different company use C_会社 + 1.
    ''' </summary>
    Public Const C_会社 As Integer = 1

    '表示されたメッセージボックスの文言
    Public mlstMsg As New List(Of String)
    '実行中に起きた例外
    Public mlstErr As New List(Of Exception)

    ''' <summary>
    ''' Pending screen steps, each a readiness check paired with an action. The timer in subプログラム実行
    ''' consumes them strictly from the front. A step whose check never becomes True holds back all
    ''' later steps until the timeout.
    ''' </summary>
    Private mlstStep As New List(Of Tuple(Of Func(Of Boolean), Action))
    ''' <summary>
    ''' Texts for upcoming InputBox dialogs, in FIFO order. The watcher thread consumes them.
    ''' </summary>
    Private mque入力 As New Queue(Of String)

    'テストの出力フォルダ（出荷する INI を持つ）
    Public ReadOnly Property gstr実行PATH As String
        Get
            ' The test output folder, which holds the shipped INI files. sub共通初期化 copies from
            ' here.
            Return AppDomain.CurrentDomain.BaseDirectory
        End Get
    End Property

    'プログラムが起動フォルダとして使うテストホストのフォルダ
    Public ReadOnly Property gstr起動PATH As String
        Get
            ' Under a test host, Application.StartupPath is the host's folder rather than the test
            ' output. The program therefore reads and writes its INI, LOG and PDF folders there,
            ' and 画面Fixture removes them afterwards.
            Return Application.StartupPath
        End Get
    End Property

    'プログラムが使う画面定義ファイル
    Public ReadOnly Property gstr画面定義 As String
        Get
            ' Screen definition file in the start folder. It is deleted by default before each
            ' run, so the program has to write its default one.
            Return IO.Path.Combine(gstr起動PATH, "INI", "MT2622_店別予算グラフ.xml")
        End Get
    End Property

    '出荷する設定の接続文字列（最初の SQL で読む）
    Private mstr接続 As String

    ''' <summary>
    ''' SQL を実行する（値は @p0, @p1 … のパラメータ）。最初の列の値を返す。
    ''' </summary>
    Public Function fncSQL(ByVal strSQL As String, ByVal ParamArray objPara() As Object) As Object
        ' The connection string is read lazily from the shipped settings value Xmlオラクル on the
        ' first call and reused for the rest of the run. Each call still opens its own connection.
        If mstr接続 Is Nothing Then mstr接続 = fnc共通処理().Xml初期設定.Xmlオラクル
        Using cnn As New NpgsqlConnection(mstr接続)
            cnn.Open()
            Using cmd As New NpgsqlCommand(strSQL, cnn)
                ' Arguments become @p0, @p1 … in order. With no extra arguments objPara is empty,
                ' UBound gives -1 and no parameter is added.
                For i As Integer = 0 To UBound(objPara)
                    cmd.Parameters.AddWithValue("p" & i, objPara(i))
                Next
                ' Returns the first column of the first row. Callers ignore the result for DELETE,
                ' INSERT and UPDATE.
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' 出荷する設定を読んだ共通処理オブジェクト。
    ''' </summary>
    Public Function fnc共通処理() As clsCommDB
        Dim obj As New clsCommDB
        ' Points the object at the test output so that it reads the shipped settings and not the
        ' start folder's copy.
        obj.mstrPATH = gstr実行PATH
        ' Startup must succeed. If it returns False, the assertion ends the test before any
        ' database or screen work.
        Assert.True(obj.pfc共通開始(Nothing))
        Return obj
    End Function

    ''' <summary>
    ''' 出荷する設定でデータベースを開いた共通処理オブジェクト。
    ''' </summary>
    Public Function fnc接続済み() As clsCommDB
        Dim obj As clsCommDB = fnc共通処理()
        ' Callers own the opened mcnnMate and close it themselves.
        Assert.True(obj.pfcDBOpen())
        Return obj
    End Function

    ''' <summary>
    ''' テスト用会社のマスタ・実績を消す。
    ''' </summary>
    Public Sub subDB初期化()
        ' Only the test company's rows are removed from these tables. MSG is left alone because
        ' fncMSG reads expected texts from it.
        For Each strTable As String In {"SYSTM", "TENPO", "TANTO", "URTZM", "YOSAN", "SIRZM"}
            ' A table name cannot be a parameter, so it is concatenated; only the company code is
            ' bound.
            fncSQL("DELETE FROM " & strTable & " WHERE KAISYA = @p0", C_会社)
        Next
    End Sub

    ''' <summary>
    ''' 終了時に Nothing にされる共通オブジェクト・フォーム・ワークテーブルを作り直す。
    ''' </summary>
    Public Sub sub共通初期化(Optional ByVal bln画面定義削除 As Boolean = True)
        '起動フォルダへ出荷時の設定ファイルを置く（終了時の書き戻しを持ち越さない）。画面定義は既定値から
        IO.Directory.CreateDirectory(IO.Path.Combine(gstr起動PATH, "INI"))
        ' With the default True the program must write a default screen definition. Passing False
        ' keeps the file written by the previous run, so a test can check that changes persist
        ' across launches.
        If bln画面定義削除 Then IO.File.Delete(gstr画面定義)
        ' Overwritten each time, so a value written back at the previous exit (such as a changed
        ' staff number) does not carry into this test.
        IO.File.Copy(IO.Path.Combine(gstr実行PATH, "INI", "初期設定.xml"), IO.Path.Combine(gstr起動PATH, "INI", "初期設定.xml"), True)
        ' Fresh global objects, forms and tables. The program clears them at exit, so this must
        ' run again before every subプログラム実行.
        gobjCommDB = New clsCommDB
        gobjTenpo = New clsTenpo
        gobjTanto = New clsTanto
        gobjSystm = New clsSystm
        gobjDbnri = New clsMaster : gobjBunri = New clsMaster : gobjBumon = New clsMaster
        gobjSiire = New clsMaster : gobjMaker = New clsMaster : gobjClass = New clsMaster
        gobjSyohn = New clsMaster : gobjKmf = New clsMaster : gobjRegmf = New clsMaster
        gobj日付管理 = New cls日付管理
        gFrmMs_Get = New FrmMs_Get
        gFrm集計明細 = New Frm集計明細
        gFrmプリント範囲 = New Frmプリント範囲
        gFrmグラフ = New FrmMT2622_グラフ
        mcnnMate = New NpgsqlConnection
        gdtbMain = New DataTable : gdtb売上 = New DataTable : gdtb仕入 = New DataTable
        gdtb粗利 = New DataTable : gdtb在庫 = New DataTable : gdtb粗利率 = New DataTable
        ' VB ReDim gives upper bounds, so these arrays hold 6, 16, 3 and 3 elements.
        ReDim gudtCommandData(5)
        ReDim gudt項目Data(15)
        ReDim gudtチェックボックス項目Data(2)
        ReDim gudtラジオボックス項目Data(2)
        gintRbnFlag2 = 0
        ' Recorded messages, errors, pending steps and inputs are cleared, so assertions see only
        ' the next run.
        mlstMsg.Clear()
        mlstErr.Clear()
        mlstStep.Clear()
        mque入力.Clear()
    End Sub

    ''' <summary>
    ''' 画面操作を1つ積む：blnReady が True になったとき act を実行する。
    ''' </summary>
    Public Sub sub操作(ByVal blnReady As Func(Of Boolean), ByVal act As Action)
        mlstStep.Add(Tuple.Create(blnReady, act))
    End Sub

    ''' <summary>
    ''' 範囲画面が出たら act を実行する。
    ''' </summary>
    Public Sub sub範囲画面で(ByVal act As Action)
        ' Ready only when the range screen shows with neither the graph nor the detail screen over
        ' it. This tells "back on the range screen" apart from "range screen still open
        ' underneath".
        sub操作(Function() gFrmプリント範囲.Visible AndAlso Not gFrmグラフ.Visible AndAlso Not gFrm集計明細.Visible, act)
    End Sub

    ''' <summary>
    ''' グラフ画面が出たら act を実行する。
    ''' </summary>
    Public Sub subグラフ画面で(ByVal act As Action)
        sub操作(Function() gFrmグラフ.Visible, act)
    End Sub

    ''' <summary>
    ''' プログラムを利用者と同じように起動し（mFrmMT2622 を Application.Run）、積んだ操作を順に行う。
    ''' 終わるまで（または intTimeout 秒で打ち切るまで）待つ。
    ''' </summary>
    Public Sub subプログラム実行(Optional ByVal intTimeout As Integer = 60)
        ' The program runs on its own thread so the test thread can wait with a time limit.
        ' Everything in this lambda executes on that UI thread.
        Dim th As New Threading.Thread(
            Sub()
                ' Deadline for the steps. The join below allows 15 more seconds for the program to
                ' close.
                Dim datLimit As Date = Now.AddSeconds(intTimeout)
                ' A WinForms timer ticks on this thread's message loop, so it only fires once
                ' Application.Run is pumping.
                Dim tmr As New Timer With {.Interval = 100}
                '操作はメッセージとして送る（Mono のタイマーは処理中に再度動かないため、タイマーの中で画面を開かない）
                Dim ctl As New Control
                ' Forces a window handle on this thread so BeginInvoke can post steps into its
                ' message queue.
                ctl.CreateControl()
                ' True between posting a step and its start, so a later tick cannot post a second
                ' step in that gap.
                Dim blnPosted As Boolean = False
                ' Screen counts taken before each running step. A step that opens a modal screen
                ' stays inside that screen's nested loop while ticks continue, so counts nest like
                ' a stack.
                Dim stk画面数 As New Stack(Of Integer)
                ' Unhandled exceptions on the UI thread are recorded instead of being shown.
                AddHandler Application.ThreadException, Sub(s, e) mlstErr.Add(e.Exception)
                AddHandler tmr.Tick,
                    Sub()
                        ' Every tick first records and closes any message box, so program paths
                        ' that show one keep going.
                        subメッセージ閉じる()
                        If Now > datLimit Then
                            tmr.Stop()
                            ' The diagnostic lists the remaining steps, each open form with its
                            ' visibility, and the messages seen so far. ExitThread then ends the
                            ' loop so Application.Run returns.
                            mlstErr.Add(New TimeoutException("画面操作が終わりません：残り" & mlstStep.Count & " " & String.Join(",", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Name & f.Visible)) & " " & String.Join(",", mlstMsg)))
                            Application.ExitThread()
                            Exit Sub
                        End If
                        '実行中の操作があれば、それが新しい画面を開いたときだけ次へ進む
                        If blnPosted OrElse mlstStep.Count = 0 Then Exit Sub
                        ' While a step is still running, the next step waits until a new screen
                        ' has appeared. Example: the range screen alone gives count 1, the step
                        ' pushes 1 and presses F12, and the next step may go only once the graph
                        ' screen makes the count 2.
                        If stk画面数.Count > 0 AndAlso fnc画面数() <= stk画面数.Peek() Then Exit Sub
                        If Not mlstStep(0).Item1.Invoke() Then Exit Sub
                        Dim act As Action = mlstStep(0).Item2
                        ' Removed before posting, so a step runs once even if it throws.
                        mlstStep.RemoveAt(0)
                        blnPosted = True
                        ' The action is posted instead of being run inside Tick. A screen it opens
                        ' then runs its own loop while this Tick has already returned and the
                        ' timer keeps working.
                        ctl.BeginInvoke(New Action(
                            Sub()
                                blnPosted = False
                                stk画面数.Push(fnc画面数())
                                Try
                                    act()
                                Catch ex As Exception
                                    ' The first failure ends the message loop, and the test thread
                                    ' rethrows it.
                                    mlstErr.Add(ex)
                                    Application.ExitThread()
                                End Try
                                ' For a step that opened a modal screen, this runs only after that
                                ' screen closes.
                                stk画面数.Pop()
                            End Sub))
                    End Sub
                tmr.Start()
                Try
                    ' Starts the main form just as a user launch does. It returns once the program
                    ' closes its forms or ExitThread is called.
                    Application.Run(New mFrmMT2622)
                Catch ex As Exception
                    mlstErr.Add(ex)
                End Try
                tmr.Dispose()
            End Sub)
        ' WinForms dialogs and ActiveX controls such as the chart require a single-threaded
        ' apartment.
        th.SetApartmentState(Threading.ApartmentState.STA)
        ' Background threads do not keep the test process alive if the program hangs.
        th.IsBackground = True
        th.Start()
        Dim thWatch As New Threading.Thread(Sub() sub入力画面見張り(th))
        thWatch.IsBackground = True
        thWatch.Start()
        ' Waits for the step deadline plus 15 seconds, so a hang is reported without blocking the
        ' run.
        If Not th.Join((intTimeout + 15) * 1000) Then
            mlstErr.Add(New TimeoutException("プログラムが終わりません"))
        End If
        If mlstErr.Count > 0 Then
            ' Only the first recorded error becomes the inner exception.
            Throw New Exception("実行中の例外", mlstErr(0))
        End If
    End Sub

    '表示中のプログラムの画面とファイル名指定画面の数（メッセージボックス・入力画面を除く）
    Private Function fnc画面数() As Integer
        ' Counts the program's own visible forms and file dialogs, identified by their type name.
        ' Message boxes and the plain-Form InputBox are left out, so they never count as a newly
        ' opened screen.
        Return Application.OpenForms.Cast(Of Form).Count(Function(f) f.Visible AndAlso (f.GetType().Assembly Is GetType(mFrmMT2622).Assembly OrElse f.GetType().Name = "DialogForm"))
    End Function

    ''' <summary>
    ''' 開いているメッセージボックスの文言を記録して閉じる。
    ''' </summary>
    Public Sub subメッセージ閉じる()
        ' A snapshot is taken because closing a form changes OpenForms during the loop.
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If frm.GetType().Name = "MessageBoxForm" Then
                ' The text is read from a private field of the runtime's message box form by
                ' reflection.
                Dim fld = frm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                mlstMsg.Add(CStr(fld.GetValue(frm)))
                frm.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' 開いているファイル名指定（保存）画面。無いときは Nothing。
    ''' </summary>
    Public Function fncファイル画面() As Form
        Return Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "DialogForm")
    End Function

    ''' <summary>
    ''' ファイル名指定画面で strFile を指定して保存を押す（Nothing なら取消）。
    ''' </summary>
    Public Sub subファイル名指定(ByVal strFile As String)
        Dim frm As Form = fncファイル画面()
        If strFile Is Nothing Then
            ' Closing the dialog without a name is the same as pressing cancel.
            frm.Close()
            Exit Sub
        End If
        Dim flg As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' Finds the form's private field whose type derives from CommonDialog, which is the
        ' FileDialog behind this screen.
        Dim dlg As Object = frm.GetType().GetFields(flg).First(Function(f) GetType(CommonDialog).IsAssignableFrom(f.FieldType)).GetValue(frm)
        ' Typing the name into the dialog's private combo box and clicking its save button matches
        ' what a user does. It must run on the UI thread, so callers use it inside a step.
        CType(GetType(FileDialog).GetField("fileNameComboBox", flg).GetValue(dlg), ComboBox).Text = strFile
        CType(GetType(FileDialog).GetField("openSaveButton", flg).GetValue(dlg), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' 次に出る入力画面（InputBox）へ strText を入れて OK を押す。
    ''' 入力画面は別のスレッドで動くので、実行中は別スレッドから見張る。
    ''' </summary>
    Public Sub sub入力(ByVal strText As String)
        ' Queued before or during a run. Each text goes to the next visible plain-Form dialog.
        mque入力.Enqueue(strText)
    End Sub

    ''' <summary>
    ''' Polls every 200 ms from outside the UI thread until that thread ends. An InputBox blocks the
    ''' step that opened it, so the UI thread cannot fill it in itself.
    ''' </summary>
    Private Sub sub入力画面見張り(ByVal thUI As Threading.Thread)
        While thUI.IsAlive
            Threading.Thread.Sleep(200)
            If mque入力.Count = 0 Then Continue While
            ' The InputBox is recognised as a visible form of exactly type Form, not a subclass. A
            ' snapshot is taken because the list can change on the UI thread.
            Dim frm As Form = Application.OpenForms.Cast(Of Form).ToList().FirstOrDefault(Function(f) f.GetType() Is GetType(Form) AndAlso f.Visible)
            If frm Is Nothing Then Continue While
            ' Dequeued only once a dialog exists, so no text is lost while waiting.
            Dim strText As String = mque入力.Dequeue()
            ' The work is marshalled onto the dialog's thread: the first TextBox gets the text and
            ' AcceptButton acts as OK.
            frm.Invoke(New Action(
                Sub()
                    frm.Controls.OfType(Of TextBox).First().Text = strText
                    frm.AcceptButton.PerformClick()
                End Sub))
        End While
    End Sub

    ''' <summary>
    ''' メッセージ番号の文言。
    ''' </summary>
    Public Function fncMSG(ByVal intNo As Integer) As String
        ' Expected message text by number, read from the MSG table that subDB初期化 leaves intact.
        Return CStr(fncSQL("SELECT MSGTEXT FROM MSG WHERE MSGNO = @p0", intNo))
    End Function

End Module

''' <summary>
''' プログラムを起動するテストの組：終わったら起動フォルダに作ったものを消す。
''' </summary>
<CollectionDefinition("画面")>
Public Class 画面Collection
    Implements ICollectionFixture(Of 画面Fixture)
End Class

''' <summary>
''' xUnit creates one instance for the "画面" collection and disposes it after the collection's last
''' test.
''' </summary>
Public Class 画面Fixture
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Removes the folders that the program created under the start folder.
        For Each strDir As String In {"INI", "LOG", "PDF"}
            Dim strPath As String = IO.Path.Combine(gstr起動PATH, strDir)
            If IO.Directory.Exists(strPath) Then IO.Directory.Delete(strPath, True)
        Next
    End Sub
End Class
