'-------------------------------------------------------------------------------
'　ファンクションキーパネル：F1～F12・Shift+F1～F12（13～24）、メッセージ行、進捗バー
'-------------------------------------------------------------------------------
Namespace cntFkeyPanel

    Public Class cntFkeyPanel
        Inherits System.Windows.Forms.UserControl

        ''' <summary>
        ''' All per-key arrays are indexed by key number 1 to 24, where 13 to 24 are Shift+F1 to
        ''' F12; index 0 is allocated and reset but never shown.
        ''' </summary>
        Public mcntFPintF_FUNC(24) As Boolean
        Public mcntFPstrL_NAME(24) As String
        Public mcntFPstrB_NAME(24) As String
        Public mcntFPcolBColor(24) As Color
        Public mcntFPcolFColor(24) As Color
        Public mcntFPintPbar(1) As Integer     '0 最大値　1 現在位置
        Public mcntFPstrMsg As String

        ''' <summary>
        ''' The event is raised with the key number, and only for enabled keys, whether a button is
        ''' clicked or a caller passes a key to cntFkey_Down_Chk.
        ''' </summary>
        Public Event cntFkey_Down(ByVal e As Integer)

        Private mbtnFkey(24) As Button
        Private mlblMsg As New Label
        Private mpbrBar As New ProgressBar

        Public Sub New()
            Me.Size = New Size(1012, 92)
            mlblMsg.SetBounds(4, 2, 700, 20)
            mlblMsg.ForeColor = Color.Blue
            mpbrBar.SetBounds(712, 4, 290, 16)
            Me.Controls.Add(mlblMsg)
            Me.Controls.Add(mpbrBar)
            For i As Integer = 1 To 24
                mbtnFkey(i) = New Button
                ' The keys form two rows of twelve buttons, 83 pixels apart; key 13 lands at x 4,
                ' y 58, directly under key 1.
                mbtnFkey(i).SetBounds(4 + ((i - 1) Mod 12) * 83, 24 + ((i - 1) \ 12) * 34, 80, 32)
                ' The Tag carries the key number back to btnFkey_Click.
                mbtnFkey(i).Tag = i
                mbtnFkey(i).TabStop = False
                AddHandler mbtnFkey(i).Click, AddressOf btnFkey_Click
                Me.Controls.Add(mbtnFkey(i))
            Next
            mcntFP_Init()
            ' Drawing after the reset leaves every button blank and disabled, with the Shift row
            ' hidden, until the caller fills the arrays and calls cntsubFP_Disp(1) again.
            cntsubFP_Disp(1)
        End Sub

        Public Sub mcntFP_Init()
            For i As Integer = 0 To 24
                mcntFPintF_FUNC(i) = False
                mcntFPstrL_NAME(i) = ""
                mcntFPstrB_NAME(i) = ""
                mcntFPcolBColor(i) = SystemColors.Control
                mcntFPcolFColor(i) = Color.Black
            Next
            mcntFPintPbar(0) = 0
            mcntFPintPbar(1) = 0
            mcntFPstrMsg = ""
        End Sub

        ''' <summary>
        ''' 1 キー表示　5 メッセージ表示　6 進捗バー表示
        ''' </summary>
        Public Sub cntsubFP_Disp(ByVal intNo As Integer)
            ' Setting the public arrays or the message changes nothing on screen; each part is
            ' redrawn only when its number is passed here, and any other number does nothing.
            Select Case intNo
                Case 1
                    For i As Integer = 1 To 24
                        With mbtnFkey(i)
                            'Mono では 32 ドットのボタンに2行目が入らず表示されないため、1行にする
                            .Text = Trim(Trim(mcntFPstrL_NAME(i)) & " " & mcntFPstrB_NAME(i))
                            .BackColor = mcntFPcolBColor(i)
                            .ForeColor = mcntFPcolFColor(i)
                            .Enabled = mcntFPintF_FUNC(i)
                            'Shift 段はキー名のあるものだけ
                            .Visible = i <= 12 OrElse mcntFPstrB_NAME(i) <> ""
                        End With
                    Next
                Case 5
                    mlblMsg.Text = mcntFPstrMsg
                    ' Refresh paints at once, so the message appears even while a long loop keeps
                    ' the UI thread busy.
                    mlblMsg.Refresh()
                Case 6
                    ' Maximum is kept at 1 or more and the value is clamped to 0..Maximum, so a
                    ' zero maximum or an overshooting position does not throw; maximum 0 with
                    ' position 5 shows a full bar.
                    mpbrBar.Maximum = Math.Max(mcntFPintPbar(0), 1)
                    mpbrBar.Value = Math.Min(Math.Max(mcntFPintPbar(1), 0), mpbrBar.Maximum)
                    mpbrBar.Refresh()
            End Select
        End Sub

        ''' <summary>
        ''' 有効なキーなら cntFkey_Down を発生させる。
        ''' </summary>
        Public Sub cntFkey_Down_Chk(ByVal intKey As Integer)
            ' And and AndAlso share a precedence level, so the two range tests are grouped first
            ' and AndAlso skips the array lookup when they fail, so an out-of-range key never
            ' indexes mcntFPintF_FUNC.
            If intKey >= 1 And intKey <= 24 AndAlso mcntFPintF_FUNC(intKey) Then
                RaiseEvent cntFkey_Down(intKey)
            End If
        End Sub

        Private Sub btnFkey_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' The sender is always one of the panel's own buttons, because this handler is
            ' attached only in the constructor, and its Tag holds the key number.
            cntFkey_Down_Chk(CInt(CType(sender, Button).Tag))
        End Sub

    End Class

End Namespace
