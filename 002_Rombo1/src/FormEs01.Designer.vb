<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEs01
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ExtendedBackgroundProperties1 As FengariSystem.Windows.Forms.ExtendedBackgroundProperties = New FengariSystem.Windows.Forms.ExtendedBackgroundProperties()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEs01))
        Me.WinFormResizer1 = New FengariSystem.Windows.Forms.WinFormResizer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.ImpostazioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CartaMillimetrataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EserciziToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEs1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEs2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEs3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuEs4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEs5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEs6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EserciziCompletatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApriFoglioOpenOfficeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformazioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEsci = New System.Windows.Forms.ToolStripMenuItem()
        Me.PulsanteAvanti = New System.Windows.Forms.Button()
        Me.PulsanteConferma = New System.Windows.Forms.Button()
        Me.TextBoxNumero = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonCalc = New System.Windows.Forms.Button()
        Me.ButtonBlockly = New System.Windows.Forms.Button()
        Me.ButtonNotepad = New System.Windows.Forms.Button()
        Me.CtrlEsattiErratiVerticale1 = New LibIvana.ctrlEsattiErratiVerticale()
        CType(Me.WinFormResizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'WinFormResizer1
        '
        Me.WinFormResizer1.Name = "WinFormResizer1"
        Me.WinFormResizer1.ReferenceDpi = 120
        Me.WinFormResizer1.ReferenceHeight = 900
        Me.WinFormResizer1.ReferenceWidth = 1440
        Me.WinFormResizer1.SaveTargetBounds = False
        Me.WinFormResizer1.Target = Me
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        ExtendedBackgroundProperties1.ImageLayoutStyle = CType(64, FengariSystem.Windows.Forms.ImageLayoutStyles)
        Me.WinFormResizer1.SetExtendedBackground(Me.PictureBox1, ExtendedBackgroundProperties1)
        Me.PictureBox1.Location = New System.Drawing.Point(4, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(706, 681)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 104
        Me.PictureBox1.TabStop = False
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImpostazioniToolStripMenuItem, Me.EserciziToolStripMenuItem, Me.EserciziCompletatiToolStripMenuItem, Me.InformazioniToolStripMenuItem, Me.mnuEsci})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(960, 24)
        Me.MainMenu1.TabIndex = 17
        '
        'ImpostazioniToolStripMenuItem
        '
        Me.ImpostazioniToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CartaMillimetrataToolStripMenuItem})
        Me.ImpostazioniToolStripMenuItem.Name = "ImpostazioniToolStripMenuItem"
        Me.ImpostazioniToolStripMenuItem.Size = New System.Drawing.Size(87, 20)
        Me.ImpostazioniToolStripMenuItem.Text = "Impostazioni"
        '
        'CartaMillimetrataToolStripMenuItem
        '
        Me.CartaMillimetrataToolStripMenuItem.Name = "CartaMillimetrataToolStripMenuItem"
        Me.CartaMillimetrataToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.CartaMillimetrataToolStripMenuItem.Text = "Carta millimetrata"
        '
        'EserciziToolStripMenuItem
        '
        Me.EserciziToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuEs1, Me.MnuEs2, Me.MnuEs3, Me.ToolStripSeparator1, Me.MnuEs4, Me.MnuEs5, Me.MnuEs6})
        Me.EserciziToolStripMenuItem.Name = "EserciziToolStripMenuItem"
        Me.EserciziToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.EserciziToolStripMenuItem.Text = "Esercizi"
        '
        'MnuEs1
        '
        Me.MnuEs1.Name = "MnuEs1"
        Me.MnuEs1.Size = New System.Drawing.Size(373, 22)
        Me.MnuEs1.Text = "Trova il perimetro"
        '
        'MnuEs2
        '
        Me.MnuEs2.Name = "MnuEs2"
        Me.MnuEs2.Size = New System.Drawing.Size(373, 22)
        Me.MnuEs2.Text = "Trova l'area"
        '
        'MnuEs3
        '
        Me.MnuEs3.Name = "MnuEs3"
        Me.MnuEs3.Size = New System.Drawing.Size(373, 22)
        Me.MnuEs3.Text = "Trova il perimetro o l'area"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(370, 6)
        '
        'MnuEs4
        '
        Me.MnuEs4.Name = "MnuEs4"
        Me.MnuEs4.Size = New System.Drawing.Size(373, 22)
        Me.MnuEs4.Text = "Conoscendo il perimetro, trova il lato"
        '
        'MnuEs5
        '
        Me.MnuEs5.Name = "MnuEs5"
        Me.MnuEs5.Size = New System.Drawing.Size(373, 22)
        Me.MnuEs5.Text = "Conoscendo area e una diagonale, trova l'altra diagonale"
        '
        'MnuEs6
        '
        Me.MnuEs6.Name = "MnuEs6"
        Me.MnuEs6.Size = New System.Drawing.Size(373, 22)
        Me.MnuEs6.Text = "Varie"
        '
        'EserciziCompletatiToolStripMenuItem
        '
        Me.EserciziCompletatiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ApriFoglioOpenOfficeToolStripMenuItem, Me.SalvaPDFToolStripMenuItem})
        Me.EserciziCompletatiToolStripMenuItem.Name = "EserciziCompletatiToolStripMenuItem"
        Me.EserciziCompletatiToolStripMenuItem.Size = New System.Drawing.Size(117, 20)
        Me.EserciziCompletatiToolStripMenuItem.Text = "E&sercizi completati"
        '
        'ApriFoglioOpenOfficeToolStripMenuItem
        '
        Me.ApriFoglioOpenOfficeToolStripMenuItem.Name = "ApriFoglioOpenOfficeToolStripMenuItem"
        Me.ApriFoglioOpenOfficeToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ApriFoglioOpenOfficeToolStripMenuItem.Text = "Apri foglio OpenOffice"
        '
        'SalvaPDFToolStripMenuItem
        '
        Me.SalvaPDFToolStripMenuItem.Name = "SalvaPDFToolStripMenuItem"
        Me.SalvaPDFToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.SalvaPDFToolStripMenuItem.Text = "Salva PDF"
        '
        'InformazioniToolStripMenuItem
        '
        Me.InformazioniToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.InformazioniToolStripMenuItem.Name = "InformazioniToolStripMenuItem"
        Me.InformazioniToolStripMenuItem.Size = New System.Drawing.Size(86, 20)
        Me.InformazioniToolStripMenuItem.Text = "Informazioni"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(105, 22)
        Me.AboutToolStripMenuItem.Text = "about"
        '
        'mnuEsci
        '
        Me.mnuEsci.Name = "mnuEsci"
        Me.mnuEsci.Size = New System.Drawing.Size(39, 20)
        Me.mnuEsci.Text = "&Esci"
        '
        'PulsanteAvanti
        '
        Me.PulsanteAvanti.BackColor = System.Drawing.Color.Transparent
        Me.PulsanteAvanti.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.PulsanteAvanti.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PulsanteAvanti.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PulsanteAvanti.Image = CType(resources.GetObject("PulsanteAvanti.Image"), System.Drawing.Image)
        Me.PulsanteAvanti.Location = New System.Drawing.Point(872, 611)
        Me.PulsanteAvanti.Name = "PulsanteAvanti"
        Me.PulsanteAvanti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PulsanteAvanti.Size = New System.Drawing.Size(65, 60)
        Me.PulsanteAvanti.TabIndex = 37
        Me.PulsanteAvanti.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PulsanteAvanti.UseVisualStyleBackColor = False
        '
        'PulsanteConferma
        '
        Me.PulsanteConferma.BackColor = System.Drawing.Color.Transparent
        Me.PulsanteConferma.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.PulsanteConferma.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PulsanteConferma.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PulsanteConferma.Image = CType(resources.GetObject("PulsanteConferma.Image"), System.Drawing.Image)
        Me.PulsanteConferma.Location = New System.Drawing.Point(800, 611)
        Me.PulsanteConferma.Name = "PulsanteConferma"
        Me.PulsanteConferma.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PulsanteConferma.Size = New System.Drawing.Size(65, 60)
        Me.PulsanteConferma.TabIndex = 100
        Me.PulsanteConferma.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PulsanteConferma.UseVisualStyleBackColor = False
        '
        'TextBoxNumero
        '
        Me.TextBoxNumero.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxNumero.Location = New System.Drawing.Point(814, 444)
        Me.TextBoxNumero.MaxLength = 5
        Me.TextBoxNumero.Name = "TextBoxNumero"
        Me.TextBoxNumero.Size = New System.Drawing.Size(123, 26)
        Me.TextBoxNumero.TabIndex = 101
        Me.TextBoxNumero.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(722, 199)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(216, 242)
        Me.Label1.TabIndex = 106
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(722, 444)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 25)
        Me.Label2.TabIndex = 107
        Me.Label2.Text = "m"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ButtonCalc
        '
        Me.ButtonCalc.BackColor = System.Drawing.Color.Transparent
        Me.ButtonCalc.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonCalc.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCalc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonCalc.Image = CType(resources.GetObject("ButtonCalc.Image"), System.Drawing.Image)
        Me.ButtonCalc.Location = New System.Drawing.Point(871, 512)
        Me.ButtonCalc.Name = "ButtonCalc"
        Me.ButtonCalc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonCalc.Size = New System.Drawing.Size(65, 60)
        Me.ButtonCalc.TabIndex = 108
        Me.ButtonCalc.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonCalc.UseVisualStyleBackColor = False
        '
        'ButtonBlockly
        '
        Me.ButtonBlockly.BackColor = System.Drawing.Color.Transparent
        Me.ButtonBlockly.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonBlockly.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBlockly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonBlockly.Image = CType(resources.GetObject("ButtonBlockly.Image"), System.Drawing.Image)
        Me.ButtonBlockly.Location = New System.Drawing.Point(729, 512)
        Me.ButtonBlockly.Name = "ButtonBlockly"
        Me.ButtonBlockly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonBlockly.Size = New System.Drawing.Size(65, 60)
        Me.ButtonBlockly.TabIndex = 112
        Me.ButtonBlockly.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonBlockly.UseVisualStyleBackColor = False
        '
        'ButtonNotepad
        '
        Me.ButtonNotepad.BackColor = System.Drawing.Color.Transparent
        Me.ButtonNotepad.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonNotepad.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonNotepad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonNotepad.Image = CType(resources.GetObject("ButtonNotepad.Image"), System.Drawing.Image)
        Me.ButtonNotepad.Location = New System.Drawing.Point(800, 512)
        Me.ButtonNotepad.Name = "ButtonNotepad"
        Me.ButtonNotepad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonNotepad.Size = New System.Drawing.Size(65, 60)
        Me.ButtonNotepad.TabIndex = 113
        Me.ButtonNotepad.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonNotepad.UseVisualStyleBackColor = False
        '
        'CtrlEsattiErratiVerticale1
        '
        Me.CtrlEsattiErratiVerticale1.BackColor = System.Drawing.Color.Transparent
        Me.CtrlEsattiErratiVerticale1.ColoreEtichette = System.Drawing.Color.Black
        Me.CtrlEsattiErratiVerticale1.DimensioneFont = 10
        Me.CtrlEsattiErratiVerticale1.Location = New System.Drawing.Point(783, 49)
        Me.CtrlEsattiErratiVerticale1.Margin = New System.Windows.Forms.Padding(2)
        Me.CtrlEsattiErratiVerticale1.Name = "CtrlEsattiErratiVerticale1"
        Me.CtrlEsattiErratiVerticale1.Size = New System.Drawing.Size(98, 122)
        Me.CtrlEsattiErratiVerticale1.StringaErrati = "Errati"
        Me.CtrlEsattiErratiVerticale1.StringaEsatti = "Esatti"
        Me.CtrlEsattiErratiVerticale1.TabIndex = 114
        '
        'FormEs01
        '
        Me.AllowDrop = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.BurlyWood
        Me.ClientSize = New System.Drawing.Size(960, 720)
        Me.Controls.Add(Me.CtrlEsattiErratiVerticale1)
        Me.Controls.Add(Me.ButtonNotepad)
        Me.Controls.Add(Me.ButtonBlockly)
        Me.Controls.Add(Me.ButtonCalc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TextBoxNumero)
        Me.Controls.Add(Me.PulsanteConferma)
        Me.Controls.Add(Me.PulsanteAvanti)
        Me.Controls.Add(Me.MainMenu1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "FormEs01"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.WinFormResizer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WinFormResizer1 As FengariSystem.Windows.Forms.WinFormResizer
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents EserciziCompletatiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApriFoglioOpenOfficeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEsci As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents PulsanteAvanti As System.Windows.Forms.Button
    Friend WithEvents SalvaPDFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents PulsanteConferma As System.Windows.Forms.Button
    Friend WithEvents TextBoxNumero As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ImpostazioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CartaMillimetrataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents ButtonCalc As System.Windows.Forms.Button
    Friend WithEvents InformazioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EserciziToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEs1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEs2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEs3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEs4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ButtonBlockly As System.Windows.Forms.Button
    Public WithEvents ButtonNotepad As System.Windows.Forms.Button
    Friend WithEvents CtrlEsattiErratiVerticale1 As LibIvana.ctrlEsattiErratiVerticale
    Friend WithEvents MnuEs5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuEs6 As System.Windows.Forms.ToolStripMenuItem

End Class
