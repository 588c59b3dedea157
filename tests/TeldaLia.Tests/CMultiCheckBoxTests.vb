''' <summary>
''' Drives CMultiCheckBox the way a user would, through its inner text box and its two dropdown
''' forms, and checks the Text, SeznamId, BitsValue and Values they produce. A second class does the
''' same for the shared TreeViewEx helpers: check propagation toward the root, and saving and
''' restoring which nodes are expanded. Each test runs its body inside NaVlakne and hosts the
''' control on a form built by Formular. Inner controls are reached by name with Clen, private
''' handlers are invoked by name with Zavolej, and an open dropdown is found by its form name with
''' OtevrenyFormular. Barvy builds the three colour items, with ids 1 to 3, that the checklist tests
''' share.
''' </summary>
Public Class CMultiCheckBoxTests
    Private Shared Function Barvy() As CMultiCheckBox
        Dim vyber As New CMultiCheckBox With {.Width = 250}
        vyber.AddItem("červená", 1)
        vyber.AddItem("zelená", 2)
        vyber.AddItem("modrá", 3)
        Return vyber
    End Function

    <Fact>
    Public Sub J17_TypingWithCompletionGivesTextIdsAndBits()
        NaVlakne(
            Sub()
                Dim vyber As CMultiCheckBox = Barvy()
                Dim form As Form = Formular(vyber)
                Dim pole As TextBox = Clen(vyber, "txtText")
                ' Typing a single "č" is enough, because completion fills in the whole item
                ' "červená".
                pole.SelectedText = "č"
                Assert.Equal("červená", vyber.Text)
                ' A ";" keypress starts the next entry, so the "mo" typed next completes to
                ' "modrá" as a second item.
                Zavolej(vyber, "txtText_KeyPress", pole, New KeyPressEventArgs(";"c))
                pole.SelectedText = "mo"
                Assert.Equal("červená; modrá", vyber.Text)
                ' SeznamId lists the ids in the order the entries appear in the text.
                Assert.Equal("1,3", vyber.SeznamId)
                ' Each id n stands for bit 2^(n−1), so ids 1 and 3 give 1 + 4 = 5.
                Assert.Equal(5, vyber.BitsValue)
                ' The value 2 is the bit of id 2 alone, so the text becomes just "zelená".
                vyber.BitsValue = 2
                Assert.Equal("zelená", vyber.Text)
                ' The text follows the order given in SeznamId, not the order of the items.
                vyber.SeznamId = "3,1"
                Assert.Equal("modrá; červená", vyber.Text)
                ' With OnlyItems an unknown entry at the end is refused.
                vyber.OnlyItems = True
                ' The caret is moved to the end so that the new entry is appended after the
                ' existing ones.
                pole.SelectionStart = pole.Text.Length
                Zavolej(vyber, "txtText_KeyPress", pole, New KeyPressEventArgs(";"c))
                pole.SelectedText = "x"
                ' "x" matches no item, so with OnlyItems set it is refused and the text keeps its
                ' trailing "; ".
                Assert.Equal("modrá; červená; ", vyber.Text)
                ' Leaving the box drops the empty and repeated entries.
                pole.Text = "modrá; ; modrá; zelená"
                Zavolej(vyber, "txtText_LostFocus", pole, EventArgs.Empty)
                ' The first "modrá" is kept in its place, and only the repeat and the empty entry
                ' are removed.
                Assert.Equal("modrá; zelená", vyber.Text)
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub J18_ChecklistDropDownWritesText()
        NaVlakne(
            Sub()
                Dim vyber As CMultiCheckBox = Barvy()
                Dim form As Form = Formular(vyber)
                vyber.Text = "zelená"
                ' A mouse-up on the check image opens the checklist dropdown, which starts with
                ' item index 1 (zelená) checked because it matches the text.
                Zavolej(vyber, "imgCheck_MouseUp", Nothing, Mys(1, 1))
                Dim seznam As Form = OtevrenyFormular("frmMultiCheckBox")
                Dim zaskrtnuti As CheckedListBox = Clen(seznam, "lstCheck")
                Assert.True(zaskrtnuti.GetItemChecked(1))
                ' Each check change rewrites the text at once, while the dropdown is still open.
                zaskrtnuti.SetItemChecked(2, True)
                zaskrtnuti.SetItemChecked(1, False)
                Assert.Equal("modrá", vyber.Text)
                Assert.Equal("3", vyber.SeznamId)
                seznam.Close()
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub J18_TreeDropDownsWriteTextAndValues()
        NaVlakne(
            Sub()
                Dim vyber As New CMultiCheckBox With {.Width = 250}
                Dim form As Form = Formular(vyber)
                vyber.SetTreeViewMode(True, False)
                Dim kraj As TreeNode = TreeViewEx.PridejNode(vyber.Tree, Nothing, "Kraj", 10)
                TreeViewEx.PridejNode(vyber.Tree, kraj, "Benešov", 11)
                TreeViewEx.PridejNode(vyber.Tree, kraj, "Kladno", 12)
                ' A grouping node and a typed item have no Id.
                vyber.Tree.Nodes.Add("Ostatní")
                vyber.AddItem("Kladno", 12)
                vyber.AddItem("Jinde")
                vyber.Text = "Kladno; Jinde"
                ' Kladno contributes 12, while "Jinde", added without an id, leaves an empty entry
                ' after the comma.
                Assert.Equal("12,", vyber.Values)
                Zavolej(vyber, "imgCheck_MouseUp", Nothing, Mys(1, 1))
                Dim stromy As Form = OtevrenyFormular("frmMultiTreeView")
                Dim strom As TreeView = Clen(stromy, "trvTree")
                strom.Nodes(0).Nodes(0).Checked = True
                strom.Nodes(0).Nodes(1).Checked = True
                strom.Nodes(1).Checked = True
                ' The timer tick is invoked directly, so the update that normally follows a check
                ' change runs at once.
                Zavolej(stromy, "tmrAfterCheck_Tick", Nothing, EventArgs.Empty)
                Assert.Equal("Benešov; Kladno; Ostatní", vyber.Text)
                ' Ostatní appears in the text but adds nothing to Values, because it has no id.
                Assert.Equal("11,12", vyber.Values)
                stromy.Close()
                ' Reopened, the checks come back from Values.
                Zavolej(vyber, "imgCheck_MouseUp", Nothing, Mys(1, 1))
                stromy = OtevrenyFormular("frmMultiTreeView")
                strom = Clen(stromy, "trvTree")
                Assert.True(strom.Nodes(0).Nodes(1).Checked)
                ' The parent node is not checked on reopening, even though both of its children
                ' are.
                Assert.False(strom.Nodes(0).Checked)
                stromy.Close()

                ' Single choice of leaves only: a click on the parent does nothing, one on a leaf writes it.
                Dim jeden As New CMultiCheckBox With {.Width = 250}
                form.Controls.Add(jeden)
                jeden.SetTreeViewMode(False, True)
                kraj = TreeViewEx.PridejNode(jeden.Tree, Nothing, "Kraj", 10)
                TreeViewEx.PridejNode(jeden.Tree, kraj, "Benešov", 11)
                Zavolej(jeden, "imgCheck_MouseUp", Nothing, Mys(1, 1))
                stromy = OtevrenyFormular("frmMultiTreeView")
                strom = Clen(stromy, "trvTree")
                ' Each click lands 2 px inside the node's bounds, so it falls on that node's
                ' label.
                Dim misto As Rectangle = strom.Nodes(0).Bounds
                Zavolej(stromy, "trvTree_MouseDown", strom, Mys(misto.X + 2, misto.Y + 2))
                Assert.Equal("", jeden.Text)
                misto = strom.Nodes(0).Nodes(0).Bounds
                Zavolej(stromy, "trvTree_MouseDown", strom, Mys(misto.X + 2, misto.Y + 2))
                Assert.Equal("Benešov", jeden.Text)
                Assert.Equal("11", jeden.Values)
                ' A click on a leaf in single-choice mode also closes the dropdown.
                Assert.Null(OtevrenyFormular("frmMultiTreeView"))
                form.Close()
            End Sub)
    End Sub
End Class

''' <summary>
''' Exercises the shared TreeViewEx helpers on a real tree with check boxes.
''' </summary>
Public Class TreeViewExTests
    ' ScrollbarVerticalPosition calls Windows' User32 (GetScrollPos, SetScrollPos) and cannot run
    ' under Mono, so it has no test.
    <Fact>
    Public Sub J27_CheckPropagationAndExpansionState()
        NaVlakne(
            Sub()
                Dim strom As New TreeViewEx With {.CheckBoxes = True}
                Dim form As Form = Formular(strom)
                Dim kraj As TreeNode = TreeViewEx.PridejNode(strom, Nothing, "Kraj", 1)
                Dim okres As TreeNode = TreeViewEx.PridejNode(strom, kraj, "Okres", 2)
                Dim obec1 As TreeNode = TreeViewEx.PridejNode(strom, okres, "Obec 1", 3)
                Dim obec2 As TreeNode = TreeViewEx.PridejNode(strom, okres, "Obec 2", 4)
                ' PridejNode keeps the id in the node's Tag.
                Assert.Equal(4, obec2.Tag)
                ' OznacVetev checks the given node together with every node below it.
                TreeViewEx.OznacVetev(kraj, True)
                Assert.True(obec1.Checked And obec2.Checked And okres.Checked)
                ' One child unchecked: "all" clears the path to the root, "at least one" keeps it.
                obec1.Checked = False
                ' By default a node on the path stays checked only when all of its children are
                ' checked. With Obec 1 cleared, both Okres and Kraj are cleared too.
                TreeViewEx.AktualizujOznaceniCestyKeKoreni(okres)
                Assert.False(okres.Checked Or kraj.Checked)
                TreeViewEx.AktualizujOznaceniCestyKeKoreni(okres, True)
                Assert.True(okres.Checked And kraj.Checked)
                TreeViewEx.OznacVetev(okres, False)
                ' With the whole Okres branch unchecked, not even one child is checked, so the "at
                ' least one" rule clears Kraj as well.
                TreeViewEx.AktualizujOznaceniCestyKeKoreni(okres, True)
                Assert.False(kraj.Checked)

                kraj.Expand()
                ' StavRozbaleni maps each node to whether it is expanded. Here Kraj is expanded
                ' and Okres is not.
                Dim stav As Dictionary(Of TreeNode, Boolean) = TreeViewEx.StavRozbaleni(strom)
                Assert.True(stav(kraj))
                Assert.False(stav(okres))
                strom.ExpandAll()
                ' A node added since saving keeps its own state.
                TreeViewEx.PridejNode(strom, kraj, "Okres 2", 5)
                ' Assigning the saved map undoes ExpandAll for the nodes in it: Kraj stays open
                ' and Okres is collapsed again.
                TreeViewEx.StavRozbaleni(strom) = stav
                Assert.True(kraj.IsExpanded)
                Assert.False(okres.IsExpanded)
                form.Close()
            End Sub)
    End Sub
End Class
