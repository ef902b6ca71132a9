' Runs a rhombus drill: it picks two random diagonals, shows some of the rhombus's values, and
' asks the student to type a missing one (perimeter, area, side AB or diagonal BD). It checks the
' typed number within a tolerance, draws the rhombus on optional millimetre paper, and logs every
' checked answer so the log can be sent to an OpenOffice document or saved as PDF. Load reads the
' exercise kind and fills the menu array. Shown then calls ImpostaMenu, which runs Sfondo and then
' GeneraEsercizio; GeneraEsercizio runs CalcolaRombo and one Es method, and that method sets the
' question, Risultato and archive column 0. Confirming with the button or Enter runs
' ControllaNumero, which fills archive columns 1 and 2 and advances the counter. LatoMinimo is set
' by Sfondo and read by CalcolaRombo and Paint, so Sfondo must run before any exercise is
' generated.
Imports System.Drawing.Drawing2D
Imports LibIvana

Public Class FormEs01

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Win32 calls used only by ButtonNotepad_Click, to move Notepad's window inside this form and
    ''' place it.
    ''' </summary>
    Declare Auto Function SetParent Lib "user32.dll" (ByVal hWndChild As IntPtr, ByVal hWndNewParent As IntPtr) As IntPtr
    Declare Auto Function MoveWindow Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal x As Int32, ByVal y As Int32, ByVal nWidth As Int32, ByVal nHeight As Int32, ByVal bRepaint As Boolean) As Boolean


    ''' <summary>
    ''' Rows are indexed by QuantiEserciziCompletati (0 to 100 at first; ControllaNumero adds rows as
    ''' they are needed). Column 0 holds the question text,
    ''' column 1 the report label with the typed answer, column 2 "Errato" or nothing.
    ''' </summary>
    Private ArchivioPerStampa(100, 2) As String
    ''' <summary>
    ''' Counts checked answers and is also the archive row where the next exercise text is stored;
    ''' only ControllaNumero increments it.
    ''' </summary>
    Private QuantiEserciziCompletati As Integer = 0

    'COSTANTI
    Private MioRandom As New Random()
    ''' <summary>
    ''' The expected answer, set by whichever Es method ran last and compared by ControllaNumero.
    ''' </summary>
    Private Risultato As Decimal = 0
    ''' <summary>
    ''' The current rhombus in centimetres, recomputed for every exercise by CalcolaRombo.
    ''' </summary>
    Private Lato, AC, BD, Perimetro, Area As Decimal
    ''' <summary>
    ''' Stays False until the first GeneraEsercizio; until then Paint draws nothing and the Blockly
    ''' and Notepad buttons do nothing.
    ''' </summary>
    Private Avviato As Boolean = False
    ''' <summary>
    ''' Pixels per millimetre, set by Sfondo as PictureBox1.Height \ 120; it is 0 until Sfondo has
    ''' run.
    ''' </summary>
    Private LatoMinimo As Integer = 0

    ''' <summary>
    ''' Values 1 to 6 select the Es method or methods in GeneraEsercizio and index MenuEsercizi.
    ''' </summary>
    Private CasoEsercizio As Integer = 0    'il numero di esercizio da fare

    'MATRICI
    Private MenuEsercizi(6) As ToolStripMenuItem

    'AREE RISERVATE AI TESTI DEGLI ESERCIZI
    Private StrLato As String = "AB = " & "cm"
    ''' <summary>
    ''' The unit is already inside these prefixes, so the value is appended after it with a space,
    ''' e.g. "BD = cm 8".
    ''' </summary>
    Private StrBD As String = "BD = " & "cm"
    Private StrAC As String = "AC = " & "cm"
    Private StrPerimetro As String = "2p = " & "cm"
    Private StrArea As String = "A = " & "cm²"   'area
    Private StrReport As String = ""    'testo il report sia in Label2 che per il foglio OOo

    ''' <summary>
    ''' Vertices and centre in PictureBox1 pixels, set by CalcolaRombo and drawn by Paint.
    ''' </summary>
    Private PuntoA, PuntoB, PuntoC, PuntoD, PuntoO As Point

    'formattazione generica
    Private Stringaformattazione As String = "#0.##"
    Private StringaformattazioneArea As String = "#0.00"

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        'gestione cartella archivio sia in Windows ambiente di lavoro che in Wine
        clsGestioneCartelle.NomeArea = "Matematica\"
        clsGestioneCartelle.NomeProgramma = "Rombo\"
        clsGestioneCartelle.TrovaCartellaArchivio()

        CtrlEsattiErratiVerticale1.TipoImmagini = 1
        CtrlEsattiErratiVerticale1.ColoreEtichette = Color.Black
        Randomize()
        ImpostaForm(Me)
        CasoEsercizio = 1       'caso predefinito
        'gestione comando file...
        Try
            ' With no argument, or one that cannot convert, the exception is swallowed and the
            ' default 1 stays.
            CasoEsercizio = My.Application.CommandLineArgs(0)
        Catch ex As Exception
        End Try

        ' Runs after CasoEsercizio is final, because it checks the menu item for that kind.
        ImpostaMatrici()

    End Sub

    Private Sub ImpostaMenu()
        Dim Cont As Integer
        ' Index 0 of MenuEsercizi is never filled, so the loop starts at 1.
        For Cont = 1 To MenuEsercizi.Count - 1
            MenuEsercizi(Cont).Checked = False
        Next
        MenuEsercizi(CasoEsercizio).Checked = True
        ' Sfondo comes first because it sets LatoMinimo, which CalcolaRombo needs to place the
        ' points.
        Sfondo()

        GeneraEsercizio()
    End Sub

    Private Sub ImpostaMatrici()   'matrice dei menu evidenziati
        'matrice dei menu
        MenuEsercizi(1) = MnuEs1
        MenuEsercizi(2) = MnuEs2
        MenuEsercizi(3) = MnuEs3
        MenuEsercizi(4) = MnuEs4
        MenuEsercizi(5) = MnuEs5
        MenuEsercizi(6) = MnuEs6

        MenuEsercizi(CasoEsercizio).Checked = True
    End Sub

    ''' <summary>
    ''' Resets the input, builds a new rhombus, asks one question for the current kind and repaints
    ''' the drawing.
    ''' </summary>
    Private Sub GeneraEsercizio()
        Dim I As Integer

        CtrlEsattiErratiVerticale1.NessunaFaccia()
        'rimette a zero textbox risposta
        TextBoxNumero.ReadOnly = False
        PulsanteAvanti.Enabled = False
        PulsanteConferma.Enabled = True
        TextBoxNumero.Text = ""

        CalcolaRombo()

        Select Case CasoEsercizio
            Case 1      'trova il perimetro
                Es1()

            Case 2      'trova l'area
                Es2()

            Case 3      'Perimetro o area
                I = MioRandom.Next(1, 3)
                Select Case I
                    Case 1
                        Es1()
                    Case 2
                        Es2()
                End Select

            Case 4      'trova AB
                Es4()

            Case 5      'trova BD
                Es5()

            Case 6      'esercizi vari
                I = MioRandom.Next(1, 5)
                Select Case I
                    Case 1
                        Es1()
                    Case 2
                        Es2()
                    Case 3
                        Es4()
                    Case 4
                        Es5()
                End Select
        End Select

        TextBoxNumero.Focus()
        Avviato = True
        ' Refresh raises Paint, which now draws the new points because Avviato is True.
        PictureBox1.Refresh()
    End Sub

    ''' <summary>
    ''' Picks the diagonals at random, 2 to 10 cm, computes side, perimeter and area, and the points
    ''' that Paint draws: AC vertical, BD horizontal, O at the centre of PictureBox1, 1 cm = 10 *
    ''' LatoMinimo pixels as on the scale bar.
    ''' </summary>
    Private Sub CalcolaRombo()
        ' Pixels per centimetre: a PictureBox 600 pixels high gives LatoMinimo 5, so 1 cm is 50
        ' pixels.
        Dim Centimetro As Integer = LatoMinimo * 10

        ' The upper bound is exclusive, so each diagonal is 2 to 10 cm.
        AC = MioRandom.Next(2, 11)
        BD = MioRandom.Next(2, 11)
        ' The half-diagonals are the legs of a right triangle at O: AC 6 and BD 8 give sqrt(9 +
        ' 16) = 5, so the perimeter is 20 and the area 24. The root goes through Double, so a side
        ' that is not a whole number is approximate.
        Lato = CDec(System.Math.Sqrt((AC / 2) ^ 2 + (BD / 2) ^ 2))
        Perimetro = Lato * 4
        ' An odd product gives a half, e.g. AC 3 and BD 5 give an area of 7.5.
        Area = AC * BD / 2

        PuntoO = New Point(PictureBox1.Width \ 2, PictureBox1.Height \ 2)
        ' Screen Y grows downward, so A lies above O; with 50 pixels per cm and AC 6, A is 150
        ' pixels above the centre.
        PuntoA = New Point(PuntoO.X, PuntoO.Y - CInt(AC * Centimetro / 2))
        PuntoB = New Point(PuntoO.X + CInt(BD * Centimetro / 2), PuntoO.Y)
        PuntoC = New Point(PuntoO.X, PuntoO.Y + CInt(AC * Centimetro / 2))
        PuntoD = New Point(PuntoO.X - CInt(BD * Centimetro / 2), PuntoO.Y)
    End Sub

    ''' <summary>
    ''' Shows the side and both diagonals and asks for the perimeter.
    ''' </summary>
    Private Sub Es1()

        Dim MiaStringa As String

        'TROVA il perimetro

        'qui si fa il report di Labe1
        MiaStringa = StrLato & " "
        ' A whole value prints plainly (5 shows as "5"); any other value goes through the format
        ' string (2.2360… shows as "2.24").
        If Lato = CInt(Lato) Then
            MiaStringa = MiaStringa & Lato.ToString.Trim
        Else
            MiaStringa = MiaStringa & Format(Lato, Stringaformattazione)
        End If

        Label1.Text = MiaStringa + vbCr

        MiaStringa = StrAC & " " 'assegna AC
        If AC = CInt(AC) Then
            MiaStringa = MiaStringa & AC.ToString.Trim
        Else
            MiaStringa = MiaStringa & Format(AC, Stringaformattazione)
        End If
        Label1.Text &= MiaStringa + vbCr

        MiaStringa = StrBD & " " 'assegna BD
        If BD = CInt(BD) Then
            MiaStringa = MiaStringa & BD.ToString.Trim
        Else
            MiaStringa = MiaStringa & Format(BD, Stringaformattazione)
        End If
        Label1.Text &= MiaStringa + vbCr
        Label1.Text &= vbCr & "Trova il perimetro"

        ' Written when the exercise is generated, at the current count, so a new exercise
        ' generated before any answer overwrites this same row.
        ArchivioPerStampa(QuantiEserciziCompletati, 0) = Label1.Text    'storicizzo il testo

        Risultato = Perimetro
        Label2.Text = StrPerimetro
        ' StrReport becomes the prefix of the answer stored in archive column 1.
        StrReport = StrPerimetro
    End Sub

    ''' <summary>
    ''' Same givens as Es1; asks for the area instead.
    ''' </summary>
    Private Sub Es2()
        'TROVA l'area
        Dim MiaStringa As String

        'qui si fa il report di Labe1
        MiaStringa = StrLato & " "
        If Lato = CInt(Lato) Then
            MiaStringa = MiaStringa & Lato.ToString.Trim
        Else
            MiaStringa = MiaStringa & Format(Lato, Stringaformattazione)
        End If

        Label1.Text = MiaStringa + vbCr

        MiaStringa = StrAC & " " 'assegna AC
        If AC = CInt(AC) Then
            MiaStringa = MiaStringa & AC.ToString.Trim
        Else
            MiaStringa = MiaStringa & Format(AC, Stringaformattazione)
        End If
        Label1.Text &= MiaStringa + vbCr

        MiaStringa = StrBD & " " 'assegna BD
        If BD = CInt(BD) Then
            MiaStringa = MiaStringa & BD.ToString.Trim
        Else
            MiaStringa = MiaStringa & Format(BD, Stringaformattazione)
        End If
        Label1.Text &= MiaStringa + vbCr
        Label1.Text &= vbCr & "Trova l'area"

        ArchivioPerStampa(QuantiEserciziCompletati, 0) = Label1.Text    'storicizzo il testo

        Risultato = Area
        Label2.Text = StrArea
        StrReport = StrArea
    End Sub

    ''' <summary>
    ''' Shows perimeter, area and both diagonals and asks for the side AB.
    ''' </summary>
    Private Sub Es4()
        Dim MiaStringa As String

        'TROVA AB

        MiaStringa = StrPerimetro & " "
        If Perimetro = CInt(Perimetro) Then
            MiaStringa = MiaStringa & Perimetro.ToString.Trim
        Else
            MiaStringa = MiaStringa & Format(Perimetro, Stringaformattazione)
        End If

        Label1.Text = MiaStringa + vbCr

        MiaStringa = StrArea & " "
        If Area = CInt(Area) Then
            MiaStringa = MiaStringa & Area.ToString.Trim
        Else
            ' A fractional area keeps two decimals here, e.g. 12.5 shows as 12.50.
            MiaStringa = MiaStringa & Format(Area, StringaformattazioneArea)
        End If
        Label1.Text &= MiaStringa + vbCr

        MiaStringa = StrAC & " "
        If AC = CInt(AC) Then
            MiaStringa = MiaStringa & AC.ToString.Trim
        Else
            MiaStringa = MiaStringa & Format(AC, Stringaformattazione)
        End If
        Label1.Text &= MiaStringa + vbCr

        MiaStringa = StrBD & " "
        If BD = CInt(BD) Then
            MiaStringa = MiaStringa & BD.ToString.Trim
        Else
            MiaStringa = MiaStringa & Format(BD, Stringaformattazione)
        End If
        Label1.Text &= MiaStringa + vbCr
        Label1.Text &= vbCr & "Trova AB"

        ArchivioPerStampa(QuantiEserciziCompletati, 0) = Label1.Text    'storicizzo il testo

        Risultato = Lato
        Label2.Text = StrLato
        StrReport = StrLato
    End Sub

    ''' <summary>
    ''' Shows perimeter, area, AC and the side and asks for the diagonal BD.
    ''' </summary>
    Private Sub Es5()
        Dim MiaStringa As String
        'TROVA BD
        'qui si fa il report di Labe1
        MiaStringa = StrPerimetro & " "
        If Perimetro = CInt(Perimetro) Then
            MiaStringa = MiaStringa & Perimetro.ToString.Trim
        Else
            MiaStringa = MiaStringa & Format(Perimetro, Stringaformattazione)
        End If

        Label1.Text = MiaStringa + vbCr

        MiaStringa = StrArea & " "
        If Area = CInt(Area) Then
            MiaStringa = MiaStringa & Area.ToString.Trim
        Else
            MiaStringa = MiaStringa & Format(Area, StringaformattazioneArea)
        End If
        Label1.Text &= MiaStringa + vbCr

        MiaStringa = StrAC & " "
        If AC = CInt(AC) Then
            MiaStringa = MiaStringa & AC.ToString.Trim
        Else
            MiaStringa = MiaStringa & Format(AC, Stringaformattazione)
        End If
        Label1.Text &= MiaStringa + vbCr

        MiaStringa = StrLato & " "
        If Lato = CInt(Lato) Then
            MiaStringa = MiaStringa & Lato.ToString.Trim
        Else
            MiaStringa = MiaStringa & Format(Lato, Stringaformattazione)
        End If
        Label1.Text &= MiaStringa + vbCr
        Label1.Text &= vbCr & "Trova BD"

        ArchivioPerStampa(QuantiEserciziCompletati, 0) = Label1.Text    'storicizzo il testo

        Risultato = BD
        Label2.Text = StrBD
        StrReport = StrBD
    End Sub

    Private Sub PulsanteAvanti_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PulsanteAvanti.Click
        GeneraEsercizio()
    End Sub

    Private Sub ApriFoglioOpenOfficeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ApriFoglioOpenOfficeToolStripMenuItem.Click
        StampaScheda(False)
    End Sub

    Private Sub SalvaPDFToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SalvaPDFToolStripMenuItem.Click
        StampaScheda(True)
    End Sub

    ''' <summary>
    ''' Writes every logged row into a new document: a visible one to be saved, or a hidden one
    ''' exported to PDF and closed.
    ''' </summary>
    Private Sub StampaScheda(ByVal SePdf As Boolean)
        'manda gli esercizi completati sul foglio OpenOffice
        Dim I, j As Integer

        ' Nothing is created when OpenOffice is not found.
        If Not clsOO_Testo.ControllaPresenzaOpenOffice() Then
            MsgBox("Non trovo OpenOffice installato su questo computer", MsgBoxStyle.Critical, "Azione annullata")
            Exit Sub
        End If

        Try
            If SePdf Then
                clsOO_Testo.CreaDocumentoNascosto()
            Else
                clsOO_Testo.CreaNuovoDocumento()
            End If

            clsOO_Testo.InserisciData()

            clsOO_Testo.InserisciTitolo("Rombo")
            'inserisci tabella dati

            clsOO_Testo.InserisciTabella(3, QuantiEserciziCompletati + 2)        'aggiunge 1 alla tabella che contiene anche l'etichetta
            For I = 0 To QuantiEserciziCompletati - 1
                For j = 0 To 2
                    clsOO_Testo.InserisciTestoNellaCella(j + 1, I + 1, ArchivioPerStampa(I, j) & "", 11)
                Next j
            Next I
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Azione annullata")
            Exit Sub
        End Try

        ' Reached only when every step in the Try succeeded; any failure there shows its message
        ' and ends the print.
        clsOO_Testo.DimensionaAutomaticamenteColonne()
        If SePdf Then
            clsOO_Testo.SalvaPDF()
            clsOO_Testo.ChiudiDocumento()
        Else
            clsOO_Testo.SalvaDocumento()
        End If
    End Sub

    Private Sub FormEs01_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ' The first exercise is generated here, after Load has filled MenuEsercizi.
        ImpostaMenu()
    End Sub

    Private Sub PulsanteConferma_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PulsanteConferma.Click
        ControllaNumero()
    End Sub

    Private Sub TextBox_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxNumero.GotFocus
        sender.backcolor = Color.LightYellow
    End Sub

    Private Sub TextBoxNumero_KeyPress(ByVal sender As Object, ByVal e As _
                                    System.Windows.Forms.KeyPressEventArgs) Handles TextBoxNumero.KeyPress

        ' This lets through digits, backspace, Ctrl+C (3), Enter, comma and period, and drops every
        ' other key.
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> ControlChars.Back _
            And Asc(e.KeyChar) <> 3 And e.KeyChar <> ControlChars.Cr And e.KeyChar <> "," And Not e.KeyChar = "." Then
            e.Handled = True
        End If

    End Sub

    Private Sub ControllaNumero()
        'esce se la risposta è già stata confermata
        If TextBoxNumero.ReadOnly Then
            ' After a right answer the box is read-only, so another Enter neither re-checks nor
            ' counts again.
            Exit Sub
        End If

        ' An empty answer, or one that is no number such as a lone comma, is neither checked nor
        ' counted.
        If Not IsNumeric(TextBoxNumero.Text.Replace(".", ",")) Then         'sicurezza
            TextBoxNumero.Focus()
            Exit Sub
        End If

        'sostituisci sempre "." con "," punto e virgola
        TextBoxNumero.Text = TextBoxNumero.Text.Replace(".", ",")
        ' The text now uses commas; CDec below follows the current culture, so "2,24" reads as
        ' 2.24 where the decimal separator is the comma.
        ArchivioPerStampa(QuantiEserciziCompletati, 1) = StrReport & " " & TextBoxNumero.Text   'la domanda completa
        'CONTROLLA esattezza  accetta un errore di + o - 0,6cm
        If System.Math.Abs(CDec(TextBoxNumero.Text) - Risultato) < 0.6 Then
            ' The check accepts answers strictly within 0.6 of Risultato: for 8.94 that is
            ' anything between 8.34 and 9.54.
            CtrlEsattiErratiVerticale1.Esatto()
            SuonoSi()
            ' Locking the box and swapping the buttons lets only Avanti go on to the next
            ' exercise.
            TextBoxNumero.ReadOnly = True
            PulsanteConferma.Enabled = False
            PulsanteAvanti.Enabled = True
            PulsanteAvanti.Focus()
        Else
            ' A wrong answer leaves the box editable and Conferma enabled, so another try is
            ' checked again and logged in the next row.
            ArchivioPerStampa(QuantiEserciziCompletati, 2) = "Errato"     'indica in foglio se Errato
            SuonoNo()
            CtrlEsattiErratiVerticale1.Errato()
        End If
        'incrementa variabile per esercizi completati
        QuantiEserciziCompletati += 1
        ' The archive gets 100 more rows when the next answer would pass its last row.
        If QuantiEserciziCompletati > ArchivioPerStampa.GetUpperBound(0) Then
            ' Array.Copy walks a 2-D array in row order, so rows stay aligned only because both
            ' arrays have three columns. At 101 answers the upper bound 100 is passed, a 202-row
            ' array is made and the 303 old cells fill its rows 0 to 100.
            Dim Archivio(QuantiEserciziCompletati + 100, 2) As String
            Array.Copy(ArchivioPerStampa, Archivio, ArchivioPerStampa.Length)
            ArchivioPerStampa = Archivio
        End If
    End Sub

    Private Sub TextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxNumero.KeyUp
        ' Only Enter confirms; KeyPress lets the Enter character through for this.
        If e.KeyCode <> Keys.Return Then
            Exit Sub
        End If
        'CONTROLLO CHE SIA DIGITATO QUALCOSA
        If sender.text.trim = "" Then Exit Sub

        ControllaNumero()
    End Sub

    Private Sub TextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxNumero.LostFocus
        sender.backcolor = Color.White
    End Sub

    Private Sub mnuEsci_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEsci.Click
        End
    End Sub

    'disegna il foglio millimetrato
    Private Sub Sfondo()
        Dim N As Integer
        Dim I As Integer
        Dim M2 As Integer

        ' A PictureBox 600 pixels high gives 5 pixels per millimetre; the grid, the rhombus and
        ' the scale bar all use this value.
        LatoMinimo = PictureBox1.Height \ 120
        'crea Bitmap
        Dim bm As New Bitmap(PictureBox1.Width, PictureBox1.Height)
        Dim gr As Graphics = Graphics.FromImage(bm)
        'imposta Bitmap 

        If CartaMillimetrataToolStripMenuItem.Checked Then
            Dim Pen1 As New Pen(Color.Red, 1)
            Dim Pen3 As New Pen(Color.LightSlateGray, 1)
            Dim Pen2 As New Pen(Color.Navy, 1)

            ' N starts at -2, so N is 0 at I = 2 * LatoMinimo. Red lines then fall every 10 mm
            ' from there, level with the ends of the 1 cm bar Paint draws from LatoMinimo * 2 to
            ' LatoMinimo * 12; navy lines mark the halfway 5 mm steps.
            N = -2
            For I = 0 To PictureBox1.Height Step LatoMinimo      'CENTIMETRI
                If N Mod 10 = 0 Then
                    gr.DrawLine(Pen1, 0, I, PictureBox1.Width, I)
                Else
                    If N Mod 5 = 0 Then
                        gr.DrawLine(Pen2, 0, I, PictureBox1.Width, I)
                    Else    'millimetri
                        gr.DrawLine(Pen3, 0, I, PictureBox1.Width, I)
                    End If
                End If
                N += 1
            Next I
            ' The vertical lines use the same counting as the horizontal ones, so the red grid
            ' crosses at the bar's start.
            M2 = -2
            For I = 0 To PictureBox1.Width Step LatoMinimo      'CENTIMETRI
                If M2 Mod 10 = 0 Then
                    gr.DrawLine(Pen1, I, 0, I, PictureBox1.Height)
                Else
                    If M2 Mod 5 = 0 Then
                        gr.DrawLine(Pen2, I, 0, I, PictureBox1.Height)
                    Else    'millimetri
                        gr.DrawLine(Pen3, I, 0, I, PictureBox1.Height)
                    End If
                End If
                M2 += 1
            Next I
            Pen1.Dispose() : Pen2.Dispose() : Pen3.Dispose()
        End If
        ' When the paper is switched off, the new bitmap stays blank and only replaces the old
        ' grid.
        gr.Dispose()
        'inserisce Bitmap in Picturebox, e libera quella di prima
        Dim Vecchia As Image = PictureBox1.Image
        PictureBox1.Image = bm
        If Vecchia IsNot Nothing Then Vecchia.Dispose()
    End Sub

    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PictureBox1.Paint
        ' Before the first exercise all points are still at 0,0, so nothing is drawn.
        If Not Avviato Then Exit Sub
        'usate variabili graphics uguali per ogni documento
        Dim g As Graphics = e.Graphics
        Dim MiaPen As New Pen(Color.Black, 4)
        Dim MiaBrushFont As Font

        ' These offsets place each letter outside its vertex: above A, right of B, below C and
        ' left of D; O sits just right of and below the centre.
        Dim PuntoApunto As Point = New Point(PuntoA.X - 10, PuntoA.Y - 22)
        Dim PuntoBpunto As Point = New Point(PuntoB.X + 12, PuntoB.Y - 12)
        Dim PuntoCpunto As Point = New Point(PuntoC.X - 10, PuntoC.Y + 2)
        Dim PuntoDpunto As Point = New Point(PuntoD.X - 22, PuntoD.Y - 12)
        Dim PuntoOpunto As Point = New Point(PuntoO.X + 5, PuntoO.Y + 2)

        Dim MiaPenGrey As New Pen(Color.Gray, 2) 'le diagonali del rombo

        ' Drawn on every paint, over the background image, so toggling the paper does not erase
        ' the rhombus.
        g.DrawLine(MiaPen, PuntoA, PuntoB)
        g.DrawLine(MiaPen, PuntoB, PuntoC)
        g.DrawLine(MiaPen, PuntoC, PuntoD)
        g.DrawLine(MiaPen, PuntoD, PuntoA)

        g.DrawLine(MiaPenGrey, PuntoA, PuntoC)
        g.DrawLine(MiaPenGrey, PuntoB, PuntoD)

        MiaBrushFont = New Font("Verdana", 14)
        g.DrawString("A", MiaBrushFont, Brushes.Black, PuntoApunto)
        g.DrawString("B", MiaBrushFont, Brushes.Black, PuntoBpunto)
        g.DrawString("C", MiaBrushFont, Brushes.Black, PuntoCpunto)
        g.DrawString("D", MiaBrushFont, Brushes.Black, PuntoDpunto)
        g.DrawString("O", MiaBrushFont, Brushes.Black, PuntoOpunto)

        ' The bar spans 10 * LatoMinimo pixels, the same centimetre CalcolaRombo uses, with short
        ' ticks at both ends.
        g.DrawLine(MiaPen, LatoMinimo * 2, LatoMinimo * 2, LatoMinimo * 12, LatoMinimo * 2)
        g.DrawLine(MiaPen, LatoMinimo * 2, LatoMinimo * 2 - 5, LatoMinimo * 2, LatoMinimo * 2 + 5)
        g.DrawLine(MiaPen, LatoMinimo * 12, LatoMinimo * 2 - 5, LatoMinimo * 12, LatoMinimo * 2 + 5)

        g.DrawString("1 cm", MiaBrushFont, Brushes.Black, LatoMinimo * 13, LatoMinimo * 2 - 14)
        MiaPen.Dispose() : MiaPenGrey.Dispose() : MiaBrushFont.Dispose()

    End Sub

    Private Sub CartaMillimetrataToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CartaMillimetrataToolStripMenuItem.Click
        ' Only the background is rebuilt; the current exercise and rhombus stay.
        CartaMillimetrataToolStripMenuItem.Checked = Not CartaMillimetrataToolStripMenuItem.Checked
        Sfondo()
    End Sub

    Private Sub ButtonCalc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCalc.Click
        ' Starts calcolatrice.exe from the application's own folder.
        System.Diagnostics.Process.Start(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "calcolatrice.exe"))
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem.Click
        clsInformazioni.InformazioniMie("Rombo - 1", "ver. 1.0", clsInformazioni.QualiColori.Caramello, False)
    End Sub

    ''' <summary>
    ''' Each menu item sets the exercise kind and starts a new exercise of that kind at once.
    ''' </summary>
    Private Sub MnuEs1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuEs1.Click
        CasoEsercizio = 1
        ImpostaMenu()
    End Sub

    Private Sub MnuEs2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuEs2.Click
        CasoEsercizio = 2
        ImpostaMenu()
    End Sub

    Private Sub MnuEs3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuEs3.Click
        CasoEsercizio = 3
        ImpostaMenu()
    End Sub

    Private Sub MnuEs4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuEs4.Click
        CasoEsercizio = 4
        ImpostaMenu()
    End Sub

    Private Sub MnuEs5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuEs5.Click
        CasoEsercizio = 5
        ImpostaMenu()
    End Sub

    Private Sub MnuEs6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuEs6.Click
        CasoEsercizio = 6
        ImpostaMenu()
    End Sub

    Private Sub MnuEs7_Click(ByVal sender As Object, ByVal e As EventArgs)
        CasoEsercizio = 7
        ImpostaMenu()
    End Sub

    Private Sub MnuEs8_Click(ByVal sender As Object, ByVal e As EventArgs)
        CasoEsercizio = 8
        ImpostaMenu()
    End Sub

    Private Sub MnuEs9_Click(ByVal sender As Object, ByVal e As EventArgs)
        CasoEsercizio = 9
        ImpostaMenu()
    End Sub

    Private Sub MnuEs10_Click(ByVal sender As Object, ByVal e As EventArgs)
        CasoEsercizio = 10
        ImpostaMenu()
    End Sub

    Private Sub ButtonBlockly_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonBlockly.Click
        If Not Avviato Then Exit Sub

        ' Opens the browser form, but only after the first exercise exists.
        FormBrowser.Show()
    End Sub

    Private Sub ButtonNotepad_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonNotepad.Click
        If Not Avviato Then Exit Sub
        Dim newProcess As Process = System.Diagnostics.Process.Start("notepad.EXE")
        ' The UI thread is held here, polling every 50 ms for at most 5 seconds, until Notepad has
        ' created its main window. Without a handle, SetParent has nothing to move; a Notepad that
        ' ends first, or hands its window to another process, is not docked.
        Dim Attese As Integer = 0
        While (Not newProcess.HasExited AndAlso newProcess.MainWindowHandle.Equals(System.IntPtr.Zero) AndAlso Attese < 100)
            System.Threading.Thread.Sleep(50)
            newProcess.Refresh()
            Attese += 1
        End While
        If newProcess.HasExited OrElse newProcess.MainWindowHandle.Equals(System.IntPtr.Zero) Then Exit Sub
        ' Once the form is the parent, MoveWindow's coordinates are relative to the form's client
        ' area, so Notepad sits at 10,5 with size 400 by 350.
        SetParent(newProcess.MainWindowHandle, Me.Handle)
        MoveWindow(newProcess.MainWindowHandle, 10, 5, 400, 350, True)
    End Sub
End Class
