''' <summary>
''' The jobs of the screen, run on Form1 itself (under a display: Xvfb without a desktop). The
''' paths that end in a message box are tried by hand.
''' </summary>
Public Class Form1Tests
    Inherits TesteComBanco

    Private Shared Function Abrir() As Form1
        Dim form As New Form1
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub Abrir_SemClasses_ComboEGradeVaziasComColunas()
        Using form = Abrir()
            Assert.Equal(0, form.cboClasses.Items.Count)
            Assert.Equal(0, form.dgvAlunos.Rows.Count)
            Assert.Equal("Nome do Aluno", form.dgvAlunos.Columns("NomeAluno").HeaderText)
        End Using
    End Sub

    <Fact>
    Public Sub AbrirEEscolherClasse_MostraOsAlunosDaClasse()
        NovaClasse("Primeira A")
        NovaClasse("Segunda B")
        NovoAluno("Ana Souza", 1)
        NovoAluno("Bruno Lima", 2)

        Using form = Abrir()
            Assert.Equal(2, form.cboClasses.Items.Count)
            Assert.Equal("Ana Souza", form.dgvAlunos.Rows(0).Cells("NomeAluno").Value)

            form.cboClasses.SelectedIndex = 1

            Assert.Equal("Segunda B", form.txtNovaClasse.Text)
            Assert.Equal(1, form.dgvAlunos.Rows.Count)
            Assert.Equal("Bruno Lima", form.dgvAlunos.Rows(0).Cells("NomeAluno").Value)
        End Using
    End Sub

    <Fact>
    Public Sub NovaClasseECancelar_VoltaAoModoNormal()
        NovaClasse("Primeira A")

        Using form = Abrir()
            form.btnNovaClasse.PerformClick()
            Assert.Equal(-1, form.cboClasses.SelectedIndex)
            Assert.Equal("Cancelar", form.btnNovaClasse.Text)
            Assert.False(form.grpAlunos.Enabled)

            form.btnNovaClasse.PerformClick()
            Assert.Equal("Nova Classe", form.btnNovaClasse.Text)
            Assert.True(form.grpAlunos.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Renomear_OComboMostraONomeSalvo()
        NovaClasse("Primeira A")
        NovaClasse("Segunda B")

        Using form = Abrir()
            Assert.True(New CamadaBLL.ClasseBLL().Salvar(New CamadaDTO.Classe With {.ClasseId = 1, .NomeClasse = "Primeira Renomeada", .Acao = FlagAction.Update}))
            form.Refresh(0)

            Assert.Equal("Primeira Renomeada", form.cboClasses.Text)
            Assert.Equal("Primeira Renomeada", form.cboClasses.GetItemText(form.cboClasses.Items(0)))
        End Using
    End Sub

    <Fact>
    Public Sub SalvarAluno_SemClasseOuSemNome_MarcaOCampo()
        NovaClasse("Primeira A")

        Using form = Abrir()
            form.btnSalvarAluno.PerformClick()
            Assert.Equal("Informe o nome do Aluno !!", form.ErrorProvider1.GetError(form.txtNovoAluno))

            form.txtNovoAluno.Text = "Ana Souza"
            form.cboClasses.SelectedIndex = -1
            form.btnSalvarAluno.PerformClick()
            Assert.Equal("Selecione uma Classe!!", form.ErrorProvider1.GetError(form.cboClasses))
            Assert.Empty(New CamadaBLL.AlunosBLL().GetAlunosPorClasse(1))
        End Using
    End Sub
End Class
