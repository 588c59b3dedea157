''' <summary>
''' Drives the grid, list and tree seekers and ctrlFindText through their search boxes and private
''' handlers, and checks which row, item, node or result becomes current. Matching ignores case, a
''' match inside the text counts, and the first match in order wins. Down steps to the next match.
''' In the grid and list seekers Enter confirms the match and empties the box. Tree selection runs
''' from a timer, so that test calls the tick handler directly.
''' </summary>
Public Class SeekerTests
    <Fact>
    Public Sub J13_GridSeekerMovesCurrentRow()
        NaVlakne(
            Sub()
                Dim tabulka As New DataTable
                tabulka.Columns.Add("Nazev")
                tabulka.Columns.Add("Kod")
                For Each radek As String() In {({"Praha", "A"}), ({"Brno", "B"}), ({"Pardubice", "E"}), ({"Benešov", "S"})}
                    tabulka.Rows.Add(radek)
                Next
                ' With no new-row placeholder the grid holds exactly the four data rows.
                Dim mrizka As New DataGridView With {.DataSource = tabulka, .AllowUserToAddRows = False}
                Dim hledani As New DataGridViewSeeker With {.Grid = mrizka, .GridColumn1 = "Nazev", .GridColumn2 = "Kod"}
                Dim form As Form = Formular(mrizka, hledani)
                ' Only Benešov, at row 3, contains "be".
                hledani.StartSeeking("BE")
                Assert.Equal(3, mrizka.CurrentCell.RowIndex)
                ' "S" is only a code: the second column is searched when the first misses.
                hledani.txtFind.Text = "s"
                Assert.Equal(3, mrizka.CurrentCell.RowIndex)
                ' No name or code starts with r, yet Praha at row 0 is picked, so a match inside
                ' the text counts.
                hledani.txtFind.Text = "r"
                Assert.Equal(0, mrizka.CurrentCell.RowIndex)
                ' Down moves to the next matching row, Brno.
                Zavolej(hledani, "txtFind_KeyDown", hledani.txtFind, New KeyEventArgs(Keys.Down))
                Assert.Equal(1, mrizka.CurrentCell.RowIndex)
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub EnterInGridAndListSeekersConfirmsAndKeepsTheRow()
        NaVlakne(
            Sub()
                Dim tabulka As New DataTable
                tabulka.Columns.Add("Nazev")
                tabulka.Rows.Add("Praha") : tabulka.Rows.Add("Brno")
                Dim mrizka As New DataGridView With {.DataSource = tabulka, .AllowUserToAddRows = False}
                Dim pohled As New ListView With {.View = View.List}
                pohled.Items.Add("Praha") : pohled.Items.Add("Brno")
                Dim hledaniMrizky As New DataGridViewSeeker With {.Grid = mrizka, .GridColumn1 = "Nazev"}
                Dim hledaniPohledu As New ListViewSeeker With {.LV = pohled}
                Dim form As Form = Formular(mrizka, hledaniMrizky, pohled, hledaniPohledu)
                Dim potvrzeno As Integer = 0
                ' Each seeker raises SeekerEntruje once on Enter, so the count must reach 2.
                AddHandler hledaniMrizky.SeekerEntruje, Sub() potvrzeno += 1
                AddHandler hledaniPohledu.SeekerEntruje, Sub() potvrzeno += 1
                For Each pole As TextBox In {hledaniMrizky.txtFind, hledaniPohledu.txtFind}
                    pole.Text = "brno"
                    ' Enter as the windowing system hands it to the box: Mono inserts only vbLf.
                    pole.Focus()
                    ' 0x100 is WM_KEYDOWN and 0x102 is WM_CHAR carrying carriage return 13, the
                    ' pair a real Enter press produces.
                    Zprava(pole, &H100, Keys.Enter, 0)
                    Zprava(pole, &H102, 13, 0)
                    Assert.Equal("", pole.Text)
                Next
                Assert.Equal(2, potvrzeno)
                ' Confirming leaves the matched row current and the matched item selected.
                Assert.Equal(1, mrizka.CurrentCell.RowIndex)
                Assert.True(pohled.Items(1).Selected)
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub J14_ListViewSeekerSelectsItem()
        NaVlakne(
            Sub()
                Dim pohled As New ListView With {.View = View.Details}
                pohled.Columns.Add("Obec") : pohled.Columns.Add("Kraj")
                pohled.Items.Add("Praha").SubItems.Add("Praha")
                pohled.Items.Add("Kladno").SubItems.Add("Středočeský")
                pohled.Items.Add("Brno").SubItems.Add("Jihomoravský")
                ' LVSubItemIdx = 1 makes the Kraj column searched as well as the item text.
                Dim hledani As New ListViewSeeker With {.LV = pohled, .LVSubItemIdx = 1}
                Dim form As Form = Formular(pohled, hledani)
                hledani.StartSeeking("brn")
                Assert.True(pohled.Items(2).Selected)
                ' "středo" matches only Kladno's region, and the earlier selection is dropped, so
                ' a single item stays selected.
                hledani.txtFind.Text = "středo"
                Assert.True(pohled.Items(1).Selected)
                Assert.False(pohled.Items(2).Selected)
                hledani.txtFind.Text = "a"
                Assert.True(pohled.Items(0).Selected)
                ' Down from Praha goes to Kladno, the next item containing a.
                Zavolej(hledani, "txtFind_KeyDown", hledani.txtFind, New KeyEventArgs(Keys.Down))
                Assert.True(pohled.Items(1).Selected)
                hledani.txtFind.Text = "qq"
                Assert.Contains("nenalezeno", CType(Clen(hledani, "lblPos"), Label).Text)
                ' Enter with no item selected still empties the box, so the next key searches again.
                pohled.SelectedItems.Clear()
                ' Enter arrives in the box as a trailing line feed.
                hledani.txtFind.Text = "qq" & vbLf
                Assert.Equal("", hledani.txtFind.Text)
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub J15_TreeViewSeekerSelectsNode()
        NaVlakne(
            Sub()
                Dim strom As New TreeViewEx
                Dim kraj As TreeNode = TreeViewEx.PridejNode(strom, Nothing, "Středočeský kraj", 1)
                Dim benesov As TreeNode = TreeViewEx.PridejNode(strom, kraj, "Benešov", 2)
                Dim kladno As TreeNode = TreeViewEx.PridejNode(strom, kraj, "Kladno", 3)
                Dim hledani As New TreeViewSeeker With {.TreeView = strom}
                Dim form As Form = Formular(strom, hledani)
                hledani.txtFind.Text = "kladno"
                ' Selection is done on the timer, so ticks are called several times before
                ' checking.
                For i As Integer = 1 To 5
                    Zavolej(hledani, "tmrSelect_Tick", Nothing, EventArgs.Empty)
                Next
                Assert.Same(kladno, strom.SelectedNode)
                hledani.txtFind.Text = "E"
                For i As Integer = 1 To 5
                    Zavolej(hledani, "tmrSelect_Tick", Nothing, EventArgs.Empty)
                Next
                ' The region node comes first in tree order and contains e, so it wins over
                ' Benešov.
                Assert.Same(kraj, strom.SelectedNode)
                Zavolej(hledani, "txtFind_KeyDown", hledani.txtFind, New KeyEventArgs(Keys.Down))
                Assert.Same(benesov, strom.SelectedNode)
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub J16_FindTextSearchesAndStepsThroughResults()
        NaVlakne(
            Sub()
                Dim hledani As New ctrlFindText With {.Width = 300}
                Dim form As Form = Formular(hledani)
                ' The first mode added becomes the current one.
                hledani.FindModAdd(1, "Názvy")
                hledani.FindModAdd(2, "Kódy")
                Assert.Equal(1, hledani.FindMode)
                hledani.FindMode = 2
                Assert.Equal("Kódy", CType(Clen(hledani, "lblFindMode"), Label).Text)
                Dim zmeny As New List(Of ctrlFindText.ResultChangeType)
                Dim zavreno As Boolean = False
                AddHandler hledani.StartSearching, Sub() hledani.SetResult(New List(Of Object) From {"a", "b", "c"})
                AddHandler hledani.CurrentResultChanged, Sub(typ) zmeny.Add(typ)
                AddHandler hledani.ResultClose, Sub() zavreno = True
                ' Searching for nothing does not start.
                hledani.StartSearch()
                Assert.Null(hledani.CurrentResult())
                hledani.Text = "Praha"
                ' Enter raises StartSearching; the handler supplies three results, and the first
                ' becomes current with change type Init.
                Zavolej(hledani, "txtFind_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))
                Assert.Equal("a", hledani.CurrentResult())
                Zavolej(hledani, "txtFind_KeyDown", Nothing, New KeyEventArgs(Keys.Down))
                Zavolej(hledani, "txtFind_KeyDown", Nothing, New KeyEventArgs(Keys.Down))
                ' The third Down is already on the last result, so it neither moves nor records a
                ' change: only two NextResult entries appear.
                Zavolej(hledani, "txtFind_KeyDown", Nothing, New KeyEventArgs(Keys.Down))
                Assert.Equal("c", hledani.CurrentResult())
                Zavolej(hledani, "txtFind_KeyDown", Nothing, New KeyEventArgs(Keys.Up))
                Assert.Equal("b", hledani.CurrentResult())
                Assert.Equal({ctrlFindText.ResultChangeType.Init, ctrlFindText.ResultChangeType.NextResult, ctrlFindText.ResultChangeType.NextResult, ctrlFindText.ResultChangeType.PrevResult}, zmeny.ToArray())
                ' Deleting b with NextResult makes the following result c current.
                hledani.DeleteCurrentResult(ctrlFindText.ResultChangeType.NextResult)
                Assert.Equal("c", hledani.CurrentResult())
                ' Closing raises ResultClose, drops the results and clears the text.
                Zavolej(hledani, "imgResultClose_MouseClick", Nothing, Nothing)
                Assert.True(zavreno)
                Assert.Null(hledani.CurrentResult())
                Assert.Equal("", hledani.Text)
                form.Close()
            End Sub)
    End Sub
End Class
