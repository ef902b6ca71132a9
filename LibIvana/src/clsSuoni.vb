''' <summary>
''' Suona un file .wav senza fermare il programma.
''' </summary>
Public Class clsSuoni
    'condiviso: Stoppa ferma anche il suono avviato da un altro clsSuoni
    Private Shared Lettore As SoundPlayer

    Public Property FileName As String

    Public Sub Play()
        Lettore = New SoundPlayer(FileName)
        Lettore.Play()
    End Sub

    Public Sub Stoppa()
        If Lettore IsNot Nothing Then Lettore.Stop()
    End Sub
End Class
