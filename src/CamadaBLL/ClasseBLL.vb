Namespace CamadaBLL

    ''' <summary>
    ''' Lists, picks, creates and renames the classes of the school.
    ''' </summary>
    Public Class ClasseBLL

        ''' <summary>Every class, ordered by ClasseId.</summary>
        Public Function GetTodasClasses() As List(Of CamadaDTO.Classe)
            Return Consultar("SELECT ClasseId, NomeClasse FROM Classes ORDER BY ClasseId", AddressOf LerClasse)
        End Function

        ''' <summary>The class with that id, or Nothing when there is none.</summary>
        Public Function GetClassePorCodigo(codigo As Integer) As CamadaDTO.Classe
            Dim classes = Consultar("SELECT ClasseId, NomeClasse FROM Classes WHERE ClasseId = @p0", AddressOf LerClasse, codigo)
            Return If(classes.Count = 0, Nothing, classes(0))
        End Function

        ''' <summary>
        ''' Insert adds the class, Update renames the class of classe.ClasseId. True when a row was
        ''' written.
        ''' </summary>
        Public Function Salvar(classe As CamadaDTO.Classe) As Boolean
            Dim linhas As Integer
            Select Case classe.Acao
                Case FlagAction.Insert
                    linhas = Executar("INSERT INTO Classes (NomeClasse) VALUES (@p0)", classe.NomeClasse)
                Case FlagAction.Update
                    linhas = Executar("UPDATE Classes SET NomeClasse = @p0 WHERE ClasseId = @p1", classe.NomeClasse, classe.ClasseId)
            End Select
            Return linhas > 0
        End Function

        Private Function LerClasse(dr As IDataRecord) As CamadaDTO.Classe
            Return New CamadaDTO.Classe With {.ClasseId = dr.GetInt32(0), .NomeClasse = dr.GetString(1)}
        End Function
    End Class
End Namespace
