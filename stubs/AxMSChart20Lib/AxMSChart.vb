'-------------------------------------------------------------------------------
'　スタブ：Microsoft MSChart ActiveX コントロール（AxMSChart20Lib.AxMSChart）の代替
'　COM の無い環境（Mono）で MT2622 のグラフ画面を動かすための簡易な置き換え。
'　グラフ画面が呼ぶメンバーだけを持ち、行×列のデータ表を保持して、
'　各行のラベルと列ごとの棒を単純に描画する。
'-------------------------------------------------------------------------------
Imports System.Drawing
Imports System.Windows.Forms

Namespace AxMSChart20Lib

    Public Class AxMSChart
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private mintRowCount As Short
        Private mintColumnCount As Short = 1
        Private mstrData(,) As String = New String(0, 0) {}
        Private mobjDataGrid As New ChartDataGrid(Me)

        ''' <summary>
        ''' DataSource is only stored and nothing reads it, so a bound source draws nothing, unlike
        ''' MSChart, which charts its data source.
        ''' </summary>
        Public Property DataSource As Object
        ''' <summary>
        ''' OcxState is kept but never applied, unlike AxHost controls, which restore their
        ''' design-time state from it.
        ''' </summary>
        Public Property OcxState As AxHost.State
        Public Property Row As Short = 1
        Public Property Column As Short = 1

        Public Sub New()
            BackColor = Color.White
            DoubleBuffered = True
        End Sub

        Public ReadOnly Property DataGrid As ChartDataGrid
            Get
                Return mobjDataGrid
            End Get
        End Property

        Public Property RowCount As Short
            Get
                Return mintRowCount
            End Get
            Set(value As Short)
                mintRowCount = value
                sub表リサイズ()
            End Set
        End Property

        Public Property ColumnCount As Short
            Get
                Return mintColumnCount
            End Get
            Set(value As Short)
                mintColumnCount = value
                sub表リサイズ()
            End Set
        End Property

        '現在の Row・Column の値（文字列、"" は 0）
        Public Property Data As String
            Get
                Return mstrData(Row, Column)
            End Get
            Set(value As String)
                mstrData(Row, Column) = value
                Invalidate()
            End Set
        End Property

        '数値としての値
        Private Function fnc値(ByVal intRow As Integer, ByVal intCol As Integer) As Decimal
            Dim decValue As Decimal = 0
            Decimal.TryParse(mstrData(intRow, intCol), decValue)
            Return decValue
        End Function

        Private Sub sub表リサイズ()
            Dim strNew(Math.Max(0, CInt(mintRowCount)), Math.Max(0, CInt(mintColumnCount))) As String
            For i As Integer = 0 To Math.Min(UBound(strNew, 1), UBound(mstrData, 1))
                For j As Integer = 0 To Math.Min(UBound(strNew, 2), UBound(mstrData, 2))
                    strNew(i, j) = mstrData(i, j)
                Next
            Next
            mstrData = strNew
            mobjDataGrid.subResize(mintRowCount)
            Invalidate()
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        '行ごとにラベルと列ごとの棒（値付き）を描く
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If mintRowCount <= 0 Then Exit Sub
            Dim g As Graphics = e.Graphics
            '列 1～3 は画面の凡例の色（予算・実績・予算対比）
            Dim colBar() As Color = {Color.ForestGreen, Color.MediumBlue, Color.Red, Color.Goldenrod}
            Dim decMax As Decimal = 1
            For i As Integer = 1 To mintRowCount
                For j As Integer = 1 To mintColumnCount
                    decMax = Math.Max(decMax, Math.Abs(fnc値(i, j)))
                Next
            Next
            Dim intLabelW As Integer = 120
            '上端は画面側の見出し・ボタンの下になるため空ける
            Dim intTop As Integer = 40
            Dim sngRowH As Single = CSng(Height - intTop) / mintRowCount
            Dim sngBarH As Single = Math.Max(1.0F, (sngRowH - 4) / Math.Max(1, CInt(mintColumnCount)))
            Dim sngZero As Single = intLabelW + (Width - intLabelW - 80) / 2.0F
            Dim sngScale As Single = (Width - intLabelW - 80) / 2.0F / CSng(decMax)
            g.DrawLine(Pens.Gray, sngZero, intTop, sngZero, Height)
            For i As Integer = 1 To mintRowCount
                Dim sngTop As Single = intTop + (i - 1) * sngRowH + 2
                g.DrawString(mobjDataGrid.RowLabel(i, 1), Font, Brushes.Black, 2, sngTop)
                For j As Integer = 1 To mintColumnCount
                    Dim sngW As Single = CSng(fnc値(i, j)) * sngScale
                    Dim sngY As Single = sngTop + (j - 1) * sngBarH
                    Using br As New SolidBrush(colBar((j - 1) Mod colBar.Length))
                        g.FillRectangle(br, Math.Min(sngZero, sngZero + sngW), sngY, Math.Abs(sngW), sngBarH - 1)
                    End Using
                    g.DrawString(mstrData(i, j), Font, Brushes.Black, Math.Max(sngZero, sngZero + sngW) + 2, sngY - 2)
                Next
            Next
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Invalidate()
        End Sub
    End Class

    'MSChart の DataGrid（行ラベルだけ）
    Public Class ChartDataGrid
        Private mobjChart As AxMSChart
        Private mstrRowLabel() As String = New String(0) {}

        Friend Sub New(ByVal objChart As AxMSChart)
            mobjChart = objChart
        End Sub

        Friend Sub subResize(ByVal intRows As Integer)
            ReDim Preserve mstrRowLabel(Math.Max(0, intRows))
        End Sub

        ''' <summary>
        ''' The label index is ignored and one label is kept per row, unlike MSChart, whose DataGrid
        ''' holds several label levels per row.
        ''' </summary>
        Public Property RowLabel(ByVal intRow As Short, ByVal intLabelIndex As Short) As String
            Get
                Return mstrRowLabel(intRow)
            End Get
            Set(value As String)
                mstrRowLabel(intRow) = value
                mobjChart.Invalidate()
            End Set
        End Property
    End Class

End Namespace
