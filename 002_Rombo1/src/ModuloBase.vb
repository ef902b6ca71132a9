' Shared UI helpers: a module-wide random generator, a custom cursor file applied to a form, and
' short feedback sounds from the "suoni" folder.
Imports LibIvana
Module ModuloBase
    Public MioRandom As New Random
    Public Sub ImpostaForm(ByRef QualeForm As Form)
        Try
            ' The cursor is read from the application folder, as the sounds are.
            QualeForm.Cursor = New System.Windows.Forms.Cursor(My.Application.Info.DirectoryPath & "\Bigmaus.cur")
            Dim Ctrl As Control
            ' Controls lists only direct children, so controls inside panels keep their own
            ' cursor.
            For Each Ctrl In QualeForm.Controls
                Ctrl.Cursor = QualeForm.Cursor
            Next
        Catch ex As Exception
        End Try
    End Sub

    Public Sub SuonoSi()
        Dim S As New clsSuoni
        S.Stoppa()
        S.FileName = My.Application.Info.DirectoryPath & "\suoni\si.wav"
        S.Play()
    End Sub
    Public Sub SuonoNo()
        Dim S As New clsSuoni
        S.Stoppa()
        S.FileName = My.Application.Info.DirectoryPath & "\suoni\no.wav"
        S.Play()
    End Sub
    Public Sub SuonoBlip()
        Dim S As New clsSuoni
        ' Unlike SuonoSi and SuonoNo, this does not call Stoppa first.
        S.FileName = My.Application.Info.DirectoryPath & "\suoni\blip.wav"
        S.Play()
    End Sub
End Module
