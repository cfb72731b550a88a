'-------------------------------------------------------------------------------
'　ヘッダーパネル：表題・会社名・バージョン・店舗・端末・担当者・プリンター
'-------------------------------------------------------------------------------
Namespace cntHeadPanel

    Public Class cntHeadPanel
        Inherits System.Windows.Forms.UserControl

        ''' <summary>
        ''' Setting these changes nothing on screen until mcntHP_Disp copies each one to the label
        ''' with the same index.
        ''' </summary>
        Public mcntHP_NAME(11) As String

        Private mlblName(11) As Label

        Public Sub New()
            Me.Size = New Size(1012, 60)
            For i As Integer = 0 To 11
                mlblName(i) = New Label
                mlblName(i).AutoSize = False
                Me.Controls.Add(mlblName(i))
            Next
            '0 表題　1 会社名　2 バージョン
            '16ポイント太字の1行が入る高さ（足りないと Mono では表示されない）
            mlblName(0).SetBounds(300, 2, 412, 34)
            mlblName(0).TextAlign = ContentAlignment.MiddleCenter
            mlblName(0).Font = New Font(Me.Font.FontFamily, 16, FontStyle.Bold)
            mlblName(1).SetBounds(4, 8, 290, 20)
            mlblName(2).SetBounds(860, 8, 148, 20)
            mlblName(2).TextAlign = ContentAlignment.TopRight
            '3～10 見出しと番号の組、11 プリンター
            For i As Integer = 3 To 10
                ' The pairs sit 170 pixels apart, with the number 80 pixels right of its caption:
                ' index 5 goes to x 174 and index 6 to x 254.
                mlblName(i).SetBounds(4 + ((i - 3) \ 2) * 170 + ((i - 3) Mod 2) * 80, 36, 80, 20)
            Next
            mlblName(11).SetBounds(684, 36, 324, 20)
            mlblName(11).TextAlign = ContentAlignment.TopRight
            mcntHP_Init()
        End Sub

        Public Sub mcntHP_Init()
            ' This clears only the texts; the labels keep their old text until mcntHP_Disp runs.
            For i As Integer = 0 To 11
                mcntHP_NAME(i) = ""
            Next
        End Sub

        Public Sub mcntHP_Disp()
            For i As Integer = 0 To 11
                mlblName(i).Text = mcntHP_NAME(i)
            Next
        End Sub

    End Class

End Namespace
