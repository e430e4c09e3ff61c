Imports Npgsql

Namespace Global.clsTANTO

    ''' <summary>担当者マスター（m_tanto）の検索。</summary>
    Public Class mclsTANTO
        ''' <summary>
        ''' This must be an open connection before fncTANTO_Check is called.
        ''' </summary>
        Public mcnnMate As NpgsqlConnection
        Public mobjcommDB As mclsCommDB
        Public mintKAISYA As Integer                '会社
        Public mlngCD As Long                       '担当者コード
        Public mstrTANTO_Name As String
        Public mintPassWord As Integer              '0:パスワード無し
        Public mintLevel As Integer

        ''' <summary>会社 mintKAISYA の担当者 mlngCD を読み、名称・パスワード・レベルをセットする。見つからなければ False。</summary>
        Public Function fncTANTO_Check() As Boolean
            ' The company and operator code are passed as parameters. Only the first matching row
            ' is read.
            Using cmd As New NpgsqlCommand("SELECT tanto_name, password, level FROM m_tanto WHERE kaisya_cd = @kaisya AND tanto_cd = @cd", mcnnMate)
                cmd.Parameters.AddWithValue("kaisya", mintKAISYA)
                cmd.Parameters.AddWithValue("cd", mlngCD)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    ' When no row matches, the method returns False and the name, password and
                    ' level keep their earlier values. Callers should read them only after a True
                    ' result.
                    If Not dr.Read() Then
                        Return False
                    End If
                    mstrTANTO_Name = dr.GetString(0)
                    ' A NULL password or level makes GetInt32 throw instead of returning 0.
                    mintPassWord = dr.GetInt32(1)
                    mintLevel = dr.GetInt32(2)
                End Using
            End Using
            Return True
        End Function
    End Class

End Namespace
