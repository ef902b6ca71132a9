''' <summary>
''' Contatore delle risposte, dall'alto in basso: esatte, errate e la faccia dell'ultima risposta.
''' </summary>
Public Class ctrlEsattiErratiVerticale
    Inherits UserControl

    ''' <summary>
    ''' Shows two counters and a face: Esatto and Errato each add one to their count, rewrite both
    ''' labels and show the matching face. The labels are docked to the top and the picture fills
    ''' the rest, with the order set by the order in which they are added. The counts start at 0,
    ''' and no member shown here lowers them.
    ''' </summary>
    Private ReadOnly LabelEsatti As New Label With {.Name = "LabelEsatti", .Dock = DockStyle.Top, .Height = 30}
    Private ReadOnly LabelErrati As New Label With {.Name = "LabelErrati", .Dock = DockStyle.Top, .Height = 30}
    Private ReadOnly PictureFaccia As New PictureBox With {.Name = "PictureFaccia", .Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom}
    Private QuantiEsatti, QuantiErrati As Integer
    Private MiaStringaEsatti As String = "Esatti"
    Private MiaStringaErrati As String = "Errati"
    'le facce, lette una volta per tutti i contatori
    Private Shared ReadOnly Risorse As New System.ComponentModel.ComponentResourceManager(GetType(ctrlEsattiErratiVerticale))

    ''' <summary>
    ''' La coppia di facce: le risorse "Esatto" e "Errato" seguite da questo numero.
    ''' </summary>
    Public Property TipoImmagini As Integer

    Public Sub New()
        'l'ultimo aggiunto va in alto
        Controls.Add(PictureFaccia)
        Controls.Add(LabelErrati)
        Controls.Add(LabelEsatti)
        ScriviEtichette()
    End Sub

    Public Property StringaEsatti As String
        Get
            Return MiaStringaEsatti
        End Get
        Set(ByVal value As String)
            MiaStringaEsatti = value
            ScriviEtichette()
        End Set
    End Property

    Public Property StringaErrati As String
        Get
            Return MiaStringaErrati
        End Get
        Set(ByVal value As String)
            MiaStringaErrati = value
            ScriviEtichette()
        End Set
    End Property

    Public Property ColoreEtichette As Color
        Get
            Return LabelEsatti.ForeColor
        End Get
        Set(ByVal value As Color)
            LabelEsatti.ForeColor = value
            LabelErrati.ForeColor = value
        End Set
    End Property

    Public Property DimensioneFont As Single
        Get
            Return LabelEsatti.Font.Size
        End Get
        Set(ByVal value As Single)
            ' The family comes from the control's own font and only the size from the value; both
            ' labels share one Font.
            LabelEsatti.Font = New Font(Font.FontFamily, value)
            LabelErrati.Font = LabelEsatti.Font
        End Set
    End Property

    Public Sub Esatto()
        QuantiEsatti += 1
        ScriviEtichette()
        MostraFaccia("Esatto")
    End Sub

    Public Sub Errato()
        QuantiErrati += 1
        ScriviEtichette()
        MostraFaccia("Errato")
    End Sub

    Public Sub NessunaFaccia()
        PictureFaccia.Image = Nothing
    End Sub

    Private Sub ScriviEtichette()
        ' With the default words and three right answers the text is "Esatti 3".
        LabelEsatti.Text = MiaStringaEsatti & " " & QuantiEsatti
        LabelErrati.Text = MiaStringaErrati & " " & QuantiErrati
    End Sub

    Private Sub MostraFaccia(ByVal Quale As String)
        ' The resource name is the face name plus TipoImmagini, so 2 gives "Errato2"; the cast
        ' fails if that resource is not an image.
        PictureFaccia.Image = CType(Risorse.GetObject(Quale & TipoImmagini), Image)
    End Sub
End Class
