''' <summary>
''' The jobs of the screen, run on Form1 itself (under a display: Xvfb without a desktop).
''' </summary>
Public Class Form1Tests
    Inherits TesteComBanco

    ''' <summary>
    ''' Show raises the form's Load, so the tests see the combo and grid as a user would on opening.
    ''' </summary>
    Private Shared Function Abrir() As Form1
        Dim form As New Form1
        form.Show()
        Return form
    End Function

    ' Closes the message box that the next click opens, as a user would.
    Private Shared Sub FecharMensagem()
        ' A Windows Forms Timer ticks on the UI thread every 100 ms, so it has to be started
        ' before the click it is meant to outlast.
        Dim relogio As New Timer With {.Interval = 100}
        AddHandler relogio.Tick, Sub()
                                     For Each aberta As Form In Application.OpenForms
                                         ' The timer stops as soon as it closes the first open
                                         ' form that is not a Form1, so only one window is closed.
                                         If TypeOf aberta IsNot Form1 Then relogio.Stop() : aberta.Close() : Exit For
                                     Next
                                 End Sub
        relogio.Start()
    End Sub

    ' Ids 1 and 3: the class with id 2 was deleted, so ids no longer follow the list.
    Private Shared Sub DuasClassesSemAId2()
        NovaClasse("Primeira A")
        NovaClasse("Apagada X")
        NovaClasse("Segunda B")
        ' Combo index 1 now holds id 3, so adding 1 to an index no longer gives the id.
        CamadaBLL.AcessoDados.Executar("DELETE FROM Classes WHERE ClasseId = 2")
    End Sub

    <Fact>
    Public Sub Abrir_SemClasses_ComboEGradeVaziasComColunas()
        ' With empty tables, the grid is still expected to have its columns, found by the name
        ' NomeAluno.
        Using form = Abrir()
            Assert.Equal(0, form.cboClasses.Items.Count)
            Assert.Equal(0, form.dgvAlunos.Rows.Count)
            Assert.Equal("Nome do Aluno", form.dgvAlunos.Columns("NomeAluno").HeaderText)
        End Using
    End Sub

    <Fact>
    Public Sub AbrirEEscolherClasse_MostraOsAlunosDaClasse()
        DuasClassesSemAId2()
        NovoAluno("Ana Souza", 1)
        NovoAluno("Bruno Lima", 3)

        Using form = Abrir()
            Assert.Equal(2, form.cboClasses.Items.Count)
            ' Before any choice, the grid already shows the students of the first item, class 1.
            Assert.Equal("Ana Souza", form.dgvAlunos.Rows(0).Cells("NomeAluno").Value)

            ' Index 1 is id 3, and the name box and grid are expected to follow that class.
            form.cboClasses.SelectedIndex = 1

            Assert.Equal("Segunda B", form.txtNovaClasse.Text)
            Assert.Equal(1, form.dgvAlunos.Rows.Count)
            Assert.Equal("Bruno Lima", form.dgvAlunos.Rows(0).Cells("NomeAluno").Value)
        End Using
    End Sub

    <Fact>
    Public Sub NovaClasseECancelar_VoltaAoModoNormal()
        NovaClasse("Primeira A")
        NovaClasse("Segunda B")

        Using form = Abrir()
            form.cboClasses.SelectedIndex = 1
            ' The first click clears the choice and the name box, turns the button into Cancelar
            ' and disables the student group, and the second click undoes this.
            form.btnNovaClasse.PerformClick()
            Assert.Equal(-1, form.cboClasses.SelectedIndex)
            Assert.Equal("", form.txtNovaClasse.Text)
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
            ' The rename bypasses the form, so form.Refresh(0) is what has to bring the new name
            ' to both the shown text and item 0.
            form.Refresh(0)

            Assert.Equal("Primeira Renomeada", form.cboClasses.Text)
            Assert.Equal("Primeira Renomeada", form.cboClasses.GetItemText(form.cboClasses.Items(0)))
        End Using
    End Sub

    <Fact>
    Public Sub SalvarAluno_FicaNaClasseEscolhida()
        DuasClassesSemAId2()

        Using form = Abrir()
            form.cboClasses.SelectedIndex = 1
            form.txtNovoAluno.Text = "Bruno Lima"
            ' The timer is armed before the click, because the click does not return while its
            ' message box is open.
            FecharMensagem()
            form.btnSalvarAluno.PerformClick()

            ' The chosen index 1 is id 3, so exactly one student must be found there.
            Assert.Equal("Bruno Lima", Assert.Single(New CamadaBLL.AlunosBLL().GetAlunosPorClasse(3)).NomeAluno)
        End Using
    End Sub

    <Fact>
    Public Sub SalvarAluno_SemClasseOuSemNome_MarcaOCampo()
        NovaClasse("Primeira A")

        Using form = Abrir()
            ' With no name typed, the name box is the field expected to be flagged.
            form.btnSalvarAluno.PerformClick()
            Assert.Equal("Informe o nome do Aluno !!", form.ErrorProvider1.GetError(form.txtNovoAluno))

            form.txtNovoAluno.Text = "Ana Souza"
            ' With a name but no class, the combo is flagged, and nothing may be saved to class 1.
            form.cboClasses.SelectedIndex = -1
            form.btnSalvarAluno.PerformClick()
            Assert.Equal("Selecione uma Classe!!", form.ErrorProvider1.GetError(form.cboClasses))
            Assert.Empty(New CamadaBLL.AlunosBLL().GetAlunosPorClasse(1))
        End Using
    End Sub
End Class
