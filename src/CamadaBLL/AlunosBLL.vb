Namespace CamadaBLL

    ''' <summary>
    ''' Lists the students of a class and adds students to it.
    ''' </summary>
    Public Class AlunosBLL

        ''' <summary>The students of the class; an empty list when it has none.</summary>
        Public Function GetAlunosPorClasse(classeId As Integer) As List(Of CamadaDTO.Aluno)
            Return Consultar("SELECT AlunoId, NomeAluno, ClasseId FROM Alunos WHERE ClasseId = @p0 ORDER BY AlunoId",
                             Function(dr) New CamadaDTO.Aluno With {.AlunoId = dr.GetInt32(0), .NomeAluno = dr.GetString(1), .ClasseId = dr.GetInt32(2)},
                             classeId)
        End Function

        ''' <summary>With Acao Insert, adds the student to its class; a failure throws.</summary>
        Public Sub SalvaAluno(aluno As CamadaDTO.Aluno)
            If aluno.Acao = FlagAction.Insert Then
                Executar("INSERT INTO Alunos (NomeAluno, ClasseId) VALUES (@p0, @p1)", aluno.NomeAluno, aluno.ClasseId)
            End If
        End Sub
    End Class
End Namespace
