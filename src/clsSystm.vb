'-------------------------------------------------------------------------------
'　システムマスタ（SYSTM）：期首月・締日
'-------------------------------------------------------------------------------
Public Class clsSystm
    Inherits clsMaster

    Public Structure udtSYSTM
        Public mintKAISYA As Integer
        Public mintHAJIME As Integer
        Public mintSIME As Integer
    End Structure

    ''' <summary>
    ''' One element: mintKAISYA goes in as the key, and the results come out in the same element.
    ''' </summary>
    Public mudtSYSTM(0) As udtSYSTM

    Public Sub subシステム_Clear_All()
        ' This also clears mintKAISYA, so the company must be set again before fncシステム_get.
        ReDim mudtSYSTM(0)
    End Sub

    ''' <summary>
    ''' mudtSYSTM(0).mintKAISYA の会社の期首月・締日を読む。無いときは False。
    ''' </summary>
    Public Function fncシステム_get() As Boolean
        Using cmd As New NpgsqlCommand("SELECT HAJIME, SIME FROM SYSTM WHERE KAISYA = @KAISYA", mcnnMate)
            cmd.Parameters.AddWithValue("KAISYA", mudtSYSTM(0).mintKAISYA)
            Using reader As NpgsqlDataReader = cmd.ExecuteReader()
                ' With no row, it returns False and leaves mintHAJIME and mintSIME unchanged. Only
                ' the first row is read.
                If Not reader.Read() Then
                    Return False
                End If
                mudtSYSTM(0).mintHAJIME = reader.GetInt32(0)
                mudtSYSTM(0).mintSIME = reader.GetInt32(1)
            End Using
        End Using
        Return True
    End Function
End Class
