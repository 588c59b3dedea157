''' <summary>
''' Drives CisloTextBox through its calculator drop-down, typed text, step arrows and mouse wheel,
''' checking CisloFloat, CisloString and CisloInt after each input. Each test sets a Format, places
''' the control on a shown form with Formular, reaches private handlers and members through Zavolej
''' and Clen, and closes the form at the end. Stiskni turns a string into a sequence of key presses
''' on the calculator form, one per character.
''' </summary>
Public Class CisloTextBoxTests
    ''' <summary>
    ''' Each character becomes its own KeyPress on the calculator form, in order, so "5m3" acts as
    ''' three separate keys.
    ''' </summary>
    Private Shared Sub Stiskni(ByVal kalkulacka As Form, ByVal klavesy As String)
        For Each znak As Char In klavesy
            Zavolej(kalkulacka, "frmCisloComboBox_KeyPress", kalkulacka, New KeyPressEventArgs(znak))
        Next
    End Sub

    ''' <summary>After the sign change a digit was added towards zero (5, ±, 3 gave -47), and
    ''' backspace floored a negative number (-1.25 gave -1.3). A set 2.5 counted its point as no
    ''' decimal, so a further digit 5 gave 3.</summary>
    <Fact>
    Public Sub J7_CalculatorKeysWriteCisloFloat()
        NaVlakne(
            Sub()
                Dim cislo As New CisloTextBox With {.Format = "-0.00"}
                Dim form As Form = Formular(cislo)
                ' A mouse release on the calculator image opens the drop-down, which the test then
                ' finds by class name because it holds no reference to it.
                Zavolej(cislo, "imgCalc_MouseUp", cislo, Mys(1, 1))
                Dim kalkulacka As Form = OtevrenyFormular("frmCisloComboBox")
                ' The display is taken while the form is open, because the form closes on "=" and
                ' the display is still driven directly afterwards.
                Dim displej As Object = Clen(kalkulacka, "Displej")
                Stiskni(kalkulacka, "5m3")
                Assert.Equal(-53.0, cislo.CisloFloat)
                Stiskni(kalkulacka, "c1m.25")
                Assert.Equal(-1.25, cislo.CisloFloat)
                ' ChrW(8) is backspace: it drops the last digit of -1.25, giving -1.2 rather than
                ' rounding to -1.3.
                Stiskni(kalkulacka, ChrW(8))
                Assert.Equal(-1.2, cislo.CisloFloat)
                ' 12+3*2= gives 18, so the keys are evaluated left to right, (12+3)*2, not by
                ' operator precedence.
                Stiskni(kalkulacka, "e12+3*2=")
                Assert.Equal(18.0, cislo.CisloFloat)
                Assert.Null(OtevrenyFormular("frmCisloComboBox"))
                ' set_Cislo calls the property setter directly, so a following PridejCifru(5) must
                ' extend the existing decimal 2.5 to 2.55, compared to 10 places.
                Zavolej(displej, "set_Cislo", 2.5)
                Zavolej(displej, "PridejCifru", 5.0)
                Assert.Equal(2.55, CDbl(Clen(displej, "Cislo")), 10)
                form.Close()
            End Sub)
    End Sub
End Class

Public Class CisloTextBoxRuleTests
    <Fact>
    Public Sub J6_TypingSteppingAndWheelWriteCisloFloat()
        NaVlakne(
            Sub()
                Dim cislo As New CisloTextBox With {.Format = "0.00"}
                Dim form As Form = Formular(cislo)
                Dim zmen As Integer = 0
                ' Counts TextChanged of the whole control across the edits below; at least 5 are
                ' expected.
                AddHandler cislo.TextChanged, Sub() zmen += 1
                Dim pole As TextBox = Clen(cislo, "txtCislo")
                ' SelectedText inserts at the caret as typing does, so the control's filtering
                ' runs; the Leave handler then pads the text to Format 0.00.
                pole.SelectedText = "12.5"
                Zavolej(cislo, "txtCislo_Leave", pole, EventArgs.Empty)
                Assert.Equal("12.50", cislo.CisloString)
                Assert.Equal(12.5, cislo.CisloFloat)
                ' A letter and a minus sign are refused, the last good text stays.
                pole.SelectedText = "x"
                Assert.Equal("12.50", cislo.CisloString)
                ' Format 0.00 has no minus, so text set directly is refused as well.
                pole.Text = "-1"
                Assert.Equal("12.50", cislo.CisloString)
                ' A press and release on the up arrow steps by 1: 12.5 becomes 13.5.
                Zavolej(cislo, "imgUp_MouseDown", Nothing, Mys(1, 1))
                Zavolej(cislo, "imgUp_MouseUp", Nothing, Mys(1, 1))
                Assert.Equal(13.5, cislo.CisloFloat)
                ' A wheel delta of -240 is two notches down: 13.5 minus 2 gives 11.5.
                Zavolej(cislo, "txtCislo_MouseWheel", pole, New MouseEventArgs(MouseButtons.None, 0, 0, 0, -240))
                Assert.Equal(11.5, cislo.CisloFloat)
                cislo.Format = "0"
                cislo.CisloInt = 7
                Assert.Equal(7, cislo.CisloInt)
                Assert.True(zmen >= 5)
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub MaskAndNegativeFormats()
        NaVlakne(
            Sub()
                Dim cislo As New CisloTextBox With {.Format = "0.0"}
                Dim form As Form = Formular(cislo)
                ' Format 0.0 allows no negative value, so -3 is refused and the text stays 0.0.
                cislo.CisloFloat = -3
                Assert.Equal("0.0", cislo.CisloString)
                cislo.Format = "-0.0"
                Assert.True(cislo.ZapCisla)
                Assert.Equal("-0.0", cislo.Format)
                ' -3.26 shown with one decimal rounds to -3.3.
                cislo.CisloFloat = -3.26
                Assert.Equal("-3.3", cislo.CisloString)
                Dim pole As TextBox = Clen(cislo, "txtCislo")
                ' Under a negative format a lone minus is kept as unfinished input.
                pole.Text = "-"
                Assert.Equal("-", cislo.CisloString)
                cislo.Format = "0"
                ' 2.6 set under Format 0 keeps its fraction: widening the format to 0.000 shows
                ' 2.600.
                cislo.CisloString = "2.6"
                cislo.Format = "0.000"
                Assert.Equal("2.600", cislo.CisloString)
                form.Close()
            End Sub)
    End Sub
End Class
