Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents LabelReport As System.Windows.Forms.Label

    ' Accende le proprietà per la gestione della procedura
    Private components As System.ComponentModel.IContainer

    ' Con metodo Dispose è possibile liberare le risorse usate
    ' dalla finestra
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' NOTA: la procedura che segue è richiesta
    ' da Progettazione Windows Form
    ' Può essere modificata in Progettazione Windows Form.  
    ' Non modificarla nell'editor del codice.
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn7 As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents btn8 As System.Windows.Forms.Button
    Friend WithEvents btn6 As System.Windows.Forms.Button
    Friend WithEvents btn0 As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btn9 As System.Windows.Forms.Button
    Friend WithEvents btnSqrt As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnMinus As System.Windows.Forms.Button
    Friend WithEvents btnDivide As System.Windows.Forms.Button
    Friend WithEvents btnEqual As System.Windows.Forms.Button
    Friend WithEvents btnTimes As System.Windows.Forms.Button
    Friend WithEvents btnPoint As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents lblDisplay As System.Windows.Forms.Label
    Friend WithEvents txtHiden As System.Windows.Forms.TextBox

    ' l'uso del metodo Protected può comportare modifiche al 
    ' codice sorgente, ma è possibile modificarlo usando 
    ' l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.btnSqrt = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btnPoint = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btn7 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btn8 = New System.Windows.Forms.Button()
        Me.btn6 = New System.Windows.Forms.Button()
        Me.btn9 = New System.Windows.Forms.Button()
        Me.btnMinus = New System.Windows.Forms.Button()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.btnDivide = New System.Windows.Forms.Button()
        Me.btnEqual = New System.Windows.Forms.Button()
        Me.btnTimes = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.lblDisplay = New System.Windows.Forms.Label()
        Me.txtHiden = New System.Windows.Forms.TextBox()
        Me.LabelReport = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnSqrt
        '
        Me.btnSqrt.Font = New System.Drawing.Font("Verdana", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSqrt.Location = New System.Drawing.Point(303, 62)
        Me.btnSqrt.Name = "btnSqrt"
        Me.btnSqrt.Size = New System.Drawing.Size(53, 48)
        Me.btnSqrt.TabIndex = 1
        Me.btnSqrt.TabStop = False
        Me.btnSqrt.Text = "√"
        '
        'btn3
        '
        Me.btn3.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.Location = New System.Drawing.Point(303, 224)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(53, 48)
        Me.btn3.TabIndex = 4
        Me.btn3.TabStop = False
        Me.btn3.Text = "3"
        '
        'btnPoint
        '
        Me.btnPoint.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPoint.Location = New System.Drawing.Point(185, 278)
        Me.btnPoint.Name = "btnPoint"
        Me.btnPoint.Size = New System.Drawing.Size(53, 48)
        Me.btnPoint.TabIndex = 5
        Me.btnPoint.TabStop = False
        Me.btnPoint.Text = ","
        '
        'btnAdd
        '
        Me.btnAdd.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Location = New System.Drawing.Point(362, 62)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(53, 48)
        Me.btnAdd.TabIndex = 7
        Me.btnAdd.TabStop = False
        Me.btnAdd.Text = "+"
        '
        'btn7
        '
        Me.btn7.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn7.Location = New System.Drawing.Point(185, 116)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(53, 48)
        Me.btn7.TabIndex = 8
        Me.btn7.TabStop = False
        Me.btn7.Text = "7"
        '
        'btn4
        '
        Me.btn4.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.Location = New System.Drawing.Point(185, 170)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(53, 48)
        Me.btn4.TabIndex = 9
        Me.btn4.TabStop = False
        Me.btn4.Text = "4"
        '
        'btn2
        '
        Me.btn2.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.Location = New System.Drawing.Point(244, 224)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(53, 48)
        Me.btn2.TabIndex = 10
        Me.btn2.TabStop = False
        Me.btn2.Text = "2"
        '
        'btn5
        '
        Me.btn5.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.Location = New System.Drawing.Point(244, 170)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(53, 48)
        Me.btn5.TabIndex = 12
        Me.btn5.TabStop = False
        Me.btn5.Text = "5"
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Wingdings", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btnBack.Location = New System.Drawing.Point(244, 62)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(53, 48)
        Me.btnBack.TabIndex = 13
        Me.btnBack.TabStop = False
        Me.btnBack.Text = ChrW(&HF0DB)
        '
        'btn8
        '
        Me.btn8.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn8.Location = New System.Drawing.Point(244, 116)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(53, 48)
        Me.btn8.TabIndex = 14
        Me.btn8.TabStop = False
        Me.btn8.Text = "8"
        '
        'btn6
        '
        Me.btn6.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn6.Location = New System.Drawing.Point(303, 170)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(53, 48)
        Me.btn6.TabIndex = 15
        Me.btn6.TabStop = False
        Me.btn6.Text = "6"
        '
        'btn9
        '
        Me.btn9.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn9.Location = New System.Drawing.Point(303, 116)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(53, 48)
        Me.btn9.TabIndex = 16
        Me.btn9.TabStop = False
        Me.btn9.Text = "9"
        '
        'btnMinus
        '
        Me.btnMinus.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMinus.Location = New System.Drawing.Point(362, 116)
        Me.btnMinus.Name = "btnMinus"
        Me.btnMinus.Size = New System.Drawing.Size(53, 48)
        Me.btnMinus.TabIndex = 17
        Me.btnMinus.TabStop = False
        Me.btnMinus.Text = "__"
        Me.btnMinus.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btn0
        '
        Me.btn0.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.Location = New System.Drawing.Point(244, 278)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(53, 48)
        Me.btn0.TabIndex = 19
        Me.btn0.TabStop = False
        Me.btn0.Text = "0"
        '
        'btn1
        '
        Me.btn1.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.Location = New System.Drawing.Point(185, 224)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(53, 48)
        Me.btn1.TabIndex = 20
        Me.btn1.TabStop = False
        Me.btn1.Text = "1"
        '
        'btnDivide
        '
        Me.btnDivide.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDivide.Location = New System.Drawing.Point(362, 224)
        Me.btnDivide.Name = "btnDivide"
        Me.btnDivide.Size = New System.Drawing.Size(53, 48)
        Me.btnDivide.TabIndex = 22
        Me.btnDivide.TabStop = False
        Me.btnDivide.Text = "÷"
        '
        'btnEqual
        '
        Me.btnEqual.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEqual.Location = New System.Drawing.Point(362, 278)
        Me.btnEqual.Name = "btnEqual"
        Me.btnEqual.Size = New System.Drawing.Size(53, 48)
        Me.btnEqual.TabIndex = 23
        Me.btnEqual.TabStop = False
        Me.btnEqual.Text = "="
        '
        'btnTimes
        '
        Me.btnTimes.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTimes.Location = New System.Drawing.Point(362, 170)
        Me.btnTimes.Name = "btnTimes"
        Me.btnTimes.Size = New System.Drawing.Size(53, 48)
        Me.btnTimes.TabIndex = 24
        Me.btnTimes.TabStop = False
        Me.btnTimes.Text = "X"
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("Wingdings", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btnClear.Location = New System.Drawing.Point(185, 62)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(53, 48)
        Me.btnClear.TabIndex = 25
        Me.btnClear.TabStop = False
        Me.btnClear.Text = ChrW(&HF0FD)
        '
        'lblDisplay
        '
        Me.lblDisplay.BackColor = System.Drawing.Color.White
        Me.lblDisplay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDisplay.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDisplay.Location = New System.Drawing.Point(185, 9)
        Me.lblDisplay.Name = "lblDisplay"
        Me.lblDisplay.Size = New System.Drawing.Size(247, 40)
        Me.lblDisplay.TabIndex = 27
        Me.lblDisplay.Text = "0"
        Me.lblDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHiden
        '
        Me.txtHiden.Location = New System.Drawing.Point(79, 12)
        Me.txtHiden.Name = "txtHiden"
        Me.txtHiden.Size = New System.Drawing.Size(100, 27)
        Me.txtHiden.TabIndex = 28
        '
        'LabelReport
        '
        Me.LabelReport.BackColor = System.Drawing.Color.White
        Me.LabelReport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelReport.Location = New System.Drawing.Point(5, 9)
        Me.LabelReport.Name = "LabelReport"
        Me.LabelReport.Size = New System.Drawing.Size(174, 327)
        Me.LabelReport.TabIndex = 29
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(9, 20)
        Me.ClientSize = New System.Drawing.Size(444, 345)
        Me.Controls.Add(Me.LabelReport)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnTimes)
        Me.Controls.Add(Me.btnEqual)
        Me.Controls.Add(Me.btnDivide)
        Me.Controls.Add(Me.btn1)
        Me.Controls.Add(Me.btn0)
        Me.Controls.Add(Me.btnMinus)
        Me.Controls.Add(Me.btn9)
        Me.Controls.Add(Me.btn6)
        Me.Controls.Add(Me.btn8)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btn5)
        Me.Controls.Add(Me.btn2)
        Me.Controls.Add(Me.btn4)
        Me.Controls.Add(Me.btn7)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnPoint)
        Me.Controls.Add(Me.btn3)
        Me.Controls.Add(Me.btnSqrt)
        Me.Controls.Add(Me.lblDisplay)
        Me.Controls.Add(Me.txtHiden)
        Me.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
