''' <summary>
''' Lists the school classes in a combo box and the students of the selected class in a grid, and
''' lets the user add or rename a class and add students to it. Reads and writes go through
''' CamadaBLL objects that exchange CamadaDTO objects, and each DTO carries a FlagAction telling the
''' business layer whether to insert or update. The combo's selected index is the shared state: -1
''' means a new class is being entered, and any other index points at the same position in _classes,
''' because the combo is bound to that list. The Nova Classe button's caption holds the form's mode.
''' </summary>
Public Class Form1

    'Objeto Private que controlará a Lista 
    Private _alunos As List(Of CamadaDTO.Aluno)
    Private _aluno As CamadaDTO.Aluno
    Private _classe As CamadaDTO.Classe
    Private _classes As List(Of CamadaDTO.Classe)

    ''' <summary>
    ''' The combo must be filled first, because the grid is loaded for the class it selects; with no
    ''' classes, CInt(Nothing) gives 0.
    ''' </summary>
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        carregaCombo()
        carregaGrid(CInt(cboClasses.SelectedValue))
    End Sub

    Sub carregaCombo()

        Dim oClasseBLL As New CamadaBLL.ClasseBLL()

        ' Replaces the list the combo is bound to, so any index held from before may point at a
        ' different class afterwards.
        _classes = oClasseBLL.GetTodasClasses

        With cboClasses
            .DataSource = _classes
            .DisplayMember = "NomeClasse"
            ' SelectedValue therefore yields the ClasseId of the selected DTO.
            .ValueMember = "ClasseId"
        End With
    End Sub

    Sub carregaGrid(ByVal classeID As Integer)
        Dim oAlunoBLL As New CamadaBLL.AlunosBLL
        _alunos = oAlunoBLL.GetAlunosPorClasse(classeID)

        With dgvAlunos
            ' Columns are generated from the Aluno properties, and the lookups below by property
            ' name throw if a property is absent.
            .DataSource = _alunos

            .ColumnHeadersVisible = True
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.BurlyWood
            With .Columns
                .Item("ClasseId").Visible = False
                .Item("AlunoId").HeaderText = "Codigo do Aluno"
                .Item("NomeAluno").HeaderText = "Nome do Aluno"
                .Item("Acao").Visible = False

            End With

        End With

    End Sub

    Private Sub cboClasses_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboClasses.SelectedIndexChanged

        ' Index -1 is new-class mode, so there is no class to show.
        If cboClasses.SelectedIndex = -1 Then
            Exit Sub
        End If
        Dim oClasseBLL As New CamadaBLL.ClasseBLL
        Dim classe As CamadaDTO.Classe
        ' The class is fetched again by the id at the same position in _classes; if the lookup
        ' returns Nothing, the grid and text box keep their old contents.
        classe = oClasseBLL.GetClassePorCodigo(_classes(cboClasses.SelectedIndex).ClasseId)

        If Not IsNothing(classe) Then
            carregaGrid(classe.ClasseId)
            txtNovaClasse.Text = classe.NomeClasse
        End If

    End Sub

    Private Sub btnNovaClasse_Click(sender As System.Object, e As System.EventArgs) Handles btnNovaClasse.Click

        ' The caption doubles as the mode flag and is toggled between the two texts.
        If btnNovaClasse.Text = "Nova Classe" Then

            btnNovaClasse.Text = "Cancelar"
            btnSalvarClasse.Enabled = True
            ' Under Mono a bound combo sent to -1 from a later item goes back to its first one; from
            ' there the second -1 below holds.
            cboClasses.SelectedIndex = -1
            txtNovaClasse.Text = ""
            cboClasses.SelectedIndex = -1
            grpNovaClasse.Text = "Informe uma nova Classe"
            grpNovaClasse.BackColor = Color.MintCream
            grpAlunos.Visible = True
            ' Students stay visible but locked, since no class is selected to add them to.
            grpAlunos.Enabled = False
            txtNovaClasse.Focus()
        ElseIf btnNovaClasse.Text = "Cancelar" Then
            grpNovaClasse.BackColor = Color.Pink
            grpAlunos.Visible = True
            grpAlunos.Enabled = True
            btnNovaClasse.Text = "Nova Classe"
            ' Back to a selected class, so that Salvar renames it instead of inserting.
            If cboClasses.Items.Count > 0 Then cboClasses.SelectedIndex = 0

        End If

    End Sub

    Private Sub btnSalvarClasse_Click(sender As System.Object, e As System.EventArgs) Handles btnSalvarClasse.Click

        SalvarClasse()

    End Sub

    Sub SalvarClasse()

        Dim salvou As Boolean

        Dim oClasseBLL As New CamadaBLL.ClasseBLL
        Dim classe As New CamadaDTO.Classe

        ' The trimmed name must have at least 5 characters, so "  abc  " (trimmed length 3) is
        ' rejected; the empty-string test is already covered by the length test.
        If txtNovaClasse.Text.Trim = String.Empty Or txtNovaClasse.Text.Trim.Length < 5 Then
            MsgBox("Informe o nome da nova classe (minímo 5 caracteres).")
            txtNovaClasse.Focus()
            Return
        End If

        classe.NomeClasse = txtNovaClasse.Text.Trim

        ' With no selection the DTO is inserted without an id; otherwise the selected class's id
        ' is updated with the new name.
        If cboClasses.SelectedIndex = -1 Then
            classe.Acao = CamadaWin.FlagAction.Insert
        Else
            classe.ClasseId = CInt(cboClasses.SelectedValue)
            classe.Acao = CamadaWin.FlagAction.Update
        End If


        salvou = oClasseBLL.Salvar(classe)

        If salvou Then
            MessageBox.Show("Dados Atualizados com sucesso !")
            ' After an insert the selection is still -1, so the combo is reloaded with the new
            ' class and index 0 is chosen before Refresh reloads it again.
            If cboClasses.SelectedIndex = -1 Then
                Call carregaCombo()
                cboClasses.SelectedIndex = 0
            End If
            Refresh(cboClasses.SelectedIndex)
            grpNovaClasse.Visible = True
            grpAlunos.Enabled = True
            btnNovaClasse.Text = "Nova Classe"
            btnSalvarClasse.Enabled = True
        Else
            MessageBox.Show("Ocorreu um erro ao atualizar os dados !!")
            ' After a failure, Salvar stays disabled until Nova Classe is clicked again.
            btnSalvarClasse.Enabled = False
            Return

        End If
    End Sub

    ''' <summary>
    ''' Rebinds the combo and restores the given index, which must be -1 or within the new list.
    ''' </summary>
    Sub Refresh(indice As Integer)
        carregaCombo()
        cboClasses.Refresh()
        cboClasses.SelectedIndex = indice
    End Sub

    Private Sub btnSalvarAluno_Click(sender As System.Object, e As System.EventArgs) Handles btnSalvarAluno.Click

        ' Clears the marks left by an earlier attempt, so only the current problem is flagged.
        ErrorProvider1.Clear()

        If cboClasses.SelectedIndex = -1 Then
            ErrorProvider1.SetError(cboClasses, "Selecione uma Classe!!")
            Return
        End If

        If txtNovoAluno.Text.Trim = "" Then
            ErrorProvider1.SetError(txtNovoAluno, "Informe o nome do Aluno !!")
            Return

        End If

        SalvarAluno()

    End Sub

    Sub SalvarAluno()

        Dim oAlunoBLL As New CamadaBLL.AlunosBLL
        Dim aluno As New CamadaDTO.Aluno

        Dim classe As New CamadaDTO.Classe
        Dim oClasseBLL As New CamadaBLL.ClasseBLL

        Try
            ' If the lookup returns Nothing, reading ClasseId throws, and the Catch below shows
            ' that message.
            classe = oClasseBLL.GetClassePorCodigo(_classes(cboClasses.SelectedIndex).ClasseId)
            aluno.ClasseId = classe.ClasseId
            aluno.NomeAluno = txtNovoAluno.Text
            aluno.Acao = CamadaWin.FlagAction.Insert
            ' Success is reported whenever no exception is thrown.
            oAlunoBLL.SalvaAluno(aluno)
            carregaGrid(aluno.ClasseId)
            txtNovoAluno.Text = ""
            MessageBox.Show("Dados do aluno atualizado com sucesso !!")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnSair_Click(sender As System.Object, e As System.EventArgs) Handles btnSair.Click
        Application.Exit()
    End Sub
End Class
