Public Class TELDALINComboBoxTests
    Private Shared Function Mesta() As DataTable
        Dim tabulka As New DataTable
        tabulka.Columns.Add("Id", GetType(Integer))
        tabulka.Columns.Add("Nazev")
        tabulka.Rows.Add(1, "Praha")
        tabulka.Rows.Add(2, "Brno")
        tabulka.Rows.Add(3, "Pardubice")
        Return tabulka
    End Function

    <Fact>
    Public Sub J11_LoadChooseCompleteAndPick()
        NaVlakne(
            Sub()
                Dim combo As New TELDALINComboBox
                Dim form As Form = Formular(combo)
                Dim zmen As Integer = 0
                AddHandler combo.ValueOrTextChanged, Sub() zmen += 1
                combo.LoadItems(Mesta(), "Id", "Nazev", TELDALINComboBox.OnlyItemsMode.SetOff)
                Assert.False(combo.OnlyItems)
                combo.Value = 2
                Assert.Equal("Brno", combo.Text)
                ' Typing "pa" completes to the first item starting so and selects the added tail.
                combo.Text = ""
                combo.SelectedText = "p"
                combo.SelectedText = "a"
                Assert.Equal("Pardubice", combo.Text)
                Assert.Equal(3, combo.Value)
                Assert.Equal(2, combo.SelectionStart)
                ' An unknown text is kept without a value when OnlyItems is off.
                combo.Text = "Kolín"
                Assert.Null(combo.Value)
                Assert.Equal("Kolín", combo.Text)
                ' Picking from the list.
                combo.SelectedIndex = 0
                Assert.Equal("Praha", combo.Text)
                Assert.Equal(1, combo.Value)
                Assert.True(zmen >= 4)
                ' A copy takes the items with their Ids as text; an item without an Id matches no value.
                combo.AddItem("Jinde")
                Dim kopie As New TELDALINComboBox
                form.Controls.Add(kopie)
                kopie.CopyItems(combo)
                kopie.AddItem("Ostrava", 4)
                kopie.Value = 3
                Assert.Equal("Pardubice", kopie.Text)
                Assert.Equal(5, kopie.CountItems())
                Assert.False(kopie.ContainsValue(""))
                form.Close()
            End Sub)
    End Sub

    ''' <summary>Under Mono the held Id was never found by identity, so the text was erased.</summary>
    <Fact>
    Public Sub RejectedKeyRestoresHeldItem()
        NaVlakne(
            Sub()
                Dim combo As New TELDALINComboBox With {.OnlyItems = True}
                Dim form As Form = Formular(combo)
                combo.AddItem("Praha", 1)
                combo.AddItem("Brno", 2)
                combo.Value = 2
                combo.SelectionStart = combo.Text.Length
                combo.SelectedText = "x"
                Assert.Equal("Brno", combo.Text)
                Assert.Equal(2, combo.Value)
                ' Leaving with a completed prefix keeps the item.
                combo.Text = ""
                combo.SelectedText = "P"
                Zavolej(combo, "TELDALINComboBox_Leave", combo, EventArgs.Empty)
                Assert.Equal("Praha", combo.Text)
                ' Leaving an empty box leaves completion on for the next typing.
                combo.Value = Nothing
                Zavolej(combo, "TELDALINComboBox_Leave", combo, EventArgs.Empty)
                combo.SelectedText = "B"
                Assert.Equal("Brno", combo.Text)
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub J12_ComboSeekerFindsInsideItemsAndSetsValue()
        NaVlakne(
            Sub()
                Dim combo As New TELDALINComboBox
                Dim hledani As New TELDALINComboSeeker With {.TELDALINCombo = combo}
                Dim form As Form = Formular(combo, hledani)
                combo.LoadItems(Mesta(), 0, 1)
                hledani.txtFind.Text = "R"
                For i As Integer = 1 To 5
                    Zavolej(hledani, "tmrSelect_Tick", Nothing, EventArgs.Empty)
                Next
                Assert.Equal(1, combo.Value)
                Zavolej(hledani, "txtFind_KeyDown", hledani.txtFind, New KeyEventArgs(Keys.Down))
                Assert.Equal(2, combo.Value)
                Assert.Equal("Brno", combo.Text)
                ' A step taken before the typing delay ends is not undone by it.
                hledani.txtFind.Text = "A"
                Zavolej(hledani, "txtFind_KeyDown", hledani.txtFind, New KeyEventArgs(Keys.Down))
                For i As Integer = 1 To 5
                    Zavolej(hledani, "tmrSelect_Tick", Nothing, EventArgs.Empty)
                Next
                Assert.Equal(3, combo.Value)
                hledani.txtFind.Text = "xyz"
                Assert.Contains("nenalezeno", CType(Clen(hledani, "lblPos"), Label).Text)
                form.Close()
            End Sub)
    End Sub
End Class
