''' <summary>
''' La finestra delle informazioni sul programma.
''' </summary>
Public Class clsInformazioni
    ''' <summary>
    ''' A single colour is offered; it is turned into an RGB value in InformazioniMie.
    ''' </summary>
    Public Enum QualiColori
        Caramello
    End Enum

    ''' <summary>
    ''' Builds a fixed-size window with a centred label named LabelInformazioni holding the program
    ''' and version on two lines; with Modale it waits in ShowDialog until the window closes,
    ''' otherwise Show returns at once and the window stays among the open forms.
    ''' </summary>
    Public Shared Sub InformazioniMie(ByVal Programma As String, ByVal Versione As String, ByVal Colore As QualiColori, ByVal Modale As Boolean)
        Dim Finestra As New Form With {.Text = "Informazioni", .Size = New Size(300, 160), .StartPosition = FormStartPosition.CenterScreen,
                                       .FormBorderStyle = FormBorderStyle.FixedDialog, .MaximizeBox = False, .MinimizeBox = False}
        Select Case Colore
            Case QualiColori.Caramello
                Finestra.BackColor = Color.FromArgb(255, 213, 154)
        End Select
        Finestra.Controls.Add(New Label With {.Name = "LabelInformazioni", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
                                              .Font = New Font("Verdana", 12), .Text = Programma & vbCrLf & Versione})
        If Modale Then
            Finestra.ShowDialog()
        Else
            Finestra.Show()
        End If
    End Sub
End Class
