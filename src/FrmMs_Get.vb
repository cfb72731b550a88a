'-------------------------------------------------------------------------------
'　マスタ検索画面（接続を受け取るだけ）
'-------------------------------------------------------------------------------
Public Class FrmMs_Get
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The caller sets this; nothing in this class opens or closes it.
    ''' </summary>
    Public mcnnMate As NpgsqlConnection
End Class
