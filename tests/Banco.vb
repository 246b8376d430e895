<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The tests' database (escola_testes, from App.config): every test class starts from empty tables.
''' </summary>
Public MustInherit Class TesteComBanco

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
