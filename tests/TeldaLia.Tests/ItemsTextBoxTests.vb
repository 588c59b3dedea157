''' <summary>
''' Checks the text boxes that complete typed text from a list of items, the item box and the item
''' list, and in a second class the tab strip, graphic link and transparent panel. Obce builds a
''' one-column table of five town names used as the item source, so list positions and first matches
''' follow its row order. Tests type by setting SelectedText or Text, fire private handlers through
''' Zavolej, and read private fields such as mo_items, lstItems, mo_widths and mo_names through Clen
''' to check state the public members do not show. Each test runs on the shared test thread on a
''' shown form and closes it at the end.
''' </summary>
Public Class ItemsTextBoxTests
    Private Shared Function Obce() As DataTable
        Dim tabulka As New DataTable
        ' The column is named Nazev, the name later passed to LoadItems.
        tabulka.Columns.Add("Nazev")
        ' Row order matters: Brno comes before Benešov, and Plzeň is third.
        For Each obec As String In {"Praha", "Pardubice", "Plzeň", "Brno", "Benešov"}
            tabulka.Rows.Add(obec)
        Next
        Return tabulka
    End Function

    <Fact>
    Public Sub J19_CompletesLastEntryOfTheListFromSource()
        NaVlakne(
            Sub()
                Dim trasa As New ItemsTextBox With {.Source = Obce(), .Width = 300}
                Dim form As Form = Formular(trasa)
                trasa.Focus()
                ' Typing "pa" completes to Pardubice regardless of case, and the caret stays at 2,
                ' after the typed letters.
                trasa.SelectedText = "pa"
                Assert.Equal("Pardubice", trasa.Text)
                Assert.Equal(2, trasa.SelectionStart)
                ' The caret goes to the end to accept the completion before the separator is
                ' typed.
                trasa.SelectionStart = trasa.Text.Length
                ' A comma through the KeyPress handler starts a new entry; the following " b"
                ' completes to Brno, the first row starting with B.
                Zavolej(trasa, "ItemsTextEdit_KeyPress", trasa, New KeyPressEventArgs(","c))
                trasa.SelectedText = " b"
                Assert.Equal("Pardubice, Brno", trasa.Text)
                ' The pop-up list holds the entries that start with the last typed part; a click on one
                ' replaces that part.
                Dim seznam As ItemsTextBoxList = Clen(trasa, "mo_items")
                Dim polozky As ListBox = Clen(seznam, "lstItems")
                ' Only Brno and Benešov start with b, and they keep source order.
                Assert.Equal(New Object() {"Brno", "Benešov"}, polozky.Items.Cast(Of Object).ToArray())
                ' Index 1 is Benešov; the click replaces only the last entry and keeps Pardubice.
                polozky.SelectedIndex = 1
                Zavolej(seznam, "lstItems_Click", polozky, EventArgs.Empty)
                Assert.Equal("Pardubice, Benešov", trasa.Text)
                ' An entry that matches nothing stays as typed.
                trasa.Text = "Praha; Kolín"
                Assert.Equal("Praha; Kolín", trasa.Text)
                ' HideItems closes the pop-up list before the form is closed.
                trasa.HideItems()
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub J20_AcceptsOnlyTextOfAnItem()
        NaVlakne(
            Sub()
                Dim jenObce As New OnlyItemsTextBox With {.Width = 200, .Text = "x"}
                Dim form As Form = Formular(jenObce)
                ' LoadItems takes the table with its column name, and AddItem appends Kolín after
                ' the five towns.
                jenObce.LoadItems(Obce(), "Nazev")
                jenObce.AddItem("Kolín")
                jenObce.Focus()
                ' k matches only Kolín, which completes at once.
                jenObce.SelectedText = "k"
                Assert.Equal("Kolín", jenObce.Text)
                ' A key that fits no item is dropped and the text completes from what is left.
                jenObce.Text = "Bx"
                Assert.Equal("Brno", jenObce.Text)
                ' x alone fits nothing, so the text ends up empty.
                jenObce.Text = "x"
                Assert.Equal("", jenObce.Text)
                ' Backspace cuts the text before the caret.
                jenObce.Text = "Benešov"
                ' Caret 3 sits after Ben, so backspace leaves the prefix Be; completion may extend
                ' it again, hence only the first two letters are checked.
                jenObce.SelectionStart = 3
                Zavolej(jenObce, "OnlyItemsTextBox_KeyPress", jenObce, New KeyPressEventArgs(ChrW(8)))
                Assert.Equal("Be", jenObce.Text.Substring(0, 2))
                Dim seznam As ItemsTextBoxList = Clen(jenObce, "mo_items")
                Dim polozky As ListBox = Clen(seznam, "lstItems")
                ' Index 2 is clicked and the text must become Plzeň, the third loaded row.
                polozky.SelectedIndex = 2
                Zavolej(seznam, "lstItems_Click", polozky, EventArgs.Empty)
                Assert.Equal("Plzeň", jenObce.Text)
                seznam.Hide()
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub J21_ItemBoxRaisesButtonOrReadOnlyClick()
        NaVlakne(
            Sub()
                ' ItemName is shown on the label lblName and ItemId is kept as given.
                Dim polozka As New CItemTextBox With {.ItemName = "Řidič Novák", .ItemId = 7, .Width = 200}
                Dim form As Form = Formular(polozka)
                Dim tlacitko As Integer = 0, jenCteni As Integer = 0
                AddHandler polozka.ButtonClicked, Sub() tlacitko += 1
                AddHandler polozka.ReadOnlyClicked, Sub() jenCteni += 1
                ' The button image, a click on the name label and the Space key each raise
                ' ButtonClicked: three in all.
                Zavolej(polozka, "imgButton_MouseUp", Nothing, Mys(1, 1))
                Zavolej(polozka, "lblName_Click", Nothing, EventArgs.Empty)
                Zavolej(polozka, "CItemTextBox_KeyDown", Nothing, New KeyEventArgs(Keys.Space))
                Assert.Equal(3, tlacitko)
                ' Read-only, the same two clicks raise ReadOnlyClicked instead and ButtonClicked
                ' stays at 3.
                polozka.SetReadOnly(True)
                Zavolej(polozka, "imgButton_MouseUp", Nothing, Mys(1, 1))
                Zavolej(polozka, "lblName_Click", Nothing, EventArgs.Empty)
                Assert.Equal(3, tlacitko)
                Assert.Equal(2, jenCteni)
                ' Disabled, a click on the name raises neither event.
                polozka.Enabled = False
                Zavolej(polozka, "lblName_Click", Nothing, EventArgs.Empty)
                Assert.Equal(2, jenCteni)
                Assert.Equal("Řidič Novák", CType(Clen(polozka, "lblName"), Label).Text)
                Assert.Equal(7, polozka.ItemId)
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub J22_ItemListCollectsPairsAndRemovesRows()
        NaVlakne(
            Sub()
                ' Each town gets an id one above the current count, so Praha is 1, Brno 2 and
                ' Ostrava 3.
                Dim seznam As New ctrlItemList With {.Width = 200}
                Dim form As Form = Formular(seznam)
                For Each mesto As String In {"Praha", "Brno", "Ostrava"}
                    seznam.cmbNovaPolozka.AddItem(mesto, seznam.cmbNovaPolozka.CountItems() + 1)
                Next
                Dim aktualizace As Integer = 0
                AddHandler seznam.PolozkyAktualizovany, Sub(s) aktualizace += 1
                ' With no value chosen in the combo, ReakcePoOdentrovani returns True.
                Assert.True(seznam.ReakcePoOdentrovani())
                ' Choosing id 3 adds Ostrava and raises PolozkyAktualizovany, before
                ' ReakcePoOdentrovani is called again.
                seznam.cmbNovaPolozka.Value = 3
                Assert.True(aktualizace > 0)
                Assert.Equal(New Integer() {3}, seznam.SeznamId.ToArray())
                ' After a choice the method returns False, and the combo's Value is then Nothing,
                ' ready for the next entry.
                Assert.False(seznam.ReakcePoOdentrovani())
                Assert.Null(seznam.cmbNovaPolozka.Value)
                seznam.cmbNovaPolozka.Value = 1
                seznam.ReakcePoOdentrovani()
                Assert.Equal(New Integer() {3, 1}, seznam.SeznamId.ToArray())
                ' Ids and descriptions keep the order of choosing, not id or name order.
                Assert.Equal(New String() {"Ostrava", "Praha"}, seznam.SeznamPopisu.ToArray())
                ' Each chosen pair gets its own row control in the private panel pnlItems.
                Dim radky As Control.ControlCollection = CType(Clen(seznam, "pnlItems"), Panel).Controls
                Assert.Equal(2, radky.Count)
                Dim prvni As ctrlItemListItem = radky(0)
                Dim predOdebranim As Integer = aktualizace
                ' A click on the first row's icon removes id 3 and raises PolozkyAktualizovany
                ' exactly once more.
                Zavolej(prvni, "lblIkona_Click", Nothing, EventArgs.Empty)
                Assert.Equal(New Integer() {1}, seznam.SeznamId.ToArray())
                Assert.Equal(predOdebranim + 1, aktualizace)
                form.Close()
            End Sub)
    End Sub
End Class

Public Class OtherControlTests
    <Fact>
    Public Sub J24_TabsToolbarAddsRemovesAndSelectsByClick()
        NaVlakne(
            Sub()
                Dim zalozky As New TabsToolbar With {.Width = 400, .Height = 24}
                Dim form As Form = Formular(zalozky)
                Dim vybrano As Integer = 0, sirka As Integer = 0
                AddHandler zalozky.SelectedIndexChanged, Sub() vybrano += 1
                AddHandler zalozky.TabsWidthChanged, Sub() sirka += 1
                zalozky.AddTab(0, "Den")
                zalozky.AddTab(0, "Měsíc")
                ' The third argument puts Týden at index 1, so the names read Den, Týden, Měsíc,
                ' as checked below.
                zalozky.AddTab(0, "Týden", 1)
                Assert.Equal(3, sirka)
                Dim sirky As List(Of Integer) = Clen(zalozky, "mo_widths")
                ' TabsWidth is the sum of the tab widths in mo_widths plus 16; the left 8 px of
                ' that margin is also used for the click position below.
                Assert.Equal(16 + sirky.Sum(), zalozky.TabsWidth())
                ' A click in the third tab selects it; clicks above the tabs or on the selected one do not.
                Dim x As Integer = 8 + sirky(0) + sirky(1) + 3
                ' y 2 lies above the tabs, so the selection stays at 0.
                Zavolej(zalozky, "TabsToolbar_MouseClick", Nothing, Mys(x, 2))
                Assert.Equal(0, zalozky.SelectedIndex)
                Zavolej(zalozky, "TabsToolbar_MouseClick", Nothing, Mys(x, 20))
                Assert.Equal(2, zalozky.SelectedIndex)
                Assert.Equal("Měsíc", CType(Clen(zalozky, "mo_names"), List(Of String))(2))
                ' An index past the last tab is ignored and the selection stays 2.
                zalozky.SelectedIndex = 7
                Assert.Equal(2, zalozky.SelectedIndex)
                zalozky.RemoveTabAt(1)
                Assert.Equal(2, CType(Clen(zalozky, "mo_names"), List(Of String)).Count)
                zalozky.SelectedIndex = 0
                ' Over the click, the ignored 7, the removal and the return to 0,
                ' SelectedIndexChanged fired twice.
                Assert.Equal(2, vybrano)
                ' A strip squeezed to nothing, as in a minimized form, draws nothing.
                zalozky.Width = 0
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub J25_GraphicLinkClickAndTransparentPanel()
        NaVlakne(
            Sub()
                Dim odkaz As New GraphicLink With {.Caption = "Nápověda", .Tip = "Otevře nápovědu"}
                Dim panel As New TransparentPanel
                Dim form As Form = Formular(odkaz, panel)
                Dim kliknuto As Integer = 0
                AddHandler odkaz.Click, Sub() kliknuto += 1
                ' A click on either the text or the image label raises the control's own Click.
                Zavolej(odkaz, "lblText_Click", Nothing, EventArgs.Empty)
                Zavolej(odkaz, "lblImage_Click", Nothing, EventArgs.Empty)
                Assert.Equal(2, kliknuto)
                Zavolej(odkaz, "lblText_MouseEnter", Nothing, EventArgs.Empty)
                ' Hovering over the text underlines it.
                Assert.True(CType(Clen(odkaz, "lblText"), Label).Font.Underline)
                ' Disabled, clicks raise nothing and the text turns silver.
                odkaz.Enabled = False
                Zavolej(odkaz, "lblText_Click", Nothing, EventArgs.Empty)
                Assert.Equal(2, kliknuto)
                Assert.Equal(Color.Silver, CType(Clen(odkaz, "lblText"), Label).ForeColor)
                ' The panel is a transparent window whose refresh repaints the parent beneath it.
                Assert.Equal(32, CType(Clen(panel, "CreateParams"), CreateParams).ExStyle And 32)
                Dim prekresleno As Rectangle = Rectangle.Empty
                AddHandler form.Invalidated, Sub(s, e) prekresleno = e.InvalidRect
                ' Refresh on the panel invalidates exactly its bounds on the form beneath it.
                panel.Refresh()
                Assert.Equal(panel.Bounds, prekresleno)
                form.Close()
            End Sub)
    End Sub
End Class
