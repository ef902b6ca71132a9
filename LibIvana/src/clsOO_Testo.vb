''' <summary>
''' Un documento di testo di OpenOffice, scritto in XML piatto (.fodt), che OpenOffice e
''' LibreOffice aprono e convertono in PDF.
''' </summary>
Public Class clsOO_Testo
    ''' <summary>
    ''' Builds an OpenDocument text in memory as XML and writes it as a flat .fodt, which is then
    ''' either opened in soffice or converted to PDF. The document, its title, the current table and
    ''' the temporary folder are shared fields, so only one document exists at a time.
    ''' CreaNuovoDocumento or CreaDocumentoNascosto must come first; the cell and column methods
    ''' only work after InserisciTabella, SalvaPDF needs the temporary folder made by
    ''' CreaDocumentoNascosto, and ChiudiDocumento clears everything and deletes that folder. The
    ''' namespaces here match the prefixes declared in the XML literal.
    ''' </summary>
    Private Shared ReadOnly Office As XNamespace = "urn:oasis:names:tc:opendocument:xmlns:office:1.0"
    Private Shared ReadOnly Stile As XNamespace = "urn:oasis:names:tc:opendocument:xmlns:style:1.0"
    Private Shared ReadOnly Testo As XNamespace = "urn:oasis:names:tc:opendocument:xmlns:text:1.0"
    Private Shared ReadOnly Tabella As XNamespace = "urn:oasis:names:tc:opendocument:xmlns:table:1.0"
    Private Shared ReadOnly FO As XNamespace = "urn:oasis:names:tc:opendocument:xmlns:xsl-fo-compatible:1.0"

    Private Shared Documento As XElement
    Private Shared Titolo As String
    ''' <summary>
    ''' The last table added; the cell and column methods only reach this one.
    ''' </summary>
    Private Shared TabellaDati As XElement
    'cartella dei file temporanei del documento nascosto
    Private Shared CartellaTemporanea As String

    ''' <summary>
    ''' Il programma soffice: sul PATH o, in Windows, in una cartella di OpenOffice o LibreOffice.
    ''' </summary>
    Private Shared Function TrovaOpenOffice() As String
        ' PATH entries come first, so a soffice on the PATH wins over the Program Files folders.
        Dim Cartelle As New List(Of String)(Environment.GetEnvironmentVariable("PATH").Split(Path.PathSeparator))
        For Each Programmi In {Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles), Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)}
            ' GetFolderPath returns an empty string where the folder has no meaning, as on Linux,
            ' and that one is skipped.
            If Programmi <> "" Then
                For Each Cartella In Directory.GetDirectories(Programmi, "*Office*")
                    Cartelle.Add(Path.Combine(Cartella, "program"))
                Next
            End If
        Next
        For Each Cartella In Cartelle
            ' Both names are tried, so the same search works on Linux and Windows; with no match
            ' the result is Nothing.
            For Each Nome In {"soffice", "soffice.exe"}
                If File.Exists(Path.Combine(Cartella, Nome)) Then Return Path.Combine(Cartella, Nome)
            Next
        Next
        Return Nothing
    End Function

    Public Shared Function ControllaPresenzaOpenOffice() As Boolean
        Return TrovaOpenOffice() IsNot Nothing
    End Function

    Public Shared Sub CreaNuovoDocumento()
        ' "Documento" names the file if InserisciTitolo is never called.
        Titolo = "Documento"
        TabellaDati = Nothing
        ' Every table cell refers to the "Cella" style declared here, which gives it a black
        ' border.
        Documento = <office:document
                        xmlns:office="urn:oasis:names:tc:opendocument:xmlns:office:1.0"
                        xmlns:style="urn:oasis:names:tc:opendocument:xmlns:style:1.0"
                        xmlns:text="urn:oasis:names:tc:opendocument:xmlns:text:1.0"
                        xmlns:table="urn:oasis:names:tc:opendocument:xmlns:table:1.0"
                        xmlns:fo="urn:oasis:names:tc:opendocument:xmlns:xsl-fo-compatible:1.0"
                        office:version="1.2" office:mimetype="application/vnd.oasis.opendocument.text">
                        <office:automatic-styles>
                            <style:style style:name="Cella" style:family="table-cell">
                                <style:table-cell-properties fo:border="0.5pt solid #000000" fo:padding="0.1cm"/>
                            </style:style>
                        </office:automatic-styles>
                        <office:body><office:text/></office:body>
                    </office:document>
    End Sub

    ''' <summary>
    ''' Come CreaNuovoDocumento, ma il documento non si mostra: si salva solo in PDF.
    ''' </summary>
    Public Shared Sub CreaDocumentoNascosto()
        CreaNuovoDocumento()
        ' A random folder of its own, so the hidden .fodt and the conversion profile stay out of
        ' the archive.
        CartellaTemporanea = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(CartellaTemporanea)
    End Sub

    Private Shared Function Corpo() As XElement
        Return Documento.Element(Office + "body").Element(Office + "text")
    End Function

    ''' <summary>
    ''' Un paragrafo con il testo; gli a capo del testo restano a capo.
    ''' </summary>
    Private Shared Function Paragrafo(ByVal Nome As XName, ByVal MioTesto As String) As XElement
        Dim P As New XElement(Nome)
        ' CRLF is listed before CR and LF so that it counts as one break: "a" CRLF "b" gives two
        ' lines and one line-break; None keeps empty lines.
        Dim Righe = MioTesto.Split({vbCrLf, vbCr, vbLf}, StringSplitOptions.None)
        For I = 0 To Righe.Length - 1
            If I > 0 Then P.Add(New XElement(Testo + "line-break"))
            P.Add(Righe(I))
        Next
        Return P
    End Function

    Public Shared Sub InserisciData()
        Corpo.Add(Paragrafo(Testo + "p", Date.Today.ToShortDateString()))
    End Sub

    Public Shared Sub InserisciTitolo(ByVal MioTitolo As String)
        Titolo = MioTitolo
        Dim H = Paragrafo(Testo + "h", MioTitolo)
        H.SetAttributeValue(Testo + "outline-level", 1)
        Corpo.Add(H)
    End Sub

    Public Shared Sub InserisciTabella(ByVal Colonne As Integer, ByVal Righe As Integer)
        ' A new table replaces the reference to the previous one, which stays in the body but can
        ' no longer be filled.
        TabellaDati = New XElement(Tabella + "table", New XAttribute(Tabella + "name", "Tabella1"))
        For C = 1 To Colonne
            TabellaDati.Add(New XElement(Tabella + "table-column"))
        Next
        For R = 1 To Righe
            Dim Riga As New XElement(Tabella + "table-row")
            For C = 1 To Colonne
                ' Each cell starts with an empty paragraph, which InserisciTestoNellaCella later
                ' replaces.
                Riga.Add(New XElement(Tabella + "table-cell", New XAttribute(Tabella + "style-name", "Cella"),
                                      New XAttribute(Office + "value-type", "string"), New XElement(Testo + "p")))
            Next
            TabellaDati.Add(Riga)
        Next
        Corpo.Add(TabellaDati)
    End Sub

    ''' <summary>
    ''' Colonna e riga come le conta OpenOffice: colonna 1 è A, riga 1 è la prima.
    ''' </summary>
    Public Shared Sub InserisciTestoNellaCella(ByVal Colonna As Integer, ByVal Riga As Integer, ByVal MioTesto As String, ByVal Dimensione As Single)
        ' One paragraph style per size, such as "Testo12" for 12, added only the first time that
        ' size is used.
        Dim NomeStile = "Testo" & Dimensione
        Dim Stili = Documento.Element(Office + "automatic-styles")
        If Not Stili.Elements().Any(Function(S) S.Attribute(Stile + "name").Value = NomeStile) Then
            Stili.Add(New XElement(Stile + "style", New XAttribute(Stile + "name", NomeStile), New XAttribute(Stile + "family", "paragraph"),
                                   New XElement(Stile + "text-properties", New XAttribute(FO + "font-size", Dimensione & "pt"))))
        End If
        Dim P = Paragrafo(Testo + "p", MioTesto)
        P.SetAttributeValue(Testo + "style-name", NomeStile)
        ' Column and row are 1-based, so (1, 1) is the first cell; values outside the table throw.
        TabellaDati.Elements(Tabella + "table-row")(Riga - 1).Elements(Tabella + "table-cell")(Colonna - 1).ReplaceNodes(P)
    End Sub

    ''' <summary>
    ''' Larghezze delle colonne in proporzione alla riga più lunga di ciascuna, su 17 cm.
    ''' </summary>
    Public Shared Sub DimensionaAutomaticamenteColonne()
        Dim Colonne = TabellaDati.Elements(Tabella + "table-column").ToList()
        Dim Lunghezze(Colonne.Count - 1) As Integer
        For Each Riga In TabellaDati.Elements(Tabella + "table-row")
            Dim Celle = Riga.Elements(Tabella + "table-cell").ToList()
            For C = 0 To Colonne.Count - 1
                For Each P In Celle(C).Elements(Testo + "p")
                    ' Only text nodes are measured, so line breaks split the text and the longest
                    ' line of a cell counts.
                    For Each Parte In P.Nodes().OfType(Of XText)()
                        Lunghezze(C) = Math.Max(Lunghezze(C), Parte.Value.Length)
                    Next
                Next
            Next
        Next
        ' At least 1, so a table with no text does not divide by zero.
        Dim Totale = Math.Max(1, Lunghezze.Sum())
        Dim Stili = Documento.Element(Office + "automatic-styles")
        For C = 0 To Colonne.Count - 1
            Dim NomeStile = "Colonna" & (C + 1)
            ' Lengths 30 and 10 give 17 * 30 / 40 = 12.75 cm and 4.25 cm; an empty column counts
            ' as 1, and the invariant culture writes a dot.
            Dim Larghezza = (17 * Math.Max(1, Lunghezze(C)) / Totale).ToString("0.00", Globalization.CultureInfo.InvariantCulture)
            Stili.Add(New XElement(Stile + "style", New XAttribute(Stile + "name", NomeStile), New XAttribute(Stile + "family", "table-column"),
                                   New XElement(Stile + "table-column-properties", New XAttribute(Stile + "column-width", Larghezza & "cm"))))
            Colonne(C).SetAttributeValue(Tabella + "style-name", NomeStile)
        Next
    End Sub

    ''' <summary>
    ''' Scrive il documento nella cartella indicata, con il titolo e l'ora nel nome.
    ''' </summary>
    Private Shared Function Scrivi(ByVal Cartella As String) As String
        ' The time in the name uses dots, since a colon is not allowed in Windows file names.
        Dim NomeFile = Path.Combine(Cartella, Titolo & " " & Now.ToString("yyyy-MM-dd HH.mm.ss") & ".fodt")
        Documento.Save(NomeFile)
        Return NomeFile
    End Function

    ''' <summary>
    ''' Salva il documento nella cartella archivio e lo apre in OpenOffice.
    ''' </summary>
    Public Shared Sub SalvaDocumento()
        Dim NomeFile = Scrivi(clsGestioneCartelle.TrovaCartellaArchivio())
        ' The path is quoted so spaces survive; the program does not wait for soffice.
        Process.Start(New ProcessStartInfo(TrovaOpenOffice(), """" & NomeFile & """") With {.UseShellExecute = False})
    End Sub

    ''' <summary>
    ''' Salva il PDF del documento nella cartella archivio e aspetta che sia scritto.
    ''' </summary>
    Public Shared Sub SalvaPDF()
        Dim NomeFile = Scrivi(CartellaTemporanea)
        'un profilo a parte, perché un OpenOffice già aperto non prenda per sé la conversione
        Dim Profilo = New Uri(Path.Combine(CartellaTemporanea, "profilo")).AbsoluteUri
        Dim Argomenti = "-env:UserInstallation=" & Profilo & " --headless --convert-to pdf --outdir """ &
                        clsGestioneCartelle.TrovaCartellaArchivio() & """ """ & NomeFile & """"
        ' The PDF takes the .fodt's name and lands in the archive; waiting means the file is
        ' complete when SalvaPDF returns.
        Using Conversione = Process.Start(New ProcessStartInfo(TrovaOpenOffice(), Argomenti) With {.UseShellExecute = False})
            Conversione.WaitForExit()
        End Using
    End Sub

    Public Shared Sub ChiudiDocumento()
        Documento = Nothing
        TabellaDati = Nothing
        ' Removes the hidden .fodt and the conversion profile together with the folder.
        If CartellaTemporanea IsNot Nothing Then Directory.Delete(CartellaTemporanea, True)
        CartellaTemporanea = Nothing
    End Sub
End Class
