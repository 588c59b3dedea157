Public Class CisloTextBoxTests
    Private Shared Sub Stiskni(ByVal kalkulacka As Form, ByVal klavesy As String)
        For Each znak As Char In klavesy
            Zavolej(kalkulacka, "frmCisloComboBox_KeyPress", kalkulacka, New KeyPressEventArgs(znak))
        Next
    End Sub

    ''' <summary>After the sign change a digit was added towards zero (5, ±, 3 gave -47), and
    ''' backspace floored a negative number (-1.25 gave -1.3).</summary>
    <Fact>
    Public Sub J7_CalculatorKeysWriteCisloFloat()
        Dim cislo As New CisloTextBox With {.Format = "-0.00"}
        Dim form As Form = Formular(cislo)
        Zavolej(cislo, "imgCalc_MouseUp", cislo, Mys(1, 1))
        Dim kalkulacka As Form = OtevrenyFormular("frmCisloComboBox")
        Stiskni(kalkulacka, "5m3")
        Assert.Equal(-53.0, cislo.CisloFloat)
        Stiskni(kalkulacka, "c1m.25")
        Assert.Equal(-1.25, cislo.CisloFloat)
        Stiskni(kalkulacka, ChrW(8))
        Assert.Equal(-1.2, cislo.CisloFloat)
        Stiskni(kalkulacka, "e12+3*2=")
        Assert.Equal(18.0, cislo.CisloFloat)
        Assert.Null(OtevrenyFormular("frmCisloComboBox"))
        form.Close()
    End Sub
End Class
