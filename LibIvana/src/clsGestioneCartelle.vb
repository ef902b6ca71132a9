''' <summary>
''' La cartella archivio del programma: Documenti\NomeArea\NomeProgramma.
''' </summary>
Public Class clsGestioneCartelle
    Public Shared NomeArea As String = ""
    Public Shared NomeProgramma As String = ""

    ''' <summary>
    ''' Crea la cartella se manca e ne restituisce il percorso, con il separatore del sistema.
    ''' </summary>
    Public Shared Function TrovaCartellaArchivio() As String
        Dim Cartella As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), NomeArea & NomeProgramma)
        Cartella = Cartella.Replace("\"c, Path.DirectorySeparatorChar)
        Directory.CreateDirectory(Cartella)
        Return Cartella
    End Function
End Class
