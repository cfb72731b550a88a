'-------------------------------------------------------------------------------
'　スタブ：Windows の Alt+PrintScreen（作業中のウィンドウの画像をクリップボードへ）の代替
'　Mono のクリップボードはビットマップを持たないため、Windows 以外でビルドしたときだけ
'　MT2622 が参照し、MT2622 の Clipboard.GetDataObject がこちらを呼ぶ。
'　呼ばれた時点で画面に出ているプログラムのウィンドウ（作業中のもの、無ければ
'　一番上に開いている表示中のフォーム）を画面から取り込み、DataFormats.Bitmap で返す。
'-------------------------------------------------------------------------------
Imports System.Drawing
Imports System.Linq
Imports System.Windows.Forms

Namespace MT2622

    Public NotInheritable Class Clipboard

        ''' <summary>
        ''' This ignores the real clipboard, unlike Forms' Clipboard.GetDataObject; it returns a new
        ''' capture of the form.
        ''' </summary>
        Public Shared Function GetDataObject() As IDataObject
            Dim objData As New DataObject
            Dim frm As Form = Form.ActiveForm
            If frm Is Nothing Then
                frm = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible)
            End If
            If frm Is Nothing Then Return objData
            '描き終えてから取り込む
            frm.Refresh()
            '枠の大きさは窓の管理次第のため、フォームの中身（クライアント領域）を取り込む
            Dim rct As Rectangle = frm.RectangleToScreen(frm.ClientRectangle)
            Dim bmp As New Bitmap(rct.Width, rct.Height)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.CopyFromScreen(rct.Location, Point.Empty, rct.Size)
            End Using
            objData.SetData(DataFormats.Bitmap, bmp)
            Return objData
        End Function

    End Class

End Namespace
