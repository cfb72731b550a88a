<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmプリント範囲
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    '位置・表示・初期値は画面定義から Load 時に設定します。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CntHP = New cntHeadPanel.cntHeadPanel
        Me.CntFP = New cntFkeyPanel.cntFkeyPanel
        Me.lbl店舗 = New System.Windows.Forms.Label
        Me.txt店舗From = New NnsTextBox.NnsTextBox
        Me.lbl店舗から = New System.Windows.Forms.Label
        Me.txt店舗To = New NnsTextBox.NnsTextBox
        Me.lbl年月 = New System.Windows.Forms.Label
        Me.txt年月From = New NnsTextBox.NnsTextBox
        Me.lbl年月から = New System.Windows.Forms.Label
        Me.txt年月To = New NnsTextBox.NnsTextBox
        Me.lbl日付 = New System.Windows.Forms.Label
        Me.txt日付From = New NnsTextBox.NnsTextBox
        Me.lbl日付から = New System.Windows.Forms.Label
        Me.txt日付To = New NnsTextBox.NnsTextBox
        Me.lbl大分類 = New System.Windows.Forms.Label
        Me.txt大分類From = New NnsTextBox.NnsTextBox
        Me.lbl大分類から = New System.Windows.Forms.Label
        Me.txt大分類To = New NnsTextBox.NnsTextBox
        Me.lbl分類 = New System.Windows.Forms.Label
        Me.txt分類From = New NnsTextBox.NnsTextBox
        Me.lbl分類から = New System.Windows.Forms.Label
        Me.txt分類To = New NnsTextBox.NnsTextBox
        Me.lbl部門 = New System.Windows.Forms.Label
        Me.txt部門From = New NnsTextBox.NnsTextBox
        Me.lbl部門から = New System.Windows.Forms.Label
        Me.txt部門To = New NnsTextBox.NnsTextBox
        Me.lbl仕入先 = New System.Windows.Forms.Label
        Me.txt仕入先From = New NnsTextBox.NnsTextBox
        Me.lbl仕入先から = New System.Windows.Forms.Label
        Me.txt仕入先To = New NnsTextBox.NnsTextBox
        Me.lblメーカー = New System.Windows.Forms.Label
        Me.txtメーカーFrom = New NnsTextBox.NnsTextBox
        Me.lblメーカーから = New System.Windows.Forms.Label
        Me.txtメーカーTo = New NnsTextBox.NnsTextBox
        Me.lbl商品 = New System.Windows.Forms.Label
        Me.txt商品From = New NnsTextBox.NnsTextBox
        Me.lbl商品から = New System.Windows.Forms.Label
        Me.txt商品To = New NnsTextBox.NnsTextBox
        Me.lbl得意先 = New System.Windows.Forms.Label
        Me.txt得意先From = New NnsTextBox.NnsTextBox
        Me.lbl得意先から = New System.Windows.Forms.Label
        Me.txt得意先To = New NnsTextBox.NnsTextBox
        Me.lbl担当者 = New System.Windows.Forms.Label
        Me.txt担当者From = New NnsTextBox.NnsTextBox
        Me.lbl担当者から = New System.Windows.Forms.Label
        Me.txt担当者To = New NnsTextBox.NnsTextBox
        Me.lblクラス = New System.Windows.Forms.Label
        Me.txtクラスFrom = New NnsTextBox.NnsTextBox
        Me.lblクラスから = New System.Windows.Forms.Label
        Me.txtクラスTo = New NnsTextBox.NnsTextBox
        Me.lbl委託 = New System.Windows.Forms.Label
        Me.txt委託From = New NnsTextBox.NnsTextBox
        Me.lbl委託から = New System.Windows.Forms.Label
        Me.txt委託To = New NnsTextBox.NnsTextBox
        Me.lblレポート = New System.Windows.Forms.Label
        Me.txtレポートFrom = New NnsTextBox.NnsTextBox
        Me.lblレポートから = New System.Windows.Forms.Label
        Me.txtレポートTo = New NnsTextBox.NnsTextBox
        Me.lblレジ = New System.Windows.Forms.Label
        Me.txtレジFrom = New NnsTextBox.NnsTextBox
        Me.lblレジから = New System.Windows.Forms.Label
        Me.txtレジTo = New NnsTextBox.NnsTextBox
        Me.lbl店舗NmFrom = New System.Windows.Forms.Label
        Me.lbl店舗NmTo = New System.Windows.Forms.Label
        Me.gbox_rbn_1 = New System.Windows.Forms.GroupBox
        Me.rbn1_1 = New System.Windows.Forms.RadioButton
        Me.rbn1_2 = New System.Windows.Forms.RadioButton
        Me.gbox_rbn_2 = New System.Windows.Forms.GroupBox
        Me.rbn2_1 = New System.Windows.Forms.RadioButton
        Me.rbn2_2 = New System.Windows.Forms.RadioButton
        Me.rbn2_3 = New System.Windows.Forms.RadioButton
        Me.rbn2_4 = New System.Windows.Forms.RadioButton
        Me.rbn2_5 = New System.Windows.Forms.RadioButton
        Me.rbn2_6 = New System.Windows.Forms.RadioButton
        Me.gbox_chk_1 = New System.Windows.Forms.GroupBox
        Me.chk1_1 = New System.Windows.Forms.CheckBox
        Me.chk1_2 = New System.Windows.Forms.CheckBox
        Me.gbox_chk_2 = New System.Windows.Forms.GroupBox
        Me.chk2_1 = New System.Windows.Forms.CheckBox
        Me.chk2_2 = New System.Windows.Forms.CheckBox
        Me.gbox_rbn_1.SuspendLayout()
        Me.gbox_rbn_2.SuspendLayout()
        Me.gbox_chk_1.SuspendLayout()
        Me.gbox_chk_2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CntHP
        '
        Me.CntHP.Location = New System.Drawing.Point(0, 0)
        Me.CntHP.Name = "CntHP"
        Me.CntHP.Size = New System.Drawing.Size(1012, 60)
        Me.CntHP.TabIndex = 50
        '
        'CntFP
        '
        Me.CntFP.Location = New System.Drawing.Point(0, 628)
        Me.CntFP.Name = "CntFP"
        Me.CntFP.Size = New System.Drawing.Size(1012, 92)
        Me.CntFP.TabIndex = 51
        '店舗（lbl店舗・txt店舗From・lbl店舗から・txt店舗To）
        Me.lbl店舗.Name = "lbl店舗"
        Me.txt店舗From.Name = "txt店舗From"
        Me.lbl店舗から.Name = "lbl店舗から"
        Me.lbl店舗から.Text = "～"
        Me.txt店舗To.Name = "txt店舗To"
        Me.lbl店舗NmFrom.Name = "lbl店舗NmFrom"
        Me.lbl店舗NmTo.Name = "lbl店舗NmTo"
        '年月（lbl年月・txt年月From・lbl年月から・txt年月To）
        Me.lbl年月.Name = "lbl年月"
        Me.txt年月From.Name = "txt年月From"
        Me.lbl年月から.Name = "lbl年月から"
        Me.lbl年月から.Text = "～"
        Me.txt年月To.Name = "txt年月To"
        '日付（lbl日付・txt日付From・lbl日付から・txt日付To）
        Me.lbl日付.Name = "lbl日付"
        Me.txt日付From.Name = "txt日付From"
        Me.lbl日付から.Name = "lbl日付から"
        Me.lbl日付から.Text = "～"
        Me.txt日付To.Name = "txt日付To"
        '大分類（lbl大分類・txt大分類From・lbl大分類から・txt大分類To）
        Me.lbl大分類.Name = "lbl大分類"
        Me.txt大分類From.Name = "txt大分類From"
        Me.lbl大分類から.Name = "lbl大分類から"
        Me.lbl大分類から.Text = "～"
        Me.txt大分類To.Name = "txt大分類To"
        '分類（lbl分類・txt分類From・lbl分類から・txt分類To）
        Me.lbl分類.Name = "lbl分類"
        Me.txt分類From.Name = "txt分類From"
        Me.lbl分類から.Name = "lbl分類から"
        Me.lbl分類から.Text = "～"
        Me.txt分類To.Name = "txt分類To"
        '部門（lbl部門・txt部門From・lbl部門から・txt部門To）
        Me.lbl部門.Name = "lbl部門"
        Me.txt部門From.Name = "txt部門From"
        Me.lbl部門から.Name = "lbl部門から"
        Me.lbl部門から.Text = "～"
        Me.txt部門To.Name = "txt部門To"
        '仕入先（lbl仕入先・txt仕入先From・lbl仕入先から・txt仕入先To）
        Me.lbl仕入先.Name = "lbl仕入先"
        Me.txt仕入先From.Name = "txt仕入先From"
        Me.lbl仕入先から.Name = "lbl仕入先から"
        Me.lbl仕入先から.Text = "～"
        Me.txt仕入先To.Name = "txt仕入先To"
        'メーカー（lblメーカー・txtメーカーFrom・lblメーカーから・txtメーカーTo）
        Me.lblメーカー.Name = "lblメーカー"
        Me.txtメーカーFrom.Name = "txtメーカーFrom"
        Me.lblメーカーから.Name = "lblメーカーから"
        Me.lblメーカーから.Text = "～"
        Me.txtメーカーTo.Name = "txtメーカーTo"
        '商品（lbl商品・txt商品From・lbl商品から・txt商品To）
        Me.lbl商品.Name = "lbl商品"
        Me.txt商品From.Name = "txt商品From"
        Me.lbl商品から.Name = "lbl商品から"
        Me.lbl商品から.Text = "～"
        Me.txt商品To.Name = "txt商品To"
        '得意先（lbl得意先・txt得意先From・lbl得意先から・txt得意先To）
        Me.lbl得意先.Name = "lbl得意先"
        Me.txt得意先From.Name = "txt得意先From"
        Me.lbl得意先から.Name = "lbl得意先から"
        Me.lbl得意先から.Text = "～"
        Me.txt得意先To.Name = "txt得意先To"
        '担当者（lbl担当者・txt担当者From・lbl担当者から・txt担当者To）
        Me.lbl担当者.Name = "lbl担当者"
        Me.txt担当者From.Name = "txt担当者From"
        Me.lbl担当者から.Name = "lbl担当者から"
        Me.lbl担当者から.Text = "～"
        Me.txt担当者To.Name = "txt担当者To"
        'クラス（lblクラス・txtクラスFrom・lblクラスから・txtクラスTo）
        Me.lblクラス.Name = "lblクラス"
        Me.txtクラスFrom.Name = "txtクラスFrom"
        Me.lblクラスから.Name = "lblクラスから"
        Me.lblクラスから.Text = "～"
        Me.txtクラスTo.Name = "txtクラスTo"
        '委託（lbl委託・txt委託From・lbl委託から・txt委託To）
        Me.lbl委託.Name = "lbl委託"
        Me.txt委託From.Name = "txt委託From"
        Me.lbl委託から.Name = "lbl委託から"
        Me.lbl委託から.Text = "～"
        Me.txt委託To.Name = "txt委託To"
        'レポート（lblレポート・txtレポートFrom・lblレポートから・txtレポートTo）
        Me.lblレポート.Name = "lblレポート"
        Me.txtレポートFrom.Name = "txtレポートFrom"
        Me.lblレポートから.Name = "lblレポートから"
        Me.lblレポートから.Text = "～"
        Me.txtレポートTo.Name = "txtレポートTo"
        'レジ（lblレジ・txtレジFrom・lblレジから・txtレジTo）
        Me.lblレジ.Name = "lblレジ"
        Me.txtレジFrom.Name = "txtレジFrom"
        Me.lblレジから.Name = "lblレジから"
        Me.lblレジから.Text = "～"
        Me.txtレジTo.Name = "txtレジTo"
        '
        'gbox_rbn_1
        '
        Me.gbox_rbn_1.Controls.Add(Me.rbn1_1)
        Me.gbox_rbn_1.Controls.Add(Me.rbn1_2)
        Me.gbox_rbn_1.Name = "gbox_rbn_1"
        Me.gbox_rbn_1.TabIndex = 40
        '
        'rbn1_1・rbn1_2
        '
        Me.rbn1_1.AutoSize = True
        Me.rbn1_1.Name = "rbn1_1"
        Me.rbn1_2.AutoSize = True
        Me.rbn1_2.Name = "rbn1_2"
        '
        'gbox_rbn_2
        '
        Me.gbox_rbn_2.Controls.Add(Me.rbn2_1)
        Me.gbox_rbn_2.Controls.Add(Me.rbn2_2)
        Me.gbox_rbn_2.Controls.Add(Me.rbn2_3)
        Me.gbox_rbn_2.Controls.Add(Me.rbn2_4)
        Me.gbox_rbn_2.Controls.Add(Me.rbn2_5)
        Me.gbox_rbn_2.Controls.Add(Me.rbn2_6)
        Me.gbox_rbn_2.Name = "gbox_rbn_2"
        Me.gbox_rbn_2.TabIndex = 41
        '
        'rbn2_1・rbn2_2・rbn2_3・rbn2_4・rbn2_5・rbn2_6
        '
        Me.rbn2_1.AutoSize = True
        Me.rbn2_1.Name = "rbn2_1"
        Me.rbn2_2.AutoSize = True
        Me.rbn2_2.Name = "rbn2_2"
        Me.rbn2_3.AutoSize = True
        Me.rbn2_3.Name = "rbn2_3"
        Me.rbn2_4.AutoSize = True
        Me.rbn2_4.Name = "rbn2_4"
        Me.rbn2_5.AutoSize = True
        Me.rbn2_5.Name = "rbn2_5"
        Me.rbn2_6.AutoSize = True
        Me.rbn2_6.Name = "rbn2_6"
        '
        'gbox_chk_1
        '
        Me.gbox_chk_1.Controls.Add(Me.chk1_1)
        Me.gbox_chk_1.Controls.Add(Me.chk1_2)
        Me.gbox_chk_1.Name = "gbox_chk_1"
        Me.gbox_chk_1.TabIndex = 42
        '
        'chk1_1・chk1_2
        '
        Me.chk1_1.AutoSize = True
        Me.chk1_1.Name = "chk1_1"
        Me.chk1_2.AutoSize = True
        Me.chk1_2.Name = "chk1_2"
        '
        'gbox_chk_2
        '
        Me.gbox_chk_2.Controls.Add(Me.chk2_1)
        Me.gbox_chk_2.Controls.Add(Me.chk2_2)
        Me.gbox_chk_2.Name = "gbox_chk_2"
        Me.gbox_chk_2.TabIndex = 43
        '
        'chk2_1・chk2_2
        '
        Me.chk2_1.AutoSize = True
        Me.chk2_1.Name = "chk2_1"
        Me.chk2_2.AutoSize = True
        Me.chk2_2.Name = "chk2_2"
        '
        'Frmプリント範囲
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1012, 720)
        Me.ControlBox = False
        Me.Controls.Add(Me.CntHP)
        Me.Controls.Add(Me.CntFP)
        Me.Controls.Add(Me.lbl店舗)
        Me.Controls.Add(Me.txt店舗From)
        Me.Controls.Add(Me.lbl店舗から)
        Me.Controls.Add(Me.txt店舗To)
        Me.Controls.Add(Me.lbl年月)
        Me.Controls.Add(Me.txt年月From)
        Me.Controls.Add(Me.lbl年月から)
        Me.Controls.Add(Me.txt年月To)
        Me.Controls.Add(Me.lbl日付)
        Me.Controls.Add(Me.txt日付From)
        Me.Controls.Add(Me.lbl日付から)
        Me.Controls.Add(Me.txt日付To)
        Me.Controls.Add(Me.lbl大分類)
        Me.Controls.Add(Me.txt大分類From)
        Me.Controls.Add(Me.lbl大分類から)
        Me.Controls.Add(Me.txt大分類To)
        Me.Controls.Add(Me.lbl分類)
        Me.Controls.Add(Me.txt分類From)
        Me.Controls.Add(Me.lbl分類から)
        Me.Controls.Add(Me.txt分類To)
        Me.Controls.Add(Me.lbl部門)
        Me.Controls.Add(Me.txt部門From)
        Me.Controls.Add(Me.lbl部門から)
        Me.Controls.Add(Me.txt部門To)
        Me.Controls.Add(Me.lbl仕入先)
        Me.Controls.Add(Me.txt仕入先From)
        Me.Controls.Add(Me.lbl仕入先から)
        Me.Controls.Add(Me.txt仕入先To)
        Me.Controls.Add(Me.lblメーカー)
        Me.Controls.Add(Me.txtメーカーFrom)
        Me.Controls.Add(Me.lblメーカーから)
        Me.Controls.Add(Me.txtメーカーTo)
        Me.Controls.Add(Me.lbl商品)
        Me.Controls.Add(Me.txt商品From)
        Me.Controls.Add(Me.lbl商品から)
        Me.Controls.Add(Me.txt商品To)
        Me.Controls.Add(Me.lbl得意先)
        Me.Controls.Add(Me.txt得意先From)
        Me.Controls.Add(Me.lbl得意先から)
        Me.Controls.Add(Me.txt得意先To)
        Me.Controls.Add(Me.lbl担当者)
        Me.Controls.Add(Me.txt担当者From)
        Me.Controls.Add(Me.lbl担当者から)
        Me.Controls.Add(Me.txt担当者To)
        Me.Controls.Add(Me.lblクラス)
        Me.Controls.Add(Me.txtクラスFrom)
        Me.Controls.Add(Me.lblクラスから)
        Me.Controls.Add(Me.txtクラスTo)
        Me.Controls.Add(Me.lbl委託)
        Me.Controls.Add(Me.txt委託From)
        Me.Controls.Add(Me.lbl委託から)
        Me.Controls.Add(Me.txt委託To)
        Me.Controls.Add(Me.lblレポート)
        Me.Controls.Add(Me.txtレポートFrom)
        Me.Controls.Add(Me.lblレポートから)
        Me.Controls.Add(Me.txtレポートTo)
        Me.Controls.Add(Me.lblレジ)
        Me.Controls.Add(Me.txtレジFrom)
        Me.Controls.Add(Me.lblレジから)
        Me.Controls.Add(Me.txtレジTo)
        Me.Controls.Add(Me.lbl店舗NmFrom)
        Me.Controls.Add(Me.lbl店舗NmTo)
        Me.Controls.Add(Me.gbox_rbn_1)
        Me.Controls.Add(Me.gbox_rbn_2)
        Me.Controls.Add(Me.gbox_chk_1)
        Me.Controls.Add(Me.gbox_chk_2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "Frmプリント範囲"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Frmプリント範囲"
        Me.gbox_rbn_1.ResumeLayout(False)
        Me.gbox_rbn_1.PerformLayout()
        Me.gbox_rbn_2.ResumeLayout(False)
        Me.gbox_rbn_2.PerformLayout()
        Me.gbox_chk_1.ResumeLayout(False)
        Me.gbox_chk_1.PerformLayout()
        Me.gbox_chk_2.ResumeLayout(False)
        Me.gbox_chk_2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CntHP As cntHeadPanel.cntHeadPanel
    Friend WithEvents CntFP As cntFkeyPanel.cntFkeyPanel
    Friend WithEvents lbl店舗 As System.Windows.Forms.Label
    Friend WithEvents txt店舗From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl店舗から As System.Windows.Forms.Label
    Friend WithEvents txt店舗To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl年月 As System.Windows.Forms.Label
    Friend WithEvents txt年月From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl年月から As System.Windows.Forms.Label
    Friend WithEvents txt年月To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl日付 As System.Windows.Forms.Label
    Friend WithEvents txt日付From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl日付から As System.Windows.Forms.Label
    Friend WithEvents txt日付To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl大分類 As System.Windows.Forms.Label
    Friend WithEvents txt大分類From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl大分類から As System.Windows.Forms.Label
    Friend WithEvents txt大分類To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl分類 As System.Windows.Forms.Label
    Friend WithEvents txt分類From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl分類から As System.Windows.Forms.Label
    Friend WithEvents txt分類To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl部門 As System.Windows.Forms.Label
    Friend WithEvents txt部門From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl部門から As System.Windows.Forms.Label
    Friend WithEvents txt部門To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl仕入先 As System.Windows.Forms.Label
    Friend WithEvents txt仕入先From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl仕入先から As System.Windows.Forms.Label
    Friend WithEvents txt仕入先To As NnsTextBox.NnsTextBox
    Friend WithEvents lblメーカー As System.Windows.Forms.Label
    Friend WithEvents txtメーカーFrom As NnsTextBox.NnsTextBox
    Friend WithEvents lblメーカーから As System.Windows.Forms.Label
    Friend WithEvents txtメーカーTo As NnsTextBox.NnsTextBox
    Friend WithEvents lbl商品 As System.Windows.Forms.Label
    Friend WithEvents txt商品From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl商品から As System.Windows.Forms.Label
    Friend WithEvents txt商品To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl得意先 As System.Windows.Forms.Label
    Friend WithEvents txt得意先From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl得意先から As System.Windows.Forms.Label
    Friend WithEvents txt得意先To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl担当者 As System.Windows.Forms.Label
    Friend WithEvents txt担当者From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl担当者から As System.Windows.Forms.Label
    Friend WithEvents txt担当者To As NnsTextBox.NnsTextBox
    Friend WithEvents lblクラス As System.Windows.Forms.Label
    Friend WithEvents txtクラスFrom As NnsTextBox.NnsTextBox
    Friend WithEvents lblクラスから As System.Windows.Forms.Label
    Friend WithEvents txtクラスTo As NnsTextBox.NnsTextBox
    Friend WithEvents lbl委託 As System.Windows.Forms.Label
    Friend WithEvents txt委託From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl委託から As System.Windows.Forms.Label
    Friend WithEvents txt委託To As NnsTextBox.NnsTextBox
    Friend WithEvents lblレポート As System.Windows.Forms.Label
    Friend WithEvents txtレポートFrom As NnsTextBox.NnsTextBox
    Friend WithEvents lblレポートから As System.Windows.Forms.Label
    Friend WithEvents txtレポートTo As NnsTextBox.NnsTextBox
    Friend WithEvents lblレジ As System.Windows.Forms.Label
    Friend WithEvents txtレジFrom As NnsTextBox.NnsTextBox
    Friend WithEvents lblレジから As System.Windows.Forms.Label
    Friend WithEvents txtレジTo As NnsTextBox.NnsTextBox
    Friend WithEvents lbl店舗NmFrom As System.Windows.Forms.Label
    Friend WithEvents lbl店舗NmTo As System.Windows.Forms.Label
    Friend WithEvents gbox_rbn_1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbn1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn1_2 As System.Windows.Forms.RadioButton
    Friend WithEvents gbox_rbn_2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbn2_1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn2_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn2_3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn2_4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn2_5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn2_6 As System.Windows.Forms.RadioButton
    Friend WithEvents gbox_chk_1 As System.Windows.Forms.GroupBox
    Friend WithEvents chk1_1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk1_2 As System.Windows.Forms.CheckBox
    Friend WithEvents gbox_chk_2 As System.Windows.Forms.GroupBox
    Friend WithEvents chk2_1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2_2 As System.Windows.Forms.CheckBox
End Class
