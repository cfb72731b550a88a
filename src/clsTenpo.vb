'-------------------------------------------------------------------------------
'　店舗マスタ（TENPO）
'-------------------------------------------------------------------------------
Public Class clsTenpo
    Inherits clsMaster

    Public mintKAISYA As Integer
    Public mintCD As Integer
    Public mstrTENPO_Name As String

    ''' <summary>
    ''' 会社 mintKAISYA・店舗 mintCD があれば True と mstrTENPO_Name。
    ''' </summary>
    Public Function fncTENPO_Check() As Boolean
        ' This is the same lookup as clsTanto, keyed by company and the integer store code mintCD,
        ' on the open module connection mcnnMate.
        Using cmd As New NpgsqlCommand("SELECT TENPONM FROM TENPO WHERE KAISYA = @KAISYA AND TENPO = @TENPO", mcnnMate)
            cmd.Parameters.AddWithValue("KAISYA", mintKAISYA)
            cmd.Parameters.AddWithValue("TENPO", mintCD)
            Dim objName As Object = cmd.ExecuteScalar()
            ' No matching row gives Nothing, and the old mstrTENPO_Name is then kept, so callers
            ' must test the result before reading the name.
            If objName Is Nothing Then
                Return False
            End If
            mstrTENPO_Name = CStr(objName)
        End Using
        Return True
    End Function

    ''' <summary>
    ''' 会社 mintKAISYA の店舗 intFrom～intTo を店舗順に dtb へ追加する（TENPOCD・TENPONM）。
    ''' </summary>
    Public Sub Fnc店舗をDataTableへ(ByVal dtb As DataTable, ByVal intFrom As Integer, ByVal intTo As Integer)
        ' BETWEEN includes both ends, so intFrom 3 and intTo 5 adds stores 3, 4 and 5; intFrom
        ' above intTo adds nothing.
        Using cmd As New NpgsqlCommand("SELECT TENPO, TENPONM FROM TENPO WHERE KAISYA = @KAISYA AND TENPO BETWEEN @FROM AND @TO ORDER BY TENPO", mcnnMate)
            cmd.Parameters.AddWithValue("KAISYA", mintKAISYA)
            cmd.Parameters.AddWithValue("FROM", intFrom)
            cmd.Parameters.AddWithValue("TO", intTo)
            Using reader As NpgsqlDataReader = cmd.ExecuteReader()
                While reader.Read()
                    ' dtb must already have TENPOCD and TENPONM columns; rows are only appended,
                    ' so existing rows stay and a repeated call adds the same stores again.
                    Dim row As DataRow = dtb.NewRow
                    row("TENPOCD") = reader.GetInt32(0)
                    row("TENPONM") = reader.GetString(1)
                    dtb.Rows.Add(row)
                End While
            End Using
        End Using
    End Sub
End Class
