<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test shows Form1 as the program does and uses it as a pupil would.
Public Class CalcolatriceTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own calculator, because xUnit builds a new instance of the class for
    ''' every test and disposes it afterwards.
    ''' </summary>
    Private ReadOnly Calc As New Calcolatrice.Form1

    Public Sub New()
        ' Showing the form and pumping messages lets Load and handle creation run before any
        ' control is looked up or clicked.
        Calc.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Calc.Dispose()
    End Sub

    Private Function Controllo(nome As String) As Control
        ' Find with True also searches nested containers; if no control has the name, index 0
        ' throws and the test fails.
        Return Calc.Controls.Find(nome, True)(0)
    End Function

    Private Sub Premi(ParamArray nomi() As String)
        For Each nome In nomi
            ' PerformClick raises Click as a mouse click would; the cast fails if the named
            ' control is not a Button.
            CType(Controllo(nome), Button).PerformClick()
        Next
    End Sub

    ' A key typed into txtHiden, which keeps the focus while the calculator is used.
    Private Sub Digita(tasti As String)
        Dim Casella = Controllo("txtHiden")
        ' OnKeyPress is protected, so reflection raises KeyPress on the box just as typing does.
        Dim OnKeyPress = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each Tasto In tasti
            ' Every character becomes its own key press, so vbCr in the string acts as Enter.
            OnKeyPress.Invoke(Casella, {New KeyPressEventArgs(Tasto)})
        Next
    End Sub

    Private ReadOnly Property Display As String
        Get
            Return Controllo("lblDisplay").Text
        End Get
    End Property

    <Fact>
    Public Sub OperazioniConcatenateSulNastro()
        Premi("btn2", "btnAdd", "btn3", "btnTimes")
        ' The pending 2 + 3 is worked out when the next operator arrives, so pressing x already
        ' shows 5.
        Assert.Equal("5", Display)
        Premi("btn4", "btnEqual")
        Assert.Equal("20", Display)
        ' The tape lists each operand with its operator on its own line, then the result after "=
        ' ".
        Assert.Equal("2 + " & vbCrLf & "3 x " & vbCrLf & "4 = " & vbCrLf & "20" & vbCrLf, Controllo("LabelReport").Text)
    End Sub

    <Fact>
    Public Sub VirgolaDecimale()
        Premi("btn1", "btn2", "btnPoint", "btn5", "btnAdd", "btn7", "btnEqual")
        ' 12.5 + 7 = 19.5, shown with a comma as the decimal separator.
        Assert.Equal("19,5", Display)
        ' A leading point gives "0,"; the second point in the same number is ignored, so the entry
        ' reads 0,25 and not 0,2,5.
        Premi("btnPoint", "btn2", "btnPoint", "btn5")
        Assert.Equal("0,25", Display)
        Premi("btnAdd", "btn1", "btnEqual")
        Assert.Equal("1,25", Display)
    End Sub

    ' A division by zero, or a number too long for a Double, shows "Errore"; the next entry
    ' starts a new calculation.
    <Fact>
    Public Sub ErrorePoiNuovoCalcolo()
        Premi("btn2", "btnDivide", "btn0", "btnEqual")
        Assert.Equal("Errore", Display)
        Premi("btn5")
        Assert.Equal("5", Display)
        Premi("btnAdd", "btn3", "btnEqual")
        Assert.Equal("8", Display)
        ' 400 nines exceed the range of a Double, so Enter gives Errore, just as the division by
        ' zero did.
        Digita(New String("9"c, 400) & vbCr)
        Assert.Equal("Errore", Display)
        Premi("btn5", "btnAdd", "btn3", "btnEqual")
        Assert.Equal("8", Display)
    End Sub

    <Fact>
    Public Sub RadiceQuadrata()
        Premi("btn2", "btnPoint", "btn2", "btn5", "btnSqrt")
        Assert.Equal("1,5", Display)
    End Sub

    <Fact>
    Public Sub CancellaCifraEAzzera()
        ' Back drops the last digit, and dropping the only digit leaves 0.
        Premi("btn1", "btn2", "btnBack")
        Assert.Equal("1", Display)
        Premi("btnBack")
        Assert.Equal("0", Display)
        ' Clear resets the display and empties the tape, even with an addition still pending.
        Premi("btn7", "btnAdd", "btnClear")
        Assert.Equal("0", Display)
        Assert.Equal("", Controllo("LabelReport").Text)
    End Sub

    <Fact>
    Public Sub Tastiera()
        ' Typed * and - act like the buttons: 6 * 7 is shown as 42 when - arrives.
        Digita("6*7-")
        Assert.Equal("42", Display)
        ' 42 - 2 = 40 on "/", 40 / 4 = 10 on "+", and 10 + 1.5 = 11.5 on Enter; a typed "."
        ' becomes the comma.
        Digita("2/4+1.5" & vbCr)
        Assert.Equal("11,5", Display)
    End Sub

    <Fact>
    Public Sub DopoUgualeNuovoNumero()
        ' After = a digit starts a new number, so + shows 4 and not 5 + 4.
        Premi("btn2", "btnAdd", "btn3", "btnEqual", "btn4", "btnAdd")
        Assert.Equal("4", Display)
    End Sub
End Class
