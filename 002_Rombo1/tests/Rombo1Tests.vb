<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test shows FormEs01 as the program does and uses it as a pupil would.
Public Class Rombo1Tests
    Implements IDisposable

    ''' <summary>
    ''' A new exercise form for every test, built and disposed by xUnit around each one.
    ''' </summary>
    Private ReadOnly Esercizio As New Rombo1.FormEs01

    Public Sub New()
        Esercizio.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Every open form is disposed, including the browser and information windows that tests
        ' open, so none is left for the next test; ToList copies the list first because disposing
        ' changes OpenForms.
        For Each Finestra In Application.OpenForms.Cast(Of Form).ToList()
            Finestra.Dispose()
        Next
    End Sub

    Private Function Controllo(nome As String) As Control
        Return Esercizio.Controls.Find(nome, True)(0)
    End Function

    Private Function Voce(nome As String) As ToolStripMenuItem
        ' Only second-level items are searched, that is the drop-down entries of each top menu;
        ' First throws if no entry has the name.
        Return Esercizio.MainMenu1.Items.OfType(Of ToolStripMenuItem).SelectMany(Function(V) V.DropDownItems.OfType(Of ToolStripMenuItem)).First(Function(V) V.Name = nome)
    End Function

    Private Sub Menu(nome As String)
        Voce(nome).PerformClick()
        ' Pumping messages after the click lets the picture redraw and any new window appear
        ' before the test checks them.
        Application.DoEvents()
    End Sub

    ' The data of Label1, such as "AC = cm 9", by name: AB, AC, BD, 2p, A.
    Private Function Dati() As Dictionary(Of String, Decimal)
        Dim Valori As New Dictionary(Of String, Decimal)
        ' Label1 is split on CR only, and lines without " = " are skipped; "AC = cm 9" gives the
        ' key "AC" and, through CDec in the current culture, the value 9.
        For Each Riga In Controllo("Label1").Text.Split({vbCr}, StringSplitOptions.RemoveEmptyEntries)
            If Riga.Contains(" = ") Then Valori(Riga.Split(" "c)(0)) = CDec(Riga.Split(" "c).Last())
        Next
        Return Valori
    End Function

    ' The unknown that Label2 asks for, worked out from Label1's data as a pupil would.
    Private Function Soluzione() As Decimal
        Dim D = Dati()
        ' Label2 names the unknown; Case Else is the BD exercise, where BD = 2A / AC, so A = 24
        ' and AC = 6 give 8.
        Select Case Controllo("Label2").Text
            Case "2p = cm" : Return D("AB") * 4
            Case "A = cm²" : Return D("AC") * D("BD") / 2
            Case "AB = cm" : Return D("2p") / 4
            Case Else : Return D("A") * 2 / D("AC")
        End Select
    End Function

    Private Sub Rispondi(risposta As String)
        ' The answer goes into the box and is confirmed with the button, as a pupil would.
        Controllo("TextBoxNumero").Text = risposta
        Esercizio.PulsanteConferma.PerformClick()
    End Sub

    <Fact>
    Public Sub OgniVoceDelMenuDaIlSuoEsercizio()
        ' Allowed unknowns per menu entry, in order: entry 3 may ask for 2p or A, entry 6 for any
        ' of the four.
        Dim Attese = {"2p", "A", "2p A", "AB", "BD", "2p A AB BD"}
        Dim Domande As New Dictionary(Of String, String) From {
            {"2p = cm", "Trova il perimetro"}, {"A = cm²", "Trova l'area"}, {"AB = cm", "Trova AB"}, {"BD = cm", "Trova BD"}}
        Dim Richiesti As New Dictionary(Of String, String()) From {
            {"2p = cm", {"AB", "AC", "BD"}}, {"A = cm²", {"AB", "AC", "BD"}}, {"AB = cm", {"2p", "A", "AC", "BD"}}, {"BD = cm", {"2p", "A", "AC", "AB"}}}
        For I = 1 To 6
            Menu("MnuEs" & I)
            Dim Incognita = Controllo("Label2").Text
            ' The first word of Label2, such as "2p", must be among the unknowns allowed for that
            ' entry.
            Assert.Contains(Incognita.Split(" "c)(0), Attese(I - 1).Split(" "c))
            Assert.EndsWith(Domande(Incognita), Controllo("Label1").Text)
            ' The data must appear in this order as well as with these names.
            Assert.Equal(Richiesti(Incognita), Dati().Keys.ToArray())
        Next
    End Sub

    ' The side, perimeter and area behind each exercise agree with the data it shows.
    <Theory>
    <InlineData("MnuEs1")>
    <InlineData("MnuEs2")>
    <InlineData("MnuEs4")>
    <InlineData("MnuEs5")>
    Public Sub RispostaEsattaContataEBloccata(voceEsercizio As String)
        Menu(voceEsercizio)
        ' Format "0.##" rounds the solution to two decimals, as a pupil would write it.
        Rispondi(Soluzione().ToString("0.##"))
        Assert.Equal("Esatti 1", Controllo("LabelEsatti").Text)
        Assert.Equal("Errati 0", Controllo("LabelErrati").Text)
        Assert.True(CType(Controllo("TextBoxNumero"), TextBox).ReadOnly)
        Assert.True(Esercizio.PulsanteAvanti.Enabled)
    End Sub

    <Fact>
    Public Sub RispostaErrataOVuota()
        ' Empty input and input made only of separators is not counted as a wrong answer.
        For Each Vuota In {"", ",", ".,"}
            Rispondi(Vuota)
        Next
        Assert.Equal("Errati 0", Controllo("LabelErrati").Text)
        Controllo("TextBoxNumero").Text = (Soluzione() + 5).ToString("0.##")
        ' OnKeyUp is protected; raising it with Return checks that Enter confirms like the button.
        Dim Invio = GetType(Control).GetMethod("OnKeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Invio.Invoke(Controllo("TextBoxNumero"), {New KeyEventArgs(Keys.Return)})
        Assert.Equal("Esatti 0", Controllo("LabelEsatti").Text)
        Assert.Equal("Errati 1", Controllo("LabelErrati").Text)
        ' After a wrong answer the box stays writable and Avanti stays off, so the pupil can try
        ' again.
        Assert.False(CType(Controllo("TextBoxNumero"), TextBox).ReadOnly)
        Assert.False(Esercizio.PulsanteAvanti.Enabled)
        ' more answers than the 101 rows the archive starts with
        For Risposta = 2 To 102
            Rispondi((Soluzione() + 5).ToString("0.##"))
        Next
        Assert.Equal("Errati 102", Controllo("LabelErrati").Text)
    End Sub

    <Fact>
    Public Sub AvantiDaUnNuovoEsercizio()
        ' ToString without a format gives every decimal digit, which is also accepted as right.
        Rispondi(Soluzione().ToString())
        Esercizio.PulsanteAvanti.PerformClick()
        Assert.Equal("", Controllo("TextBoxNumero").Text)
        Assert.False(CType(Controllo("TextBoxNumero"), TextBox).ReadOnly)
        Assert.False(Esercizio.PulsanteAvanti.Enabled)
        Assert.True(Esercizio.PulsanteConferma.Enabled)
    End Sub

    ' The rhombus is drawn around the centre of PictureBox1, 1 cm = 10 * LatoMinimo pixels.
    <Fact>
    Public Sub RomboDisegnatoInScala()
        Menu("MnuEs1")
        Dim Immagine = Controllo("PictureBox1")
        ' One centimetre is ten times Height \ 120 pixels: a height of 360 gives 3 * 10 = 30
        ' pixels.
        Dim Centimetro = (Immagine.Height \ 120) * 10
        Dim O As New Point(Immagine.Width \ 2, Immagine.Height \ 2)
        ' AC is drawn vertically and BD horizontally, so A is at the top and B on the right.
        Dim MezzaAC = CInt(Dati()("AC") * Centimetro / 2), MezzaBD = CInt(Dati()("BD") * Centimetro / 2)
        Dim Disegno As New Bitmap(Immagine.Width, Immagine.Height)
        Immagine.DrawToBitmap(Disegno, New Rectangle(0, 0, Immagine.Width, Immagine.Height))
        ' the midpoints of AB, BC, CD and DA
        For Each Punto In {New Point(O.X + MezzaBD \ 2, O.Y - MezzaAC \ 2), New Point(O.X + MezzaBD \ 2, O.Y + MezzaAC \ 2),
                           New Point(O.X - MezzaBD \ 2, O.Y + MezzaAC \ 2), New Point(O.X - MezzaBD \ 2, O.Y - MezzaAC \ 2)}
            Assert.Equal(Color.Black.ToArgb(), Disegno.GetPixel(Punto.X, Punto.Y).ToArgb())
        Next
        ' Six pixels past the right vertex stays unpainted, so the drawing keeps to the scale.
        Assert.NotEqual(Color.Black.ToArgb(), Disegno.GetPixel(O.X + MezzaBD + 6, O.Y).ToArgb())
    End Sub

    <Fact>
    Public Sub CartaMillimetrataSpentaEAccesa()
        Dim Immagine = CType(Controllo("PictureBox1"), PictureBox)
        ' the first red centimetre line, between two vertical millimetre lines
        Dim Punto As New Point((Immagine.Height \ 120) * 3 \ 2, (Immagine.Height \ 120) * 2)
        Menu("CartaMillimetrataToolStripMenuItem")
        Assert.Equal(Color.Red.ToArgb(), CType(Immagine.Image, Bitmap).GetPixel(Punto.X, Punto.Y).ToArgb())
        Menu("CartaMillimetrataToolStripMenuItem")
        ' The second click turns the paper off, leaving the pixel fully transparent, whose ARGB
        ' value is 0.
        Assert.Equal(0, CType(Immagine.Image, Bitmap).GetPixel(Punto.X, Punto.Y).ToArgb())
    End Sub

    <Fact>
    Public Sub InformazioniApreLaFinestra()
        Menu("AboutToolStripMenuItem")
        ' Single also checks that exactly one open window holds the information label.
        Dim Finestra = Application.OpenForms.Cast(Of Form).Single(Function(F) F.Controls.Find("LabelInformazioni", True).Any())
        Assert.Equal("Rombo - 1" & vbCrLf & "ver. 1.0", Finestra.Controls.Find("LabelInformazioni", True)(0).Text)
    End Sub

    ' The command line of a process, empty once the process has ended.
    Private Shared Function RigaDiComando(P As Process) As String
        Try
            ' /proc/<id>/cmdline is the Linux process list; its arguments are separated by NUL
            ' bytes, which Contains ignores.
            Return IO.File.ReadAllText("/proc/" & P.Id & "/cmdline")
        Catch ex As IO.IOException
            Return ""
        End Try
    End Function

    <Fact>
    Public Sub CalcolatriceAvviata()
        ' Ids taken before the click, so only a process started by the click can match.
        Dim Prima = Process.GetProcesses().Select(Function(P) P.Id).ToList()
        Esercizio.ButtonCalc.PerformClick()
        Dim Calcolatrice As Process = Nothing
        ' Polls up to 50 times, 100 ms apart, about five seconds in all.
        For Tentativo = 1 To 50
            Calcolatrice = Process.GetProcesses().FirstOrDefault(Function(P) Not Prima.Contains(P.Id) AndAlso RigaDiComando(P).Contains("calcolatrice.exe"))
            If Calcolatrice IsNot Nothing Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.NotNull(Calcolatrice)
        ' WaitForExit returning False means the calculator is still running two seconds later; it
        ' is then killed.
        Assert.False(Calcolatrice.WaitForExit(2000))
        Process.GetProcessById(Calcolatrice.Id).Kill()
    End Sub

    ' The archive folder of the exports, pointed at a new temporary folder.
    Private Function CartellaArchivio() As String
        Dim Cartella = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        ' TrovaCartellaArchivio joins NomeArea to the Documents folder; since this path is
        ' absolute, Path.Combine returns it unchanged, and the backslash becomes the system
        ' separator there.
        LibIvana.clsGestioneCartelle.NomeArea = Cartella & "\"
        Return IO.Path.Combine(Cartella, "Rombo")
    End Function

    <Fact>
    Public Sub SalvaPDFDegliEserciziCompletati()
        Dim Archivio = CartellaArchivio()
        Dim Errata = (Soluzione() + 5).ToString("0.##"), Esatta = Soluzione().ToString("0.##")
        Rispondi(Errata)
        Rispondi(Esatta)
        Menu("SalvaPDFToolStripMenuItem")
        ' pdftotext with "-" writes the PDF text to standard output; Single requires exactly one
        ' PDF in the archive.
        Dim Lettore = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & IO.Directory.GetFiles(Archivio, "Rombo *.pdf").Single() & """ -") With {
                                    .UseShellExecute = False, .RedirectStandardOutput = True})
        Dim Testo = Lettore.StandardOutput.ReadToEnd()
        Lettore.WaitForExit()
        ' The wrong answer is followed by a space and "Errato", while the right one has no such
        ' mark.
        For Each Atteso In {Date.Today.ToShortDateString(), "Rombo", "Trova il perimetro", "2p = cm " & Errata & " ", "Errato", "2p = cm " & Esatta}
            Assert.Contains(Atteso, Testo)
        Next
        ' The PDF export writes its .fodt outside the archive, so only the PDF is left there.
        Assert.Empty(IO.Directory.GetFiles(Archivio, "*.fodt"))
    End Sub

    <Fact>
    Public Sub ApriFoglioOpenOfficeConLaTabella()
        Dim Archivio = CartellaArchivio()
        Dim Esatta = Soluzione().ToString("0.##")
        Rispondi(Esatta)
        Menu("ApriFoglioOpenOfficeToolStripMenuItem")
        Dim Documento = IO.Directory.GetFiles(Archivio, "Rombo *.fodt").Single()
        Dim Tabella As XNamespace = "urn:oasis:names:tc:opendocument:xmlns:table:1.0"
        Dim Celle = XDocument.Load(Documento).Descendants(Tabella + "table-row").First().Elements(Tabella + "table-cell").Select(Function(C) C.Value).ToList()
        Assert.EndsWith("Trova il perimetro", Celle(0))
        ' After the question, the row holds the pupil's answer and one empty cell.
        Assert.Equal({"2p = cm " & Esatta, ""}, Celle.Skip(1))
        ' OpenOffice, started on the document, ended by its ids
        Dim OpenOffice As New List(Of Process)
        ' Polls up to ten seconds for processes whose command line names the document, stopping
        ' once soffice.bin is among them.
        For Tentativo = 1 To 100
            Dim Righe = Process.GetProcesses().ToDictionary(Function(P) P, AddressOf RigaDiComando)
            OpenOffice = Righe.Keys.Where(Function(P) Righe(P).Contains(Documento)).ToList()
            If OpenOffice.Any(Function(P) Righe(P).Contains("soffice.bin")) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.NotEmpty(OpenOffice)
        ' Only the processes still running are killed; Kill on an ended one would throw.
        OpenOffice.Where(Function(P) Not P.HasExited).ToList().ForEach(Sub(P) P.Kill())
    End Sub

    <Fact>
    Public Sub SenzaOpenOfficeSoloIlMessaggio()
        Dim Archivio = CartellaArchivio()
        Dim Percorsi = Environment.GetEnvironmentVariable("PATH")
        Dim Messaggio As String = Nothing
        ' The message box blocks inside Menu; this timer still ticks in its modal loop, finds the
        ' window by its title and closes it.
        Dim Orologio As New Timer With {.Interval = 200}
        AddHandler Orologio.Tick, Sub()
                                      Dim Finestra = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(F) F.Text = "Azione annullata")
                                      If Finestra IsNot Nothing Then Messaggio = Finestra.Text : Finestra.Close()
                                  End Sub
        ' PATH is set to the archive folder, which holds no soffice, so the search of PATH finds
        ' no program.
        Environment.SetEnvironmentVariable("PATH", Archivio)
        Orologio.Start()
        Try
            Menu("SalvaPDFToolStripMenuItem")
        Finally
            Orologio.Stop()
            ' Finally restores PATH even when Menu throws, so later tests still find their
            ' programs.
            Environment.SetEnvironmentVariable("PATH", Percorsi)
        End Try
        Assert.Equal("Azione annullata", Messaggio)
        ' Nothing may have been written into the archive.
        Assert.False(IO.Directory.Exists(Archivio) AndAlso IO.Directory.EnumerateFileSystemEntries(Archivio).Any())
    End Sub

    <Fact>
    Public Sub BlocklySoloDopoLInizioDellEsercizio()
        Dim Clic = GetType(Button).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Using NonMostrato As New Rombo1.FormEs01
            ' Clicking on a form that was never shown must not open the browser.
            Clic.Invoke(NonMostrato.ButtonBlockly, {EventArgs.Empty})
        End Using
        Assert.Empty(Application.OpenForms.OfType(Of Rombo1.FormBrowser))
        Esercizio.ButtonBlockly.PerformClick()
        Assert.Single(Application.OpenForms.OfType(Of Rombo1.FormBrowser))
        ' The Blockly page and its scripts must sit next to the test assembly, where the program
        ' looks for them.
        For Each Pagina In {"index.html", "blockly.min.js", "it.js", "media/sprites.svg"}
            Assert.True(IO.File.Exists(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "blockly", Pagina)), Pagina)
        Next
    End Sub
End Class
