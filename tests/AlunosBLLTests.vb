''' <summary>
''' Checks listing and adding students, where each test starts from truncated tables, so the classes
''' it creates get ids 1 and 2 in creation order.
''' </summary>
Public Class AlunosBLLTests
    Inherits TesteComBanco

    Private ReadOnly _bll As New CamadaBLL.AlunosBLL

    <Fact>
    Public Sub SalvaAluno_ListaOsAlunosSoNaSuaClasse()
        NovaClasse("Primeira A")
        NovaClasse("Segunda B")
        NovoAluno("Ana Souza", 1)
        NovoAluno("Bruno Lima", 1)

        ' Students come back in AlunoId order, which is their insertion order.
        Assert.Equal({"Ana Souza", "Bruno Lima"}, _bll.GetAlunosPorClasse(1).Select(Function(a) a.NomeAluno))
        Assert.Empty(_bll.GetAlunosPorClasse(2))
    End Sub

    <Fact>
    Public Sub SalvaAluno_EmClasseInexistente_Lanca()
        Assert.ThrowsAny(Of Exception)(Sub() NovoAluno("Ana Souza", 7))
        ' The failed insert must leave no student behind in class 7.
        Assert.Empty(_bll.GetAlunosPorClasse(7))
    End Sub
End Class
