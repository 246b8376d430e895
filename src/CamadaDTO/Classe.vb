Namespace CamadaDTO

    ''' <summary>
    ''' A class of the school, as listed in the combo and saved by CamadaBLL.ClasseBLL.
    ''' </summary>
    Public Class Classe
        Public Property ClasseId As Integer
        Public Property NomeClasse As String
        Public Property Acao As FlagAction
    End Class
End Namespace
