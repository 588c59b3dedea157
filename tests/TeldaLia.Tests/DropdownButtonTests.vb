Public Class DropdownButtonTests
    <Fact>
    Public Sub J23_PaintsArrowAndArrowClickOpensMenu()
        NaVlakne(
            Sub()
                Dim tlacitko As New Button With {.Text = "Uložit", .Width = 100, .Height = 24}
                Dim form As Form = Formular(tlacitko)
                Dim vybrano As Object = Nothing
                DropdownButton.Init(tlacitko, Sub(b) vybrano = "tlačítko", Sub(b, text, hodnota) vybrano = hodnota, True)
                DropdownButton.AddDropdownItem(tlacitko, "Jako PDF", 1)
                DropdownButton.AddDropdownItem(tlacitko, "Jako XML", 2)
                Dim obraz As New Bitmap(100, 24)
                Using g As Graphics = Graphics.FromImage(obraz)
                    g.Clear(Color.White)
                    Zavolej(GetType(DropdownButton), "_Paint", tlacitko, New PaintEventArgs(g, New Rectangle(0, 0, 100, 24)))
                End Using
                ' The 9 px arrow is centred in the 17 px zone at the right: its top row spans x 85 to 93.
                Assert.Equal(Color.Black.ToArgb(), obraz.GetPixel(89, 10).ToArgb())
                ' A key or PerformClick runs the button's own action.
                tlacitko.PerformClick()
                Assert.Equal("tlačítko", vybrano)
                ' Mono raises a mouse click with plain EventArgs: the press on the arrow decides.
                Zavolej(GetType(DropdownButton), "_MouseDownHandler", tlacitko, Mys(90, 10))
                tlacitko.PerformClick()
                Assert.Equal(2, tlacitko.ContextMenuStrip.Items.Count)
                tlacitko.ContextMenuStrip.Items(1).PerformClick()
                Assert.Equal(2, vybrano)
                tlacitko.ContextMenuStrip.Close()
                ' An item added later shows the next time the menu opens.
                DropdownButton.AddDropdownItem(tlacitko, "Jako CSV", 3)
                Zavolej(GetType(DropdownButton), "_MouseDownHandler", tlacitko, Mys(90, 10))
                tlacitko.PerformClick()
                Assert.Equal(3, tlacitko.ContextMenuStrip.Items.Count)
                tlacitko.ContextMenuStrip.Close()
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub PressReleasedOffTheButtonLeavesKeyboardClickNormal()
        NaVlakne(
            Sub()
                Dim tlacitko As New Button With {.Text = "Uložit", .Width = 100, .Height = 24}
                Dim form As Form = Formular(tlacitko)
                Dim vybrano As String = ""
                DropdownButton.Init(tlacitko, Sub(b) vybrano &= "tlačítko", Sub(b, text, hodnota) vybrano &= "šipka", True)
                ' Pressed on the arrow, released off the button: no click follows.
                Zprava(tlacitko, &H201, 1, (10 << 16) Or 90)
                Zprava(tlacitko, &H202, 0, (10 << 16) Or 300)
                tlacitko.PerformClick()
                Assert.Equal("tlačítko", vybrano)
                form.Close()
            End Sub)
    End Sub
End Class
