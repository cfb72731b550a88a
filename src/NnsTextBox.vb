'-------------------------------------------------------------------------------
'　入力用テキストボックス：バイト数制限・範囲チェック・Enter で次項目・入場時全選択
'-------------------------------------------------------------------------------
Namespace NnsTextBox

    Public Class NnsTextBox
        Inherits System.Windows.Forms.TextBox

        Public Enum CHAR_MODE
            ALL_CHAR
        End Enum

        Public Enum USE_MODE
            INPUT_ONLY_MODE
        End Enum

        Public Property NnsCharMode As CHAR_MODE = CHAR_MODE.ALL_CHAR
        Public Property NnsMode As USE_MODE = USE_MODE.INPUT_ONLY_MODE
        Public Property NnsDecimal As Integer
        Public Property NnsDefault As String = ""
        Public Property NnsErrValue As Boolean
        Public Property NnsExitCheck As Boolean
        Public Property NnsFormat As String = ""
        Public Property NnsMaxByte As Integer = 32767
        Public Property NnsMaxValue As Decimal
        Public Property NnsMinValue As Decimal
        Public Property NnsMsg As String = ""
        Public Property NnsNextFocus As Boolean
        Public Property NnsOnlyChar As String = ""
        Public Property NnsSelAll As Boolean
        Public Property Nnsﾏｲﾅｽ As Boolean

        ''' <summary>
        ''' One shared encoding object serves every box. Byte counts are in Shift_JIS, where a
        ''' full-width character takes 2 bytes.
        ''' </summary>
        Private Shared Shift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        '入場時の値（範囲外のとき戻す）
        Private mstrEnterText As String = ""

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            ' The entry value is kept so OnValidating can restore it when the new value is out of
            ' range.
            mstrEnterText = Text
            If NnsSelAll Then
                SelectAll()
            End If
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If e.KeyChar = ChrW(Keys.Enter) Then
                e.Handled = True
                If NnsNextFocus Then
                    ' The arguments move forward through tab-stop controls, include nested
                    ' containers and wrap past the last control.
                    Parent.SelectNextControl(Me, True, True, True, True)
                End If
            ElseIf Not Char.IsControl(e.KeyChar) Then
                'バイト数（Shift_JIS）の上限
                Dim strNew As String = Text.Remove(SelectionStart, SelectionLength) & e.KeyChar
                If Shift_JIS.GetByteCount(strNew) > NnsMaxByte Then
                    e.Handled = True
                End If
            End If
            MyBase.OnKeyPress(e)
        End Sub

        ''' <summary>
        ''' NnsExitCheck のとき、NnsMinValue～NnsMaxValue の数値でなければ NnsMsg を表示し、入場時の値に戻す。
        ''' </summary>
        Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
            If NnsExitCheck Then
                ' OrElse makes CDec run only on numeric text. e.Cancel is never set, so focus
                ' still moves on after the old value is restored.
                If Not IsNumeric(Text) OrElse CDec(Text) < NnsMinValue OrElse CDec(Text) > NnsMaxValue Then
                    MsgBox(NnsMsg)
                    Text = mstrEnterText
                End If
            End If
            MyBase.OnValidating(e)
        End Sub

    End Class

End Namespace
