''' <summary>
''' Checks ClasseBLL on the test database, whose identity restarts at 1 for every test, so each
''' class's id is its creation order.
''' </summary>
Public Class ClasseBLLTests
    Inherits TesteComBanco

    Private ReadOnly _bll As New CamadaBLL.ClasseBLL

    <Fact>
    Public Sub SalvarInsert_ListaAsClassesPorId()
        Assert.True(NovaClasse("Segunda B"))
        Assert.True(NovaClasse("Primeira A"))

        Dim classes = _bll.GetTodasClasses()

        ' The names were added in reverse alphabetical order, so this shows that the list follows
        ' ClasseId, not NomeClasse.
        Assert.Equal({1, 2}, classes.Select(Function(c) c.ClasseId))
        Assert.Equal({"Segunda B", "Primeira A"}, classes.Select(Function(c) c.NomeClasse))
    End Sub

    <Fact>
    Public Sub GetClassePorCodigo_AchaPeloIdOuDevolveNothing()
        NovaClasse("Primeira A")
        NovaClasse("Segunda B")

        Assert.Equal("Segunda B", _bll.GetClassePorCodigo(2).NomeClasse)
        Assert.Null(_bll.GetClassePorCodigo(3))
    End Sub

    <Fact>
    Public Sub SalvarUpdate_DeIdInexistente_DevolveFalse()
        NovaClasse("Primeira A")

        ' No row has id 9, so the Update writes none, Salvar returns False and class 1 keeps its
        ' name.
        Assert.False(_bll.Salvar(New CamadaDTO.Classe With {.ClasseId = 9, .NomeClasse = "Outra Classe", .Acao = FlagAction.Update}))
        Assert.Equal("Primeira A", _bll.GetClassePorCodigo(1).NomeClasse)
    End Sub
End Class
