''' <summary>
''' Tests NadrzTextBox, a tank level bounded by Kapacita, through typing into txtStav, the mouse
''' wheel, clicks and drags on the gauge panel pnlPalivomer, and its private conversions between
''' gauge x and level. The gauge pixels mn_x0 and mn_x100 read through Clen mark empty and full, so
''' expected levels are computed from them: the midpoint is half the capacity and a quarter of the
''' span a quarter of it. Another test checks that the arrows and the unit label sit inside the
''' control's client area.
''' </summary>
Public Class NadrzTextBoxTests
    <Fact>
    Public Sub J8_TankLevelTypedSteppedAndClicked()
        NaVlakne(
            Sub()
                Dim nadrz As New NadrzTextBox With {.Width = 300, .Kapacita = 60}
                Dim form As Form = Formular(nadrz)
                Dim zmen As Integer = 0
                AddHandler nadrz.TextChanged, Sub(s) zmen += 1
                Dim pole As TextBox = Clen(nadrz, "txtStav")
                ' A digit is taken and the letter refused, leaving 4.
                pole.SelectedText = "4"
                pole.SelectedText = "x"
                Assert.Equal("4", nadrz.StavString)
                ' One notch up over the text box, which passes it on to its parent panel.
                Zprava(pole, &H20A, 120 << 16, 0)
                Assert.Equal(5.0, nadrz.StavFloat)
                Dim x0 As Integer = Clen(nadrz, "mn_x0"), x100 As Integer = Clen(nadrz, "mn_x100")
                Dim palivomer As Control = Clen(nadrz, "pnlPalivomer")
                ' A release midway between x0 and x100 sets half of 60, which is 30.
                Zavolej(nadrz, "pnlPalivomer_MouseUp", palivomer, Mys((x0 + x100) \ 2, 5))
                Assert.Equal(30.0, nadrz.StavFloat)
                ' Dragging past the full mark stops at the capacity.
                Zavolej(nadrz, "pnlPalivomer_MouseDown", palivomer, Mys((x0 + x100) \ 2, 5))
                Zavolej(nadrz, "pnlPalivomer_MouseMove", palivomer, Mys(x100 + 20, 5))
                ' The level clamps at the capacity 60 though the pointer lies 20 px past x100.
                Zavolej(nadrz, "pnlPalivomer_MouseUp", palivomer, Mys(x100 + 20, 5))
                Assert.Equal(60.0, nadrz.StavFloat)
                Assert.True(zmen >= 4)
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub ArrowsAndUnitsLieInsideTheShownControl()
        NaVlakne(
            Sub()
                Dim nadrz As New NadrzTextBox With {.Kapacita = 60}
                Dim form As Form = Formular(nadrz)
                For Each cast As String In {"imgUp", "imgDown", "lblJednotky"}
                    Dim prvek As Control = Clen(nadrz, cast)
                    Dim misto As Rectangle = nadrz.RectangleToClient(prvek.RectangleToScreen(prvek.ClientRectangle))
                    Assert.True(nadrz.ClientRectangle.Contains(misto), cast & " " & misto.ToString())
                Next
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub GaugeXToLevelAndBack()
        NaVlakne(
            Sub()
                Dim nadrz As New NadrzTextBox With {.Width = 300, .Kapacita = 80}
                Dim form As Form = Formular(nadrz)
                Dim x0 As Integer = Clen(nadrz, "mn_x0"), x100 As Integer = Clen(nadrz, "mn_x100")
                Assert.True(x100 > x0)
                ' StavDleX clamps: left of x0 gives 0, right of x100 gives 80, and a quarter of
                ' the span gives 20.
                Assert.Equal(0.0, Zavolej(nadrz, "StavDleX", x0 - 5))
                Assert.Equal(80.0, Zavolej(nadrz, "StavDleX", x100 + 5))
                Assert.Equal(20.0, Zavolej(nadrz, "StavDleX", x0 + (x100 - x0) \ 4))
                nadrz.StavFloat = 20
                Assert.Equal(x0 + (x100 - x0) \ 4, Zavolej(nadrz, "XDleStav"))
                nadrz.StavFloat = 90
                ' 90 exceeds the capacity 80, and XDleStav then returns -1.
                Assert.Equal(-1, Zavolej(nadrz, "XDleStav"))
                ' Stepping an empty tank down starts from the full mark.
                nadrz.StavString = ""
                ' From empty, a step of -1 starts at the capacity 80 and gives 79.
                Zavolej(nadrz, "StavZmena", -1.0)
                Assert.Equal(79.0, nadrz.StavFloat)
                form.Close()
            End Sub)
    End Sub
End Class
