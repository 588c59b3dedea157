''' <summary>
''' Runs a small calculator popup for a CisloTextBox. Button clicks and key presses become character
''' codes that go to Tlacitko, which either edits the number in Displej or records an operator.
''' Pending left operands wait with their operators in the Zasobnik stack. ProvedOperaci folds them
''' into Displej when a new operator or '=' arrives, comparing Priorita values. After every key the
''' current value is written back to the parent field, and any close of the form notifies the parent
''' through KalkulackaZavrena.
''' </summary>
Friend Class frmCisloComboBox
    Inherits System.Windows.Forms.Form

    Private ParentControl As CisloTextBox

    ''' <summary>
    ''' Holds the number being shown and the operator chosen after it; Operace coNic means digits
    ''' are still being entered.
    ''' </summary>
    Private Displej As CCisloOperace

    ''' <summary>
    ''' Stack of CCisloOperace snapshots, each a left operand with its operator; the item at index
    ''' Count is the top, as Collection is 1-based.
    ''' </summary>
    Private Zasobnik As Collection

    Public Sub New(ByVal fo_control As CisloTextBox)
        MyBase.New()
        InitializeComponent()
        Me.cmdTlacitko19.Text = TeldalinLNG.Lang.Text(2974, "Zpět")
        Me.cmdTlacitko18.Text = TeldalinLNG.Lang.Text(2975, "CE")
        Me.cmdTlacitko17.Text = TeldalinLNG.Lang.Text(2976, "C")
        Me.cmdTlacitko13.Text = TeldalinLNG.Lang.Text(1214, "x")
        Me.cmdTlacitko10.Text = TeldalinLNG.Lang.Text(2977, "±")
        Me.Text = TeldalinLNG.Lang.Text(2978, "Kalkulačka")
        TeldalinLNG.Skinovani.AplikujSkin(Me, "")

        Me.Displej = New CCisloOperace
        Me.Zasobnik = New Collection

        Me.ParentControl = fo_control

        ' The same flag also decides whether the 'm' key changes the sign in Tlacitko.
        Me.cmdTlacitko10.Enabled = Me.ParentControl.ZapCisla

        ' The stack starts empty, so pressing '=' straight away writes this value back unchanged
        ' and closes.
        Me.Displej.Cislo = Me.ParentControl.CisloFloat
        ' Starting at coRovnaSe makes the first digit replace the field's value rather than extend it.
        Me.Displej.Operace = CCisloOperace.coRovnaSe
    End Sub

    Private Sub cmdTlacitko_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdTlacitko19.MouseDown, cmdTlacitko18.MouseDown, cmdTlacitko17.MouseDown, cmdTlacitko16.MouseDown, cmdTlacitko15.MouseDown, cmdTlacitko14.MouseDown, cmdTlacitko13.MouseDown, cmdTlacitko12.MouseDown, cmdTlacitko11.MouseDown, cmdTlacitko10.MouseDown, cmdTlacitko9.MouseDown, cmdTlacitko8.MouseDown, cmdTlacitko7.MouseDown, cmdTlacitko6.MouseDown, cmdTlacitko5.MouseDown, cmdTlacitko4.MouseDown, cmdTlacitko3.MouseDown, cmdTlacitko2.MouseDown, cmdTlacitko1.MouseDown, cmdTlacitko0.MouseDown
        ' Each button's Tag holds the character code it stands for, so clicks and keys share one
        ' path; a non-numeric Tag gives 0, which matches no case.
        Me.Tlacitko(Val(eventSender.Tag))
    End Sub

    Private Sub TlacitkoDostaloFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTlacitko19.Enter, cmdTlacitko18.Enter, cmdTlacitko17.Enter, cmdTlacitko16.Enter, cmdTlacitko15.Enter, cmdTlacitko14.Enter, cmdTlacitko13.Enter, cmdTlacitko12.Enter, cmdTlacitko11.Enter, cmdTlacitko10.Enter, cmdTlacitko9.Enter, cmdTlacitko8.Enter, cmdTlacitko7.Enter, cmdTlacitko6.Enter, cmdTlacitko5.Enter, cmdTlacitko4.Enter, cmdTlacitko3.Enter, cmdTlacitko2.Enter, cmdTlacitko1.Enter, cmdTlacitko0.Enter
        Me.lblFocus.Select()
    End Sub

    Private Sub frmCisloComboBox_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ParentControl.KalkulackaZavrena()
    End Sub

    Private Sub frmCisloComboBox_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Enter acts as '=' (code 61), so it finishes the calculation and closes the form.
            Me.Tlacitko(61)
            eventArgs.Handled = True
        ElseIf eventArgs.KeyCode = System.Windows.Forms.Keys.Delete Then
            ' Delete sends the code of the first character of the localized text; with the default
            ' "c" that is 99, which clears both the number and the stack.
            Me.Tlacitko(Asc(TeldalinLNG.Lang.Text(2603, "c")))
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub frmCisloComboBox_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Me.Tlacitko(Asc(eventArgs.KeyChar))
    End Sub

    ''' <summary>
    ''' Codes handled are 8 backspace, 48 to 57 digits, 44 and 46 decimal separator, 99 clear all,
    ''' 101 clear entry, 109 sign, 43, 45, 42 and 47 the four operators, and 61 '='. Any other code
    ''' only reaches the two updates at the end.
    ''' </summary>
    Private Sub Tlacitko(ByRef fn_kod As Integer)
        Dim lo_temp As CCisloOperace

        ' Operace coNic means a number is being typed. Any other value means an operator was just
        ' chosen, so a further operator only replaces it, and backspace, separator and sign are
        ' ignored.
        If Me.Displej.Operace = CCisloOperace.coNic Then
            Select Case fn_kod
                Case 8
                    Me.Displej.OdeberCifru()
                Case 48 To 57
                    Me.Displej.PridejCifru(fn_kod - 48)
                Case 44, 46
                    ' A repeated separator leaves PocetDesMist alone once it is non-zero.
                    If Me.Displej.PocetDesMist = 0 Then Me.Displej.PocetDesMist = 1
                Case 99
                    'Vymaže číslo
                    Me.Displej.Cislo = 0
                    Me.Displej.Operace = CCisloOperace.coNic
                    Me.VyprazdniZasobnik()
                ' Unlike 99, this keeps the stack, so pending operands survive clearing the
                ' current entry.
                Case 101
                    'Vymaže číslo
                    Me.Displej.Cislo = 0
                    Me.Displej.Operace = CCisloOperace.coNic
                Case 109
                    ' The key counts only where the sign button does, for fields that allow negatives.
                    If Me.cmdTlacitko10.Enabled Then Me.Displej.ZmenZnamenko()
                Case 43
                    Me.Displej.Operace = CCisloOperace.coPlus
                    ' The operator is set before folding because ProvedOperaci compares the
                    ' Priorita of Displej against each stacked entry.
                    Me.ProvedOperaci()
                Case 45
                    Me.Displej.Operace = CCisloOperace.coMinus
                    Me.ProvedOperaci()
                Case 42
                    Me.Displej.Operace = CCisloOperace.coKrat
                    Me.ProvedOperaci()
                Case 47
                    Me.Displej.Operace = CCisloOperace.coDeleno
                    Me.ProvedOperaci()
                Case 61
                    Me.Displej.Operace = CCisloOperace.coRovnaSe
                    Me.ProvedOperaci()
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
            End Select

        Else
            Select Case fn_kod
                Case 48 To 57
                    'Pokud nebyla diskutovana zadna operace v zasobniku, je zadavano souhrnne cislo
                    If Not Me.Displej.Operace = CCisloOperace.coRovnaSe Then
                        ' The snapshot keeps the shown number as the left operand of the chosen
                        ' operator. After '=' or at start there is no pending operator, so the
                        ' shown value is dropped and the new digit starts a fresh number.
                        lo_temp = New CCisloOperace
                        lo_temp.Cislo = Me.Displej.Cislo
                        lo_temp.Operace = Me.Displej.Operace

                        Me.Zasobnik.Add(lo_temp)
                    End If
                    Me.Displej.Cislo = 0
                    Me.Displej.Operace = CCisloOperace.coNic
                    Me.Displej.PridejCifru(fn_kod - 48)
                Case 99
                    Me.Displej.Cislo = 0
                    Me.Displej.Operace = CCisloOperace.coNic
                    Me.VyprazdniZasobnik()
                Case 101
                    Me.Displej.Cislo = 0
                    Me.Displej.Operace = CCisloOperace.coNic
                Case 43
                    ' Choosing another operator right after one only overwrites it; nothing is
                    ' folded until the next digit or '='.
                    Me.Displej.Operace = CCisloOperace.coPlus
                Case 45
                    Me.Displej.Operace = CCisloOperace.coMinus
                Case 42
                    Me.Displej.Operace = CCisloOperace.coKrat
                Case 47
                    Me.Displej.Operace = CCisloOperace.coDeleno
                Case 61
                    Me.Displej.Operace = CCisloOperace.coRovnaSe
                    ' '=' right after an operator folds the stack but ignores that operator, since
                    ' it was never pushed.
                    Me.ProvedOperaci()
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
            End Select
        End If

        ' The backspace button (cmdTlacitko19) is enabled only while digits are being typed and
        ' the value is non-zero.
        Me.cmdTlacitko19.Enabled = (Me.Displej.Operace = CCisloOperace.coNic And Not Me.Displej.Cislo = 0)

        ' The field is updated on every key, so it holds the running value even if the popup
        ' closes without '='.
        Me.ParentControl.CisloFloat = Me.Displej.Cislo
    End Sub

    Private Sub ProvedOperaci()
        Do While Me.Zasobnik.Count > 0
            Dim lo_temp As CCisloOperace
            ' The top item is read without removing it; it is removed only after it has been
            ' applied.
            lo_temp = Me.Zasobnik(Me.Zasobnik.Count)
            ' Entries whose Priorita is at least that of the new operator are applied from the top
            ' down. The first entry with a lower Priorita stops the loop and stays stacked.
            If Me.Displej.Priorita <= lo_temp.Priorita Then
                Select Case lo_temp.Operace
                    Case CCisloOperace.coPlus
                        Me.Displej.Cislo = lo_temp.Cislo + Me.Displej.Cislo
                    Case CCisloOperace.coMinus
                        ' The stacked number is the left operand: with (2, coMinus) on top and 5
                        ' shown, the result is 2 - 5 = -3.
                        Me.Displej.Cislo = lo_temp.Cislo - Me.Displej.Cislo
                    Case CCisloOperace.coKrat
                        Me.Displej.Cislo = lo_temp.Cislo * Me.Displej.Cislo
                    Case CCisloOperace.coDeleno
                        Me.Displej.Cislo = lo_temp.Cislo / Me.Displej.Cislo
                End Select
                Me.Zasobnik.Remove(Me.Zasobnik.Count)
                lo_temp = Nothing
            Else
                Exit Do
            End If
        Loop
    End Sub

    Private Sub VyprazdniZasobnik()
        Dim li_i As Short

        ' The upper bound is read once before the loop, and each removal at index 1 shifts the
        ' rest down, so every item goes; an empty collection runs zero times.
        For li_i = 1 To Me.Zasobnik.Count
            Me.Zasobnik.Remove(1)
        Next
    End Sub

    Private Sub frmCisloComboBox_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        ' Clicking outside the popup closes it, which also runs FormClosed and notifies the
        ' parent.
        Me.Close()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
