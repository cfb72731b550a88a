'-------------------------------------------------------------------------------
'　マスタ共通：接続と共通処理オブジェクトを受け取る
'-------------------------------------------------------------------------------
Public Class clsMaster
    ''' <summary>
    ''' The caller sets this, and derived classes run their queries on it.
    ''' </summary>
    Public mcnnMate As NpgsqlConnection
    Public mobjcommDB As clsCommDB
End Class
