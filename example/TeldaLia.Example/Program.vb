''' <summary>One window hosting one of each TeldaLia control; each result event prints its value.</summary>
Module Program
    ''' <summary>
    ''' Plocha is the one panel that every demo control goes into. Its top-down flow puts each
    ''' caption label directly above its control, and AutoScroll makes the window scroll when the
    ''' controls are taller than it.
    ''' </summary>
    Private ReadOnly Plocha As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .AutoScroll = True}

    ''' <summary>
    ''' Pridej adds a caption label and then the control to Plocha, and returns the same control
    ''' typed as T so the caller can attach handlers without casting. An empty caption still adds an
    ''' empty label; the demo uses that for helpers that belong to the control above them.
    ''' </summary>
    Private Function Pridej(Of T As Control)(ByVal popis As String, ByVal prvek As T) As T
        Plocha.Controls.Add(New Label With {.Text = popis, .AutoSize = True, .Margin = New Padding(3, 6, 3, 0)})
        Plocha.Controls.Add(prvek)
        Return prvek
    End Function

    ''' <summary>
    ''' Convert.ToString turns Nothing into an empty string, so a missing value prints as "name: "
    ''' rather than failing.
    ''' </summary>
    Private Sub Vypis(ByVal co As String, ByVal hodnota As Object)
        Console.WriteLine(co & ": " & Convert.ToString(hodnota))
    End Sub

    ''' <summary>
    ''' Windows Forms controls, dialogs and the clipboard need a single-threaded apartment, so Main
    ''' must run on an STA thread.
    ''' </summary>
    <STAThread>
    Sub Main()
        ' Visual styles must be switched on before any control is created, or the controls keep
        ' the classic look.
        Application.EnableVisualStyles()
        Dim okno As New Form With {.Text = "TeldaLia", .Width = 1260, .Height = 780}
        okno.Controls.Add(Plocha)

        Dim datum = Pridej("DatumTextBox", New DatumTextBox)
        ' TextChanged reports the typed date with its Ok flag, while ButtonClicked reports the
        ' date picked from the calendar.
        AddHandler datum.TextChanged, Sub() Vypis("Datum", datum.Datum.ToShortDateString() & " Ok=" & datum.Ok)
        AddHandler datum.ButtonClicked, Sub() Vypis("Datum z kalendáře", datum.Datum.ToShortDateString())

        Dim odjezd = Pridej("CasTextBox (odjezd)", New CasTextBox)
        AddHandler odjezd.TextChanged, Sub() Vypis("Odjezd", odjezd.CasAsString & " Ok=" & odjezd.Ok)
        ' The speeds feed frmCasIntervalBox, which offers departure + round(km / speed × 60)
        ' minutes for each speed. From 8:00 that gives 8:00 + 120 min = 10:00 at 60 km/h and 8:00
        ' + 90 min = 9:30 at 80 km/h.
        Dim prijezd = Pridej("CasTextBox (příjezd, 120 km, 60 a 80 km/h)", New CasTextBox With {.IntervalKm = 120, .Rychlost1 = 60, .Rychlost2 = 80})
        ' Linking PrvniCasComboBox gives the arrival box the departure time it adds the travel
        ' time to.
        prijezd.PrvniCasComboBox = odjezd
        AddHandler prijezd.TextChanged, Sub() Vypis("Příjezd", prijezd.CasAsString)

        Dim cislo = Pridej("CisloTextBox (-0.00)", New CisloTextBox With {.Format = "-0.00"})
        AddHandler cislo.TextChanged, Sub() Vypis("CisloFloat", cislo.CisloFloat)

        Dim nadrz = Pridej("NadrzTextBox (60 l)", New NadrzTextBox With {.Kapacita = 60})
        AddHandler nadrz.TextChanged, Sub(s) Vypis("StavFloat", nadrz.StavFloat)

        Dim pasmo = Pridej("CasovePasmoTextBox", New CasovePasmoTextBox)
        ' Before a local date-time is set, SECDatumCas stays DateTime.MinValue, so the demo seeds
        ' the box with the current time.
        pasmo.NastavLokalDatumCas(Now)
        AddHandler pasmo.TextChanged, Sub() Vypis("PosunFloat", pasmo.PosunFloat & " " & pasmo.PasmoInfo & " " & pasmo.SECDatumCasString())

        Dim vyber = Pridej("CMultiCheckBox", New CMultiCheckBox With {.Width = 200})
        For Each barva As String In {"červená", "zelená", "modrá"}
            ' Each id is Count + 1 taken before the add, so the ids are 1, 2, 3 in list order; the
            ' tests rely on the same numbering for SeznamId and BitsValue.
            vyber.AddItem(barva, vyber.Items.Count + 1)
        Next
        AddHandler vyber.TextChanged, Sub() Vypis("CMultiCheckBox", vyber.Text & " [" & vyber.SeznamId & "]")

        Dim strom = Pridej("CMultiCheckBox (strom)", New CMultiCheckBox With {.Width = 200})
        ' These flags are the ones the tests use when several tree nodes are checked at once.
        strom.SetTreeViewMode(True, False)
        ' A Nothing parent makes a root node, and the id is stored in the node's Tag. Values later
        ' reports these ids, not the node texts.
        Dim evropa As TreeNode = TreeViewEx.PridejNode(strom.Tree, Nothing, "Evropa", 1)
        TreeViewEx.PridejNode(strom.Tree, evropa, "Praha", 2)
        TreeViewEx.PridejNode(strom.Tree, evropa, "Brno", 3)
        AddHandler strom.TextChanged, Sub() Vypis("Strom", strom.Text & " [" & strom.Values & "]")

        ' The seeker lies under its combo box, which leaves it room for the search button.
        Dim mesta As New TELDALINComboBox With {.Width = 250}
        ' The ids run 1 to 4 in list order; Value reports the id of the chosen town.
        For Each mesto As String In {"Praha", "Brno", "Ostrava", "Plzeň"}
            mesta.AddItem(mesto, mesta.CountItems() + 1)
        Next
        AddHandler mesta.ValueOrTextChanged, Sub() Vypis("Value", mesta.Value)
        Dim hledaniMest As New TELDALINComboSeeker With {.TELDALINCombo = mesta}
        ' Pridej returns the panel typed as Panel, so both the combo box and its seeker can be
        ' added to it in one call.
        Pridej("TELDALINComboBox + TELDALINComboSeeker", New Panel With {.Width = 250, .Height = 46}).Controls.AddRange({mesta, hledaniMest})
        ' SetPosition is called only after AddRange, once the seeker and its combo box share the
        ' same parent.
        hledaniMest.SetPosition()

        ' This single-column table is the one source for ItemsTextBox, OnlyItemsTextBox, the grid
        ' and the list view.
        Dim obce As New DataTable
        obce.Columns.Add("Nazev")
        For Each obec As String In {"Praha", "Pardubice", "Plzeň", "Brno", "Benešov"}
            obce.Rows.Add(obec)
        Next
        Dim trasa = Pridej("ItemsTextBox", New ItemsTextBox With {.Source = obce, .Width = 250})
        AddHandler trasa.TextChanged, Sub() Vypis("ItemsTextBox", trasa.Text)
        Dim jenObce = Pridej("OnlyItemsTextBox", New OnlyItemsTextBox With {.Width = 150})
        ' The 0 passed here is the index of the only column, Nazev.
        jenObce.LoadItems(obce, 0)
        AddHandler jenObce.TextChanged, Sub() Vypis("OnlyItemsTextBox", jenObce.Text)

        ' ButtonClicked reports the preset ItemId, which is 7.
        Dim polozka = Pridej("CItemTextBox", New CItemTextBox With {.ItemName = "Řidič Novák", .ItemId = 7, .Width = 200})
        AddHandler polozka.ButtonClicked, Sub() Vypis("CItemTextBox ButtonClicked", polozka.ItemId)

        Dim seznam = Pridej("ctrlItemList", New ctrlItemList With {.Width = 200})
        For Each mesto As String In {"Praha", "Brno", "Ostrava"}
            ' Items go into the inner combo box used for entering a new item, numbered 1 to 3 as
            ' they are added.
            seznam.cmbNovaPolozka.AddItem(mesto, seznam.cmbNovaPolozka.CountItems() + 1)
        Next
        AddHandler seznam.PolozkyAktualizovany, Sub(s) Vypis("SeznamId", String.Join(",", seznam.SeznamId))
        ' The demo wires Enter itself, so pressing Enter in the new-item combo box runs
        ' ReakcePoOdentrovani.
        AddHandler seznam.cmbNovaPolozka.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then seznam.ReakcePoOdentrovani()

        Dim tlacitko = Pridej("DropdownButton", New Button With {.Text = "Uložit", .Width = 120})
        ' Init takes one callback for a plain click and one for a chosen dropdown item, which
        ' receives that item's text and value; the last flag is passed as True here.
        DropdownButton.Init(tlacitko, Sub(b) Vypis("DropdownButton", "tlačítko"), Sub(b, text, hodnota) Vypis("DropdownButton", text), True)
        ' Each dropdown item carries its own value, 1 or 2, which is handed to the second
        ' callback.
        DropdownButton.AddDropdownItem(tlacitko, "Jako PDF", 1)
        DropdownButton.AddDropdownItem(tlacitko, "Jako XML", 2)

        Dim zalozky = Pridej("TabsToolbar", New TabsToolbar With {.Width = 300, .Height = 24})
        zalozky.AddTab(0, "Den")
        zalozky.AddTab(0, "Týden")
        zalozky.AddTab(0, "Měsíc")
        AddHandler zalozky.SelectedIndexChanged, Sub() Vypis("SelectedIndex", zalozky.SelectedIndex)

        Dim odkaz = Pridej("GraphicLink", New GraphicLink With {.Caption = "Nápověda"})
        AddHandler odkaz.Click, Sub() Vypis("GraphicLink", "Click")

        Dim hledani = Pridej("ctrlFindText", New ctrlFindText With {.Width = 250})
        hledani.FindModAdd(1, "Názvy")
        ' The search handler answers every search with two results, the typed text and that text
        ' with "2" added. Moving through them raises CurrentResultChanged.
        AddHandler hledani.StartSearching, Sub()
                                               Vypis("StartSearching", hledani.Text)
                                               hledani.SetResult(New List(Of Object) From {hledani.Text, hledani.Text & "2"})
                                           End Sub
        AddHandler hledani.CurrentResultChanged, Sub(typ) Vypis("CurrentResult", hledani.CurrentResult())

        ' AllowUserToAddRows is False so the grid shows only the five towns, with no empty new-row
        ' line.
        Dim mrizka = Pridej("DataGridView + DataGridViewSeeker", New DataGridView With {.DataSource = obce, .AllowUserToAddRows = False, .Width = 250, .Height = 120})
        ' CurrentCell can be Nothing when no cell is current, so it is checked before RowIndex is
        ' read.
        AddHandler mrizka.CurrentCellChanged, Sub() If mrizka.CurrentCell IsNot Nothing Then Vypis("Řádek", mrizka.CurrentCell.RowIndex)
        ' The seeker searches the grid named by Grid in the column Nazev. Its empty caption places
        ' it just under the grid.
        Pridej("", New DataGridViewSeeker With {.Grid = mrizka, .GridColumn1 = "Nazev"})

        Dim pohled = Pridej("ListView + ListViewSeeker", New ListView With {.View = View.List, .Width = 250, .Height = 80})
        For Each obec As DataRow In obce.Rows
            pohled.Items.Add(obec(0).ToString())
        Next
        ' SelectedIndexChanged also fires when the selection is cleared, so the item is read only
        ' when at least one is selected.
        AddHandler pohled.SelectedIndexChanged, Sub() If pohled.SelectedItems.Count > 0 Then Vypis("ListView", pohled.SelectedItems(0).Text)
        Pridej("", New ListViewSeeker With {.LV = pohled})

        Dim stromObci = Pridej("TreeViewEx + TreeViewSeeker", New TreeViewEx With {.Width = 250, .Height = 100, .CheckBoxes = True})
        Dim kraj As TreeNode = TreeViewEx.PridejNode(stromObci, Nothing, "Středočeský kraj", 1)
        TreeViewEx.PridejNode(stromObci, kraj, "Benešov", 2)
        TreeViewEx.PridejNode(stromObci, kraj, "Kladno", 3)
        AddHandler stromObci.AfterSelect, Sub(s, e) Vypis("TreeView", e.Node.Text)
        Pridej("", New TreeViewSeeker With {.TreeView = stromObci})

        Dim skin = Pridej("CCtrlSkin", New CCtrlSkin)
        Dim skin2 = Pridej("CCtrlSkin2", New CCtrlSkin2)
        Dim ulozit = Pridej("", New Button With {.Text = "Uložit skin", .Width = 120})
        ' The save button prints the result of UlozZmenu and then calls UlozVyber.
        AddHandler ulozit.Click, Sub()
                                     Vypis("UlozZmenu", skin.UlozZmenu())
                                     skin2.UlozVyber()
                                 End Sub

        ' Application.Run shows the window and blocks until it is closed.
        Application.Run(okno)
    End Sub
End Module
