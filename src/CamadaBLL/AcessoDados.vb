Imports Npgsql

Namespace CamadaBLL

    ''' <summary>
    ''' The data access that ClasseBLL and AlunosBLL share: runs SQL on the database of
    ''' My.Settings.EscolaConnectionString, with the values given as the parameters @p0, @p1, ...
    ''' </summary>
    Friend Module AcessoDados

        Function Executar(sql As String, ParamArray valores() As Object) As Integer
            Using cn As New NpgsqlConnection(My.Settings.EscolaConnectionString), cmd = Comando(cn, sql, valores)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Function Consultar(Of T)(sql As String, ler As Func(Of IDataRecord, T), ParamArray valores() As Object) As List(Of T)
            Dim lista As New List(Of T)
            Using cn As New NpgsqlConnection(My.Settings.EscolaConnectionString), cmd = Comando(cn, sql, valores), dr = cmd.ExecuteReader()
                While dr.Read()
                    lista.Add(ler(dr))
                End While
            End Using
            Return lista
        End Function

        Private Function Comando(cn As NpgsqlConnection, sql As String, valores() As Object) As NpgsqlCommand
            cn.Open()
            Dim cmd As New NpgsqlCommand(sql, cn)
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("p" & i, valores(i))
            Next
            Return cmd
        End Function
    End Module
End Namespace
