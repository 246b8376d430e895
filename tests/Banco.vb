<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The tests' database: every test starts from empty tables.
''' </summary>
Public MustInherit Class TesteComBanco

    ' The program's setting, pointed at the tests' own database escola_testes (Mono's settings
    ' provider does not read a test assembly's App.config).
    Shared Sub New()
        Dim conexao As New Npgsql.NpgsqlConnectionStringBuilder(Global.CamadaWin.My.MySettings.Default.EscolaConnectionString) With {.Database = "escola_testes"}
        Global.CamadaWin.My.MySettings.Default("EscolaConnectionString") = conexao.ConnectionString
    End Sub

    Protected Sub New()
        CamadaBLL.AcessoDados.Executar("TRUNCATE Alunos, Classes RESTART IDENTITY")
    End Sub

    Protected Shared Function NovaClasse(nome As String) As Boolean
        Return New CamadaBLL.ClasseBLL().Salvar(New CamadaDTO.Classe With {.NomeClasse = nome, .Acao = FlagAction.Insert})
    End Function

    Protected Shared Sub NovoAluno(nome As String, classeId As Integer)
        Call New CamadaBLL.AlunosBLL().SalvaAluno(New CamadaDTO.Aluno With {.NomeAluno = nome, .ClasseId = classeId, .Acao = FlagAction.Insert})
    End Sub
End Class
