Public Class Form1

    Private dFirst As Double   ' a double is a 64-bit floating-point number
    Private dSecond As Double   ' MS Calculator is only an 80-bit FPN.
    Private dMemory As Double

    Private cOperator As Char   ' Operator last input: + - /  x or = 
    Private iNumOps As Integer  ' Counter for the number of math operations yet...
    Private cOpPrev As Char  ' Operator or some kind from three inputs ago...

    Public Enum Operation      'Enum type to store the last input type.
        None = 0                'Just an empty value.
        Operand = 1             'A number (Operand).
        [Operator] = 2           '+ - /  x or =.
        CE = 3                  'clear entry.
        Cancel = 4              'All clear.
        Percent = 5             'a % operation perform.
    End Enum

    Private LastInput As Operation 'Store the type of the last input (Operator, Operand etc.

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Digit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn9.Click, btn8.Click, btn7.Click, btn6.Click, btn5.Click, btn4.Click, btn3.Click, btn2.Click, btn1.Click, btn0.Click
        Dim cDigit As Char = sender.text
        LabelReport.Text &= sender.text
        FormatField(cDigit)
        ' This runs after FormatField, so it overrides the None that FormatField sets for a
        ' leading zero.
        LastInput = Operation.Operand
    End Sub


    Private Sub Backspace()
        Dim sFld As String = Me.lblDisplay.Text

        Select Case LastInput

            ' Backspace works only while a number is being typed. An emptied entry or a lone "-"
            ' falls back to "0". Example: "12" becomes "1", then "0".
            Case Operation.Operand
                'Just strip out one digit from end of string
                If (sFld.CompareTo("0") <> 0) And (sFld.Length() <> 0) Then
                    sFld = sFld.Remove(sFld.Length() - 1, 1)
                End If
                Try
                    If (sFld.Length() = 0) OrElse ((sFld.Length() = 1) AndAlso (sFld(0) = "-")) Then
                        sFld = "0"
                    End If
                    Me.lblDisplay.Text = sFld
                Catch ex As Exception
                    'just in case it generates an error condition, set original status...
                    ResetCalc()
                End Try

            Case Operation.None
                'This status resets everything completely..
                ResetCalc()

        End Select

        ' Returning focus to txtHiden after a button click keeps keyboard input flowing through
        ' its KeyPress handler into Form1_KeyPress.
        Me.txtHiden.Focus()

    End Sub
    ' Cancel makes the next digit start a new entry instead of appending to the error text, and
    ' iNumOps = 0 makes that entry the first number of a new calculation.
    Private Sub ShowError()
        Me.lblDisplay.Text = "Errore"
        LastInput = Operation.Cancel
        iNumOps = 0
    End Sub
    Private Sub ResetCalc()
        dFirst = 0.0
        dSecond = 0.0
        iNumOps = 0
        ' Cancel makes the next digit replace the "0" instead of appending to it.
        LastInput = Operation.Cancel
        cOperator = " "   'cOpPrev as well; i'm not so sure it's necessary
        cOpPrev = " "   'to reset these operators, but at this point 
        'in the programming I'm afraid to take anything out.
        Me.lblDisplay.Text = 0
        LabelReport.Text = ""
        Me.txtHiden.Focus()
    End Sub


    Private Sub Addition()
        DisplayResult()
        cOperator = "+"
        LastInput = Operation.Operator
    End Sub
    Private Sub Subtraction()
        DisplayResult()
        cOperator = "-"
        LastInput = Operation.Operator
    End Sub
    Private Sub Multiplication()
        DisplayResult()
        cOperator = "*"
        LastInput = Operation.Operator
    End Sub
    Private Sub Division()
        DisplayResult()
        cOperator = "/"
        LastInput = Operation.Operator
    End Sub


    Private Sub FormatField(ByRef newChar As Char)
        Select Case LastInput
            ' When no number is being typed, a new entry starts. A "," becomes "0," and a first
            ' "0" does not pile up leading zeros.
            Case Operation.CE, Operation.Cancel, Operation.[Operator], Operation.None
                If newChar = "," Then
                    Me.lblDisplay.Text = "0" + newChar.ToString
                    LastInput = Operation.Operand
                ElseIf newChar = "0" Then
                    If Me.lblDisplay.Text <> "0" Then
                        Me.lblDisplay.Text = 0
                        LastInput = Operation.None
                    End If
                Else
                    Me.lblDisplay.Text = newChar.ToString
                    LastInput = Operation.Operand
                End If

            Case Operation.Operand
                Dim sFld As String = Me.lblDisplay.Text
                ' A second decimal comma in the same entry is ignored.
                If (newChar = ",") AndAlso (sFld.IndexOf(newChar) > 0) Then Exit Sub
                sFld += newChar.ToString
                Me.lblDisplay.Text = sFld
            Case Else
                'Do nothing
        End Select
        Me.txtHiden.Focus()

    End Sub

    Private Sub DisplayResult()
        'If no value has been entered for the display, 
        'skip the display until operators and digits are placed there 
        If Me.lblDisplay.Text.Length = 0 Then
            Me.txtHiden.Focus()
            Exit Sub
        End If


        If LastInput = Operation.Percent Then 'If we calculated a % figure
            Select Case cOperator
                Case "+"             'and this next operator is an addition
                    dFirst += dSecond ' we add the value stored in dSecond 
                    ' to the value of dFirst.
                    LastInput = Operation.CE 'Pretend the % triggered only a CE status, 
                    ' so consecutive Percentage key entries are
                    ' accepted, as well as just one operator and then a % 
                    ' key (to pull a value forward to a math operation).
                Case "-"
                    dFirst -= dSecond
                    LastInput = Operation.CE
                Case Else
                    'Do nothing, since all other math operations already are performed
            End Select
            Me.lblDisplay.Text = dFirst.ToString 'Copy the first value to the display

        End If

        ' This runs only when a number was typed since the last operator. Pressing operators back
        ' to back just swaps the pending operator without recalculating.
        If (LastInput = Operation.Operand) OrElse (LastInput = Operation.None) Then
            ' (Operation.None occurs like this: backspace through a zero reading
            '  and then press one digit to get (re-)started.)
            'If an operand was previously entered, try it as a number...

            iNumOps += 1
            ' iNumOps counts the numbers taken since the last reset. The first is stored in
            ' dFirst. The second goes into dSecond, the pending operator is applied, and the count
            ' drops back to 1 so the result chains into the next step. Example: 2 + 3 x shows 5 at
            ' the x and keeps 5 as dFirst.
            Select Case iNumOps ' The global counter indicates which number we are grabbing
                Case 1
                    Try
                        ' CDbl reads the text with the current culture, so whether "," or "."
                        ' counts as the decimal separator depends on regional settings.
                        dFirst = CDbl(Me.lblDisplay.Text())
                    Catch ex As Exception
                        ShowError()
                        Exit Sub
                    End Try

                Case 2
                    Try
                        dSecond = CDbl(Me.lblDisplay.Text())
                    Catch ex As Exception
                        ShowError()
                        Exit Sub
                    End Try

                    ' cOperator still holds the operator chosen before this number, because
                    ' Addition and the others call DisplayResult before they overwrite it.
                    Select Case cOperator
                        Case "+"
                            dFirst += dSecond
                        Case "-"
                            dFirst -= dSecond
                        Case "*"
                            dFirst *= dSecond
                        Case "/"
                            ' This leaves before LastInput becomes Operator.
                            If dSecond = 0 Then
                                ShowError()
                                Exit Sub
                            End If
                            dFirst /= dSecond
                        ' After "=", a freshly typed number replaces the old result instead of
                        ' combining with it. Example: 2 + 3 = 4 + gives 4, not 9.
                        Case "="
                            dFirst = dSecond
                        Case Else

                    End Select
                    Me.lblDisplay.Text = dFirst.ToString ' "Rolls up" the interim result (dFirst)
                    iNumOps = 1 ' so that it is ready for the next operation... 
            End Select
            LastInput = Operation.Operator ' Store the fact that the operator was entered as last input
            cOpPrev = cOperator ' Move the last operator into a holder; useful for the % key,
                               ' which pulls forward the first value to complete (to the left)
                               ' the next math operation)
        End If
        Me.txtHiden.Focus()
    End Sub

    Private Sub SquareRoot(ByVal sRoot As String)
        If (LastInput = Operation.Operand) OrElse (LastInput = Operation.None) Then
            ' CDbl reads the decimal comma of the display. Example: CDbl("2,25") is 2.25.
            If CDbl(sRoot) < 0 Then
                Me.lblDisplay.Text = "MA Error"
                ' CE makes the next digit replace "MA Error" rather than append to it.
                LastInput = Operation.CE
            Else
                Me.lblDisplay.Text = System.Math.Sqrt(CDbl(sRoot)).ToString()
                ' None lets the root count as an entered number in DisplayResult. Example: 9 gives
                ' 3.
                LastInput = Operation.None
            End If
        End If
        Me.txtHiden.Focus()

    End Sub
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        LabelReport.Text &= " + " & vbCrLf
        Addition()
    End Sub
    Private Sub btnMinus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMinus.Click
        LabelReport.Text &= " - " & vbCrLf
        Subtraction()
    End Sub
    Private Sub btnDivide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDivide.Click
        LabelReport.Text &= " ÷ " & vbCrLf
        Division()
    End Sub
    Private Sub btnTimes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTimes.Click
        LabelReport.Text &= " x " & vbCrLf
        Multiplication()
    End Sub
    Private Sub btnEqual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEqual.Click
        DisplayResult()
        ' This is set after DisplayResult, so it only affects the next number typed.
        cOperator = "="
        LabelReport.Text &= " = " & vbCrLf & Me.lblDisplay.Text & vbCrLf
    End Sub


    Private Sub Form1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Select Case e.KeyChar
            ' Keys 0-9, backspace, + - * /, "." and Enter are handled. "." enters the decimal comma.
            ' Enter acts like the "=" button but adds nothing to the tape.
            Case "0"c To "9"c : FormatField(e.KeyChar) : LastInput = Operation.Operand
            Case ControlChars.Back : Backspace()
            Case "+"c : Addition()
            Case "-"c : Subtraction()
            Case "*"c : Multiplication()
            Case "/"c : Division()
            Case "."c : FormatField(",")
            Case ControlChars.Cr : DisplayResult() : cOperator = "="
        End Select
    End Sub


    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ResetCalc()
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ResetCalc()
        iNumOps = 0
        dMemory = 0
    End Sub


    Private Sub btnPoint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPoint.Click
        LabelReport.Text &= ","
        FormatField(sender.text)
    End Sub

    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Backspace()
    End Sub

    Private Sub btnSqrt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSqrt.Click
        SquareRoot(Me.lblDisplay.Text)
    End Sub

    Private Sub txtHiden_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHiden.KeyPress
        Form1_KeyPress(sender, e)
    End Sub
End Class
