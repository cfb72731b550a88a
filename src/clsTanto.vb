'-------------------------------------------------------------------------------
'　担当者マスタ（TANTO）
'-------------------------------------------------------------------------------
Public Class clsTanto
    Inherits clsMaster

    Public mintKAISYA As Integer
    Public mlngCD As Long
    Public mstrTANTO_Name As String

    ''' <summary>
    ''' 会社 mintKAISYA・担当者 mlngCD があれば True と mstrTANTO_Name。
    ''' </summary>
    Public Function fncTANTO_Check() As Boolean
        ' The query is parameterised and runs on the module connection mcnnMate, which must
        ' already be open or ExecuteScalar throws.
        Using cmd As New NpgsqlCommand("SELECT TANTONM FROM TANTO WHERE KAISYA = @KAISYA AND TANTO = @TANTO", mcnnMate)
            cmd.Parameters.AddWithValue("KAISYA", mintKAISYA)
            cmd.Parameters.AddWithValue("TANTO", mlngCD)
            Dim objName As Object = cmd.ExecuteScalar()
            ' ExecuteScalar gives Nothing when no row matches, so on False mstrTANTO_Name still
            ' holds whatever an earlier lookup left there.
            If objName Is Nothing Then
                Return False
            End If
            mstrTANTO_Name = CStr(objName)
        End Using
        Return True
    End Function
End Class
