Namespace CamadaDTO

    ''' <summary>
    ''' A student of a class, as listed in the grid and saved by CamadaBLL.AlunosBLL.
    ''' </summary>
    Public Class Aluno
        Public Property AlunoId As Integer
        Public Property NomeAluno As String
        Public Property ClasseId As Integer
        Public Property Acao As FlagAction
    End Class
End Namespace
