' Provides a text box whose text lists several item texts joined by a one-character separator (";"
' by default), with a button that opens a check-list or tree-view popup. Items are loaded from
' data views, tables, binding sources or AddItem, and are indexed by upper-case text for lookup.
' Each edit of the inner text box passes through txtText_TextChanged. That handler finds the
' segment under the caret, autocompletes it from the item list or removes it, recomputes Values
' and raises the control's own TextChanged events. The ml_ignoruj flag lets internal writes to the
' text box skip that logic. Tree-view mode, set by SetTreeViewMode, computes ids into Values and
' adds single-select and arrow-key item cycling.
Option Explicit On
Option Strict On

Imports System.Text
Imports TeldalinLNG

Partial Public Class CMultiCheckBox

#Region "data"
  ''' <summary>
  ''' Marker written into Values, in tree-view mode, for each segment that matches no item;
  ''' NejakaNeznamaValue looks for it.
  ''' </summary>
  Private Const NeznamaValue As String = "#???#"
  ''' <summary>
  ''' Item ids joined by mc_oddelovacValues, rebuilt by ObnovValues or set directly by
  ''' SetTextAndValues.
  ''' </summary>
  Private mc_values As String = ""
  ''' <summary>
  ''' Comma-joined texts of entered segments whose upper-case text belongs to more than one item.
  ''' </summary>
  Private mc_duplicity As String = ""
  ''' <summary>
  ''' Start and end (exclusive) of the segment under the caret, and its zero-based position, stored
  ''' by txtText_TextChanged and used later in the same pass.
  ''' </summary>
  Private mn_zacatekIndex As Integer = 0
  Private mn_konecIndex As Integer = 0
  Private mn_poradi As Integer = 0
  ''' <summary>
  ''' When False, txtText_TextChanged reuses the segment bounds from the previous pass instead of
  ''' recomputing them from the caret.
  ''' </summary>
  Private ml_menitIndexy As Boolean = True
  ''' <summary>
  ''' Set by the Delete key so that the next TextChanged pass does not autocomplete; that pass
  ''' clears it again.
  ''' </summary>
  Private ml_jednorazoveNedoplnuj As Boolean = False
  ''' <summary>
  ''' Raised only for the duration of a Text assignment, so programmatic text is matched but not
  ''' extended to a longer item.
  ''' </summary>
  Private ml_nedoplnuj As Boolean = False
  ''' <summary>
  ''' While True, txtText_TextChanged stops after updating mc_posledniText, and the Text setter adds
  ''' no unknown items. Every internal write to txtText sets it in a Try and clears it in Finally.
  ''' </summary>
  Private ml_ignoruj As Boolean = False
  ''' <summary>
  ''' Last inner text seen by txtText_TextChanged; a change event that produces the same text is
  ''' ignored.
  ''' </summary>
  Private mc_posledniText As String = ""
  ''' <summary>
  ''' Raw, untrimmed segments of the last accepted text, indexed by position. OnlyItems mode uses
  ''' them to restore a segment the user mistyped.
  ''' </summary>
  Private mc_zadaneTexty() As String = {""}
  Private mo_itemsList As New List(Of CKROBComboBoxItem)
  ''' <summary>
  ''' Upper-case text mapped to the first item with that text; the dictionary that autocompletion
  ''' and id lookup use.
  ''' </summary>
  Private mo_itemsHash As New SortedDictionary(Of String, CKROBComboBoxItem)
  ''' <summary>
  ''' Upper-case text mapped to the second item with that text; any further copies are not recorded
  ''' anywhere.
  ''' </summary>
  Private mo_itemsDuplicit As New SortedDictionary(Of String, CKROBComboBoxItem)

  Private mo_frmItems As frmMultiCheckBox

  ' 25.8.2009, aby fungoval podstrom ve formu, ktery chce menu rozdelovat v ramci tohoto tridnimu formu na podstromy
  Private ml_treeViewMode As Boolean = False
  Private ml_treeViewModeMulti As Boolean = False
  Private ml_treeViewModeOnlyLeafs As Boolean = False
  Private mo_treeView As TreeView = Nothing
  Private mo_frmTree As frmMultiTreeView
  ''' <summary>
  ''' The button image drawn is mn_BaseImageIndex + mn_CheckImageIndex. The state part is 0 normal,
  ''' 1 pressed, 2 hover and 3 disabled, and tree-view mode moves the base to 4.
  ''' </summary>
  Private mn_BaseImageIndex As Integer = 0
  Private mn_CheckImageIndex As Integer = 0

  Private mc_title As String = ""
  ''' <summary>
  ''' Separator between item texts in Text; it is always written followed by one space.
  ''' </summary>
  Private mc_oddelovac As Char = ";"c
  Private ml_onlyItems As Boolean = False
  ''' <summary>
  ''' Separator used between ids in Values and SeznamId; it is distinct from the text separator.
  ''' </summary>
  Private mc_oddelovacValues As Char = ","c
  ''' <summary>
  ''' When True, ResizeControls centres the text box vertically instead of placing it at the top.
  ''' </summary>
  Private ml_forGrid As Boolean = False
#End Region

#Region "public api"
  Public Sub PrepareToGridEdit(ByVal fl_hideborder As Boolean)
    ' Hiding the border is optional; the back colour and grid layout flag are always applied.
    If fl_hideborder Then
      txtText.BorderStyle = BorderStyle.None
    End If
    Me.BackColor = Skinovani.Barva("SystemColors.Window", True, False)
    ml_forGrid = True
  End Sub

  Public ReadOnly Property Items() As List(Of CKROBComboBoxItem)
    Get
      Return mo_itemsList
    End Get
  End Property

  Public Property OnlyItems() As Boolean
    Get
      Return ml_onlyItems
    End Get
    Set(ByVal value As Boolean)
      ml_onlyItems = value
    End Set
  End Property

  Public Property MaxLength() As Integer
    Get
      Return Me.txtText.MaxLength
    End Get
    Set(ByVal value As Integer)
      txtText.MaxLength = value
    End Set
  End Property

  ' Retezec odctadlujici polozky
  Public Property Oddelovac() As String
    Get
      Return CStr(mc_oddelovac)
    End Get
    Set(ByVal value As String)
      ' An empty value falls back to ";" and a longer value keeps only its first character, so
      ' mc_oddelovac always holds exactly one character.
      If value.Length = 0 Then
        value = ";"
      ElseIf value.Length > 1 Then
        value = value.Substring(0, 1)
      End If
      ' Existing separators are rewritten through the Text setter, so listeners receive change
      ' events and segments not yet known are added as items.
      Me.Text = Me.Text.Replace(CStr(mc_oddelovac), value)
      mc_oddelovac = value.Chars(0)
    End Set
  End Property

  ' Titulek pro dialogy s vyberem polozek
  Public Property Title() As String
    Get
      Return mc_title
    End Get
    Set(ByVal value As String)
      mc_title = value
    End Set
  End Property


  ' Zapsane texty oddelene oddelovacem
  Public Overrides Property Text() As String
    Get
      Return Me.txtText.Text
    End Get
    Set(ByVal value As String)
      ' Assigning the current text raises no events and adds no items.
      If Me.txtText.Text = value Then
        Exit Property
      End If

      ' V rezimu TreeView se nezname prvky do seznamu nepridavaji
      If Not ml_ignoruj AndAlso Not ml_treeViewMode Then
        ' Outside tree-view mode, each trimmed, non-empty segment that no item matches is added as
        ' an item with no Id. For example, "Red; Foo" adds "Foo" when only "Red" exists.
        For Each fc_prvek As String In value.Split(mc_oddelovac)
          fc_prvek = fc_prvek.Trim
          If fc_prvek.Length > 0 AndAlso Not mo_itemsHash.ContainsKey(fc_prvek.ToUpper) Then
            AddItem(fc_prvek, Nothing)
          End If
        Next
      End If


      ' Pri nastaveni textu by se nemelo nedoplnovat
      Dim nedoplnuj = Me.ml_nedoplnuj
      Try
        ' Suppresses extension to longer items while the inner text box processes this value; the
        ' earlier flag value is restored even if the assignment throws.
        If Not value Is Nothing AndAlso value.Length > 1 AndAlso Not ml_ignoruj Then
          Me.ml_nedoplnuj = True
        End If
        Me.txtText.Text = value


      Finally
        Me.ml_nedoplnuj = nedoplnuj
      End Try
      ' The inner TextChanged handler may already have raised these events during the assignment
      ' above, so listeners can receive them more than once.
      ObnovValues()

      RaiseEvent TextChanged() ' oznamime, ze se ZMENIL TEXT
      RaiseEvent TextChangedWithSender(Me)  ' stejne jako predchozi, ale se senderem
    End Set
  End Property

  ' Odpovidajici hodnoty prvku vyplneneho textu Text()
  Public ReadOnly Property Values() As String
    Get
      Return Me.mc_values
    End Get
  End Property

  ' Odpovidajici hodnoty prvku vyplneneho textu Text(), pouzije toupravu values -> integer
  Public Function ValuesAsInt(Optional ByVal fn_defValue As Integer = -1) As Integer
    ' A multi-id string such as "3,5", or an empty one, cannot be converted, so the default is
    ' returned.
    Try
      Return Convert.ToInt32(mc_values)
    Catch ex As Exception
      Return fn_defValue
    End Try
  End Function

  Public Property SeznamId() As String
    Get
      ' Z prepsanych textu musi udelat hodnoty
      Dim fh_pouzite As New Dictionary(Of String, Object)
      Dim fc_id_sb As New StringBuilder
      ' Segments are compared case-insensitively and each one is emitted only once. Matched
      ' segments give the item Id and unmatched ones give their trimmed text. For example, with 1
      ' "Red" and 2 "Blue", the text "blue; Red; BLUE; x" gives "2,1,x".
      For Each fc_hodnota1 As String In Me.txtText.Text.Split(mc_oddelovac)
        Dim fc_hodnota2 As String = fc_hodnota1.Trim

        ' Pokud hodnota existuje v hash tabulce, vratim jeji Id, jinak vracim puvodni text
        Dim fc_hodnotaUpper As String = fc_hodnota2.ToUpper

        If Not fh_pouzite.ContainsKey(fc_hodnotaUpper) Then
          fh_pouzite(fc_hodnotaUpper) = Nothing

          If fc_id_sb.Length > 0 Then fc_id_sb.Append(mc_oddelovacValues)
          Dim fo_item As CKROBComboBoxItem = Nothing
          If mo_itemsHash.TryGetValue(fc_hodnotaUpper, fo_item) Then
            fc_id_sb.Append(fo_item.Id)
          Else
            fc_id_sb.Append(fc_hodnota2)
          End If
        End If
      Next

      Return fc_id_sb.ToString
    End Get

    Set(ByVal value As String)
      Dim fc_sb As New StringBuilder
      ' Each comma-separated part that equals the integer Id of an item becomes that item's text,
      ' and any other part is kept literally. The result is joined with the separator and a space.
      For Each fc_hodnota As String In value.Split(mc_oddelovacValues)
        If fc_sb.Length > 0 Then
          fc_sb.Append(mc_oddelovac)
          fc_sb.Append(" ")
        End If

        ' driv jela pouze hodnota, ale muze prijit i neco jineho, pak to davat jako text do boxu
        Try
          Dim fl_nalezeno As Boolean = False
          Dim fn_value = CInt(fc_hodnota)
          For Each fo_item In mo_itemsList
            If CInt(fo_item.Id) = fn_value Then
              fc_sb.Append(fo_item.Text)
              fl_nalezeno = True
              Exit For
            End If
          Next

          If fl_nalezeno Then Continue For
        Catch ex As Exception
          ' proste to zasereme tim textem v hodnote
        End Try

        fc_sb.Append(fc_hodnota)
      Next

      ' The inner text box is written directly, so unknown parts are not added as items, but the
      ' TextChanged handler still runs its autocompletion on the new text.
      txtText.Text = fc_sb.ToString
    End Set
  End Property


  ' Texty polozek, ktere jsou v seznamu vicekrat se stejnym upper textem
  Public ReadOnly Property Duplicity() As String
    Get
      Return mc_duplicity
    End Get
  End Property

  Public Function NejakaNeznamaValue() As Boolean
    Return Me.mc_values.Contains(NeznamaValue)
  End Function

  Public Sub SelectAll()
    Me.txtText.SelectAll()
  End Sub

  ' Zada se text do boxu; pokud text boxu zacina zadanym textem, vybere se zbytek za nim
  Public Sub InitText(ByVal fc_text As String)
    Me.txtText.Text = fc_text
    ' The TextChanged handler may have autocompleted the text during the assignment. If the result
    ' still begins with the given text, the completed remainder is selected so further typing
    ' replaces it.
    If Me.txtText.Text.ToUpper.StartsWith(fc_text.ToUpper) Then
      Me.txtText.SelectionStart = fc_text.Length
      Me.txtText.SelectionLength = Me.txtText.Text.Length - fc_text.Length
    End If
  End Sub

  ' Nastavi zapsany text a vsechny vypoctene hodnoty (muze vstoupit neexistujici kombinace pro text v Text, ktera
  ' by jindy nevznikla)
  Public Sub SetTextAndValues(ByVal fc_text As String, ByVal fc_values As String)
    ' Unknown segments are not added as items here; the caller's values then replace whatever
    ' ObnovValues computed.
    ml_ignoruj = True
    Try
      Me.Text = fc_text
    Finally
      ml_ignoruj = False
    End Try

    mc_duplicity = ""
    Me.mc_values = fc_values
    RaiseEvent TextChanged()  ' oznamime, ze se zmenil text
    RaiseEvent TextChangedWithSender(Me) ' totez se senderem
  End Sub

  Public Function OddelovacValues() As Char
    Return mc_oddelovacValues
  End Function

  ' Prepocitani pole Items na bitovou hodnotu v nasem poradi
  Public Property BitsValue() As Integer
    Get
      ' Bit i stands for Items(i), matched by trimmed upper text. An Integer has room for at most
      ' 31 item bits, so later items get none. With items A, B, C, the text "C; A" gives 1 Or 4 = 5.
      Dim fh_pouzite As Dictionary(Of String, Object) = Me.UsedItems(True)

      Dim fn_vysledek As Integer = 0
      Dim fn_koeficient As Long = 1

      For fn_i As Integer = 0 To Math.Min(Me.Items.Count, 31) - 1
        If fh_pouzite.ContainsKey(Me.Items(fn_i).UpperText.Trim()) Then
          fn_vysledek = fn_vysledek Or CInt(fn_koeficient)
        End If

        fn_koeficient = fn_koeficient * 2
      Next

      Return fn_vysledek
    End Get
    Set(ByVal value As Integer)
      ' Builds "; A; C" from the set bits, then cuts the leading separator and space. For example,
      ' with items A, B, C and value 5 the text becomes "A; C".
      Dim fc_pouzite As String = ""
      Dim fn_bit As Long = 1

      For fn_i As Integer = 0 To Math.Min(Me.Items.Count, 31) - 1
        If (value And fn_bit) <> 0 Then
          fc_pouzite += Me.Oddelovac & " " & Me.Items(fn_i).Text
        End If

        fn_bit = fn_bit * 2
      Next

      If fc_pouzite.Length > 0 Then
        Me.Text = fc_pouzite.Substring((Me.Oddelovac & " ").Length)
      Else
        Me.Text = ""
      End If
    End Set
  End Property

  Public Sub SetTreeViewMode(ByVal fl_multiselect As Boolean, ByVal fl_onlyLeafs As Boolean)
    ' Single-item mode always expects a multi-select tree, so combining multi-select with
    ' leaves-only is refused.
    If fl_multiselect AndAlso fl_onlyLeafs Then Throw New Exception("fl_multiselect and fl_onlyLeafs are true!")

    ml_treeViewMode = True
    ml_treeViewModeMulti = fl_multiselect
    ml_treeViewModeOnlyLeafs = fl_onlyLeafs
    mn_BaseImageIndex = 4
    mo_treeView = New TreeView()
  End Sub

  ' Vrati TreeView pro nacteni polozek
  Public ReadOnly Property Tree() As TreeView
    Get
      Return mo_treeView
    End Get
  End Property

#End Region

#Region "imgCheck"
  Private Sub imgCheck_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles imgCheck.Paint
    ' The image is drawn 2 pixels from the left and centred vertically for a 16-pixel-high image.
    imlCheck.Draw(e.Graphics, 2, (Me.Height - 16) \ 2, mn_BaseImageIndex + mn_CheckImageIndex)
  End Sub

  Private Sub imgCheck_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgCheck.MouseEnter
    If Me.Enabled Then
      mn_CheckImageIndex = 2
      imgCheck.Refresh()
    End If
  End Sub

  Private Sub imgCheck_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgCheck.MouseLeave
    If Me.Enabled Then
      mn_CheckImageIndex = 0
      imgCheck.Refresh()
    End If
  End Sub

  Private Sub imgCheck_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgCheck.MouseDown
    If Me.Enabled Then
      mn_CheckImageIndex = 1
      imgCheck.Refresh()
    End If
  End Sub

  Private Sub imgCheck_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgCheck.MouseUp
    If Me.Enabled Then
      If ml_treeViewMode Then
        ' If the previous tree popup's ZavrenoTS lies within the last 200 ms, the click is
        ' ignored, so the popup does not reopen right after it closes.
        If Not mo_frmTree Is Nothing AndAlso mo_frmTree.ZavrenoTS > Date.Now.AddMilliseconds(-200) Then Return


        mn_CheckImageIndex = 2
        imgCheck.Refresh()

        mo_frmTree = New frmMultiTreeView(Me, ml_treeViewModeMulti, ml_treeViewModeOnlyLeafs)
        mo_frmTree.Text = mc_title
        ' The popup is positioned against the control's bottom-right corner in screen coordinates.
        ' It is at least as wide as the control and at least 100 pixels high.
        PracCest.UmistitDialog(mo_frmTree, PracCest.eUmistitDialogRezim.PravyHorniRoh, Me.PointToScreen(New Drawing.Point(Me.Width, Me.Height)), Math.Max(Me.Width, mo_frmTree.MaxWidth()), Math.Max(100, mo_frmTree.TotalHeight()), False, False)
        mo_frmTree.Show()
      Else
        If Not mo_frmItems Is Nothing AndAlso mo_frmItems.ZavrenoTS > Date.Now.AddMilliseconds(-200) Then Return
        mn_CheckImageIndex = 2
        imgCheck.Refresh()

        mo_frmItems = New frmMultiCheckBox(Me)
        mo_frmItems.Text = mc_title
        ' The check-list popup gets the control's width and a height of 0, leaving its height to
        ' UmistitDialog and the form.
        PracCest.UmistitDialog(mo_frmItems, PracCest.eUmistitDialogRezim.PravyHorniRoh, Me.PointToScreen(New Drawing.Point(Me.Width, Me.Height)), Me.Width, 0, False, False)
        mo_frmItems.Show()
      End If
    End If
  End Sub
#End Region

#Region "itemsList"
  ' Vymazani prvku v boxu (neni to pres hodnotu prazdneho retezce, protoze potomek tridy
  ' by mohl prazdny string ignorovat -> tam asi nic vymazavat nebudu
  Public Sub ClearItems()
    ' The text is cleared only when non-empty, so clearing an empty box raises no change events.
    If txtText.Text.Length > 0 Then
      Me.txtText.Text = ""
      ObnovValues()

      RaiseEvent TextChanged() ' oznamime, ze se zmenil text
      RaiseEvent TextChangedWithSender(Me) ' stejne jako predchozi, ale se senderem
    End If

    ClearOnlyItems()
  End Sub

  ' Jen itemsList pro obnovu/zmenu obsahu item listu bez udality zmeny obsahu boxu
  Public Sub ClearOnlyItems()
    ' All three collections must be cleared together, because the two dictionaries only index
    ' entries of the list.
    mo_itemsList.Clear()
    mo_itemsHash.Clear()
    mo_itemsDuplicit.Clear()
  End Sub

  ''' <summary>
  ''' Rebuilds both lookups from the list in list order, so the first item with a given upper text
  ''' wins the hash and the second is recorded as a duplicate.
  ''' </summary>
  Private Sub RefreshItemsHash()
    mo_itemsHash.Clear()
    mo_itemsDuplicit.Clear()

    For Each fo_item As CKROBComboBoxItem In mo_itemsList
      If Not mo_itemsHash.ContainsKey(fo_item.UpperText) Then
        mo_itemsHash.Add(fo_item.UpperText, fo_item)

      ElseIf Not mo_itemsDuplicit.ContainsKey(fo_item.UpperText) Then
        mo_itemsDuplicit.Add(fo_item.UpperText, fo_item)

      End If
    Next
  End Sub

  Public Sub LoadItems(ByVal fo_view As DataView, ByVal fc_ColId As String, ByVal fc_ColText As String, Optional ByVal fc_neurcen As String = "")
    LoadItems_Internal(fo_view, fc_ColId, fc_ColText, fc_neurcen)
  End Sub

  Public Sub LoadItems(ByVal fo_view As DataView, ByVal fn_ColId As Integer, ByVal fn_ColText As Integer, Optional ByVal fc_neurcen As String = "")
    LoadItems_Internal(fo_view, fn_ColId, fn_ColText, fc_neurcen)
  End Sub

  Public Sub LoadItems(ByVal fo_Table As DataTable, ByVal fc_ColId As String, ByVal fc_ColText As String, Optional ByVal fc_neurcen As String = "")
    LoadItems_Internal(New DataView(fo_Table), fc_ColId, fc_ColText, fc_neurcen)
  End Sub

  Public Sub LoadItems(ByVal fo_Table As DataTable, ByVal fn_ColId As Integer, ByVal fn_ColText As Integer, Optional ByVal fc_neurcen As String = "")
    LoadItems_Internal(New DataView(fo_Table), fn_ColId, fn_ColText, fc_neurcen)
  End Sub

  Public Sub LoadItems(ByVal fo_BindingSource As BindingSource, ByVal fc_ColId As String, ByVal fc_ColText As String, Optional ByVal fc_neurcen As String = "")
    LoadItems_Internal(fo_BindingSource.List, fc_ColId, fc_ColText, fc_neurcen)
  End Sub

  Public Sub LoadItems(ByVal fo_BindingSource As BindingSource, ByVal fn_ColId As Integer, ByVal fn_ColText As Integer, Optional ByVal fc_neurcen As String = "")
    LoadItems_Internal(fo_BindingSource.List, fn_ColId, fn_ColText, fc_neurcen)
  End Sub

  ''' <summary>
  ''' Clears the current text (raising change events when it was non-empty) and all items before
  ''' loading.
  ''' </summary>
  Private Sub LoadItems_Internal(ByVal fo_List As IList, ByVal fo_ColId As Object, ByVal fo_ColText As Object, ByVal fc_neurcen As String)
    ClearItems()
    If Not fo_List Is Nothing Then
      ' Every list element is cast to DataRowView, so a BindingSource over other object types
      ' fails here.
      For Each fo_Row As DataRowView In fo_List
        Dim fo_item As New CKROBComboBoxItem()
        ' A boxed Integer selects the column by index, and any other value is used as the column
        ' name. The Id is stored as the raw cell value and the text as its ToString.
        If fo_ColId.GetType() Is GetType(Integer) Then
          fo_item.Id = fo_Row.Item(Convert.ToInt32(fo_ColId))
        Else
          fo_item.Id = fo_Row.Item(CStr(fo_ColId))
        End If


        If fo_ColText.GetType() Is GetType(Integer) Then
          fo_item.Text = fo_Row.Item(Convert.ToInt32(fo_ColText)).ToString
        Else
          fo_item.Text = fo_Row.Item(CStr(fo_ColText)).ToString
        End If

        fo_item.UpperText = fo_item.Text.ToUpper

        mo_itemsList.Add(fo_item)
      Next

      ' The optional placeholder text becomes the last item and has no Id.
      If fc_neurcen.Length > 0 Then AddItem(fc_neurcen, Nothing)
    End If

    ' Rows above were added to the list without indexing, so the dictionaries must be rebuilt
    ' before lookups work.
    RefreshItemsHash()
  End Sub


  ' Pridani prvku do itemsListu
  Public Sub AddItem(ByVal fc_text As String, Optional ByVal fo_id As Object = Nothing)
    ' Unlike LoadItems_Internal, this updates both dictionaries at once. A duplicate text still
    ' goes into the list but keeps the first item's hash entry.
    Dim fo_item As New CKROBComboBoxItem()

    fo_item.Id = fo_id
    fo_item.Text = fc_text
    fo_item.UpperText = fo_item.Text.ToUpper

    mo_itemsList.Add(fo_item)

    If Not mo_itemsHash.ContainsKey(fo_item.UpperText) Then
      mo_itemsHash.Add(fo_item.UpperText, fo_item)

    ElseIf Not mo_itemsDuplicit.ContainsKey(fo_item.UpperText) Then
      mo_itemsDuplicit.Add(fo_item.UpperText, fo_item)
    End If
  End Sub



  Private Function OnlyOneItem() As Boolean
    ' Only single-select tree-view mode limits the box to one item; in every other case any number
    ' of items is allowed.
    If ml_treeViewMode Then
      Return Not ml_treeViewModeMulti
    End If

    Return False
  End Function
#End Region


#Region "protected"
  ' Texty zapsane v boxu (bez opakovani)
  Private Function UsedItems(ByVal fl_toUpper As Boolean) As Dictionary(Of String, Object)
    ' Z prepsanych textu musi udelat hodnoty
    Dim fh_pouzite As New Dictionary(Of String, Object)
    ' Empty segments produce an "" key, so a trailing separator adds one empty entry.
    For Each fc_hodnota1 As String In txtText.Text.Split(Oddelovac(0))
      Dim fc_hodnota2 As String
      If fl_toUpper Then
        fc_hodnota2 = fc_hodnota1.Trim.ToUpper
      Else
        fc_hodnota2 = fc_hodnota1.Trim
      End If

      If Not fh_pouzite.ContainsKey(fc_hodnota2) Then fh_pouzite.Add(fc_hodnota2, Nothing)
    Next
    Return fh_pouzite
  End Function

  ' Zadane texty do textboxu se pouzivaji pri "Leave" a pri zmene textu
  Private Sub ObnovZadaneTexty()
    ' The segments are kept untrimmed, so the separator count, and therefore the positions from
    ' ZjistiPoradi, line up with this array.
    mc_zadaneTexty = txtText.Text.Split(mc_oddelovac)
  End Sub

  ' Pri zmene informace v textu je potřeba aktualizovat i hodnoty
  Private Sub ObnovValues()
    Me.mc_values = ""
    Me.mc_duplicity = ""

    ' 25.8.2009, ml-Treeview mode se pocita jinak, pres ID v strukture a ne jinak
    If ml_treeViewMode Then
      For Each fc_prvek As String In Me.txtText.Text.Split(mc_oddelovac)
        If fc_prvek.Trim.Length > 0 Then
          Dim fc_prvek_upp = fc_prvek.Trim.ToUpper
          Dim fo_item As CKROBComboBoxItem = Nothing
          If mo_itemsHash.TryGetValue(fc_prvek_upp, fo_item) Then
            If Me.mc_values.Length > 0 Then
              Me.mc_values += mc_oddelovacValues & Convert.ToString(fo_item.Id)
            Else
              Me.mc_values = Convert.ToString(fo_item.Id)
            End If

            If mo_itemsDuplicit.ContainsKey(fc_prvek_upp) Then
              If Me.mc_duplicity.Length > 0 Then
                ' Duplicate names are joined with a literal comma, not with mc_oddelovacValues.
                Me.mc_duplicity = Me.mc_duplicity & "," & fc_prvek.Trim
              Else
                Me.mc_duplicity = fc_prvek.Trim
              End If
            End If
          Else
            If Me.mc_values.Length > 0 Then
              Me.mc_values += mc_oddelovacValues & NeznamaValue
            Else
              Me.mc_values = NeznamaValue
            End If
          End If

        End If
      Next
    End If
  End Sub

  Private Function ZjistiZacatekIndex(ByVal fn_cursor As Integer) As Integer
    ' Scans left from the character before the caret to the nearest separator, then skips the
    ' spaces after it. For "Red; Bl" with the caret at 7, the separator is at 3, so the result is
    ' 5. With no separator the result is 0, and leading spaces are not skipped.
    Dim fn_i As Integer = fn_cursor - 1
    Dim fn_zacatek As Integer = -1
    While fn_zacatek = -1 AndAlso fn_i >= 0 AndAlso fn_i < txtText.Text.Length
      If txtText.Text.Substring(fn_i, 1) = mc_oddelovac Then fn_zacatek = fn_i + 1
      fn_i -= 1
    End While
    If fn_zacatek = -1 Then Return 0

    While fn_zacatek < txtText.Text.Length AndAlso txtText.Text.Substring(fn_zacatek, 1) = " "
      fn_zacatek += 1
    End While

    Return fn_zacatek
  End Function

  Private Function ZjistiKonecIndex(ByVal fn_zacatek As Integer) As Integer
    ' The end is the next separator or the text length, so trailing spaces before a separator stay
    ' inside the segment.
    Dim fn_konec As Integer = txtText.Text.IndexOf(mc_oddelovac, fn_zacatek)
    If fn_konec = -1 Then fn_konec = txtText.Text.Length

    Return fn_konec
  End Function

  ' Poradi prvku v sezname vybraneho textu (tady v jeho stredu)
  Private Function ZjistiPoradi(ByVal fn_zacatek As Integer) As Integer
    Dim fn_poradi As Integer = 0
    ' Counts separators before the segment start, giving its zero-based position; for "Red; Bl"
    ' and start 5 it returns 1.
    For fn_i As Integer = 0 To fn_zacatek - 1
      If txtText.Text.Substring(fn_i, 1) = mc_oddelovac Then
        fn_poradi += 1
      End If
    Next

    Return fn_poradi
  End Function

#End Region

#Region "udalosti"
  Private Sub VyberPrechozi()
    Dim fn_zacatek As Integer = ZjistiZacatekIndex(txtText.SelectionStart)
    Dim fn_konec As Integer = ZjistiKonecIndex(fn_zacatek)
    ' An empty segment has no item to step from.
    If fn_konec <= fn_zacatek Then Exit Sub

    Dim fc_obsah As String = txtText.Text.Substring(fn_zacatek, fn_konec - fn_zacatek).ToUpper

    ' The segment must equal an item's upper text exactly, untrimmed, or nothing changes.
    If Not mo_itemsHash.ContainsKey(fc_obsah) Then
      Exit Sub
    End If


    Dim fc_posledni As String = Nothing
    Dim fc_aktualni As String = Nothing
    ' Walks the keys in the dictionary's sorted order and remembers the text of the key before the
    ' match. For the first key nothing is found and the text stays unchanged.
    For Each fc_klic As String In mo_itemsHash.Keys
      If fc_klic = fc_obsah Then
        fc_posledni = fc_aktualni
        Exit For
      End If

      fc_aktualni = mo_itemsHash(fc_klic).Text
    Next

    If fc_posledni Is Nothing Then Exit Sub

    ml_ignoruj = True
    Try
      Me.txtText.Text = Me.txtText.Text.Remove(fn_zacatek, fn_konec - fn_zacatek).Insert(fn_zacatek, fc_posledni)
    Finally
      ml_ignoruj = False
    End Try
    ObnovValues()

    RaiseEvent TextChanged() ' oznamime, ze se ZMENIL TEXT
    RaiseEvent TextChangedWithSender(Me)  ' stejne jako predchozi, ale se senderem

    ' The inserted item text is selected, so repeated Up presses keep replacing the same segment.
    Me.txtText.Select(fn_zacatek, fc_posledni.Length)
  End Sub

  Private Sub VyberNasledujici()
    Dim fn_zacatek As Integer = ZjistiZacatekIndex(txtText.SelectionStart)
    Dim fn_konec As Integer = ZjistiKonecIndex(fn_zacatek)
    If fn_konec <= fn_zacatek Then Exit Sub


    Dim fc_obsah As String = txtText.Text.Substring(fn_zacatek, fn_konec - fn_zacatek).ToUpper
    If Not mo_itemsHash.ContainsKey(fc_obsah) Then
      Exit Sub
    End If

    Dim fc_posledni As String = Nothing
    Dim fl_nasledujici = False
    ' Takes the text of the key that follows the matching one in sorted order; at the last key
    ' nothing changes.
    For Each fc_klic As String In mo_itemsHash.Keys
      If fl_nasledujici Then
        fc_posledni = mo_itemsHash(fc_klic).Text
        Exit For
      End If
      If fc_klic = fc_obsah Then
        fl_nasledujici = True
      End If
    Next

    If fc_posledni Is Nothing Then Exit Sub

    ml_ignoruj = True
    Try
      Me.txtText.Text = Me.txtText.Text.Remove(fn_zacatek, fn_konec - fn_zacatek).Insert(fn_zacatek, fc_posledni)
    Finally
      ml_ignoruj = False
    End Try
    ObnovValues()

    RaiseEvent TextChanged() ' oznamime, ze se ZMENIL TEXT
    RaiseEvent TextChangedWithSender(Me)  ' stejne jako predchozi, ale se senderem

    Me.txtText.Select(fn_zacatek, fc_posledni.Length)
  End Sub


  Private Sub txtText_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtText.KeyDown
    If e.KeyCode = Keys.Back Then
      Dim fn_zacatek As Integer = ZjistiZacatekIndex(txtText.SelectionStart)
      Dim fn_konec As Integer = ZjistiKonecIndex(fn_zacatek)

      ' When the selection reaches the end of the current segment (typically an autocompleted
      ' tail), the selection is widened one character to the left. Removing the selection then
      ' also takes the last typed character; deleting only the tail would let TextChanged complete
      ' it again.
      If txtText.SelectionStart > 0 And txtText.SelectionStart + txtText.SelectionLength >= fn_konec Then
        txtText.SelectionStart -= 1
        txtText.SelectionLength += 1
        e.Handled = True
      End If
    ElseIf e.KeyCode = Keys.Delete Then
      ' Delete removes text without the next TextChanged pass filling it back in.
      ml_jednorazoveNedoplnuj = True
    End If

    ' Arrow-key cycling and forwarding of the control's KeyDown event happen only in tree-view
    ' mode; outside it the event is never raised.
    If ml_treeViewMode Then
      If e.KeyCode = Keys.Down AndAlso Not e.Control Then
        VyberNasledujici()
        e.Handled = True
      ElseIf e.KeyCode = Keys.Up AndAlso Not e.Control Then
        VyberPrechozi()
        e.Handled = True
      Else
        RaiseEvent KeyDown(sender, e)
      End If
    End If
  End Sub

  Private Sub txtText_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtText.KeyUp
    ' KeyUp, like KeyDown, is forwarded only in tree-view mode, and the Up and Down keys used for
    ' cycling are withheld.
    If ml_treeViewMode Then
      If e.KeyCode = Keys.Down AndAlso Not e.Control Then
        ' nic nedelat, resi se to jinde

      ElseIf e.KeyCode = Keys.Up AndAlso Not e.Control Then
        ' nic nedelat, resi se to jinde

      Else
        RaiseEvent KeyUp(sender, e)
      End If
    End If
  End Sub

  Private Sub txtText_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtText.KeyPress
    ' In single-item mode typing the separator is refused with a beep.
    If e.KeyChar = Me.mc_oddelovac AndAlso OnlyOneItem() Then
      Beep()
      e.Handled = True
    ElseIf e.KeyChar = Me.mc_oddelovac And txtText.SelectionStart + txtText.SelectionLength >= txtText.Text.Length Then
      ml_ignoruj = True
      Try
        txtText.Text = txtText.Text & mc_oddelovac & " "
      Finally
        ml_ignoruj = False
      End Try
      ObnovValues()
      RaiseEvent TextChanged()
      RaiseEvent TextChangedWithSender(Me)
      txtText.SelectionStart = txtText.Text.Length
      txtText.SelectionLength = 0
      e.Handled = True
    ElseIf e.KeyChar = " " AndAlso txtText.SelectionStart = 0 AndAlso txtText.SelectionLength = 0 Then
      e.Handled = True
    End If
  End Sub

  ' Pri opusteni boxu se z textu odstrani prazdne a opakovane polozky
  Private Sub txtText_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtText.LostFocus
    ' Vezmu vsechny zadane texty a necham jen neprazdne a neopakovane
    ObnovZadaneTexty()

    ' Hotovy text (bez nevalidnich vecí)
    Dim fc_hotovoText As String

    Dim fc_hotovo As New StringBuilder
    Dim fh_hotoveHodnoty As New SortedDictionary(Of String, Boolean)
    ' Keeps trimmed, non-empty segments in order and drops exact repeats, which are compared
    ' case-sensitively. For example, " Red;;Blue; Red" becomes "Red; Blue".
    For Each fc_hodnota As String In mc_zadaneTexty
      fc_hodnota = fc_hodnota.Trim
      If (fc_hodnota.Length > 0) AndAlso Not fh_hotoveHodnoty.ContainsKey(fc_hodnota) Then
        fc_hotovo.Append(Me.mc_oddelovac & " " & fc_hodnota)
        fh_hotoveHodnoty.Add(fc_hodnota, True)

      End If
    Next

    fc_hotovoText = ""
    If fh_hotoveHodnoty.Count > 0 Then
      fc_hotovoText = fc_hotovo.ToString.Substring((Me.mc_oddelovac & " ").Length)
    End If


    ' The text is written, and events raised, only when the cleanup actually changed something.
    If Not txtText.Text = fc_hotovoText Then
      ml_ignoruj = True
      Try
        txtText.Text = fc_hotovoText
      Finally
        ml_ignoruj = False
      End Try
      ObnovValues()

      RaiseEvent TextChanged() ' oznamime, ze se ZMENIL TEXT
      RaiseEvent TextChangedWithSender(Me)  ' stejne jako predchozi, ale se senderem
    End If
  End Sub

  ' Text se zmenil uvnitr textboxu, protoze pri zadavani (mimo Text = ...) 
  ' se tady chytaji
  Private Sub txtText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtText.TextChanged
    If Me.txtText.Text = mc_posledniText Then
      Exit Sub

    ElseIf (mc_posledniText.Length = 0 OrElse Not Me.txtText.Text.Contains(mc_posledniText)) _
    AndAlso Me.txtText.Text.Contains(",") AndAlso mc_oddelovac <> ","c _
    AndAlso Not Me.txtText.Text.Contains(CStr(mc_oddelovac)) AndAlso Not Me.mo_itemsHash.ContainsKey(Me.txtText.Text.ToUpper) Then
      ml_ignoruj = True
      Try
        Me.Text = Me.txtText.Text.Replace(",", CStr(mc_oddelovac))
        Me.txtText.SelectionStart = Me.txtText.Text.Length
      Finally
        ml_ignoruj = False
      End Try
    End If

    ' This must be recorded before the ml_ignoruj check, so the internal writes below are not
    ' processed again as user edits.
    mc_posledniText = Me.txtText.Text

    ' pokud je nastavena promenana aby nedoplnovala, pak se nepracuje s textem
    If ml_ignoruj Then Exit Sub

    Dim fn_selectionStart As Integer = txtText.SelectionStart
    If ml_menitIndexy Then
      mn_zacatekIndex = ZjistiZacatekIndex(fn_selectionStart)
      mn_konecIndex = ZjistiKonecIndex(mn_zacatekIndex)
      mn_poradi = ZjistiPoradi(mn_zacatekIndex)

      ' In single-item mode any text after the first item is removed. The index walks back over
      ' separators and spaces, so "Red; B" (start 5) is cut back to "Red".
      If OnlyOneItem() AndAlso mn_zacatekIndex > 0 Then
        ' Povolena je jen jedna polozka, vse za prvni polozkou se vymaze
        Beep()
        Dim fn_i As Integer = mn_zacatekIndex
        While fn_i > 0 AndAlso (txtText.Text.Substring(fn_i - 1, 1) = mc_oddelovac OrElse txtText.Text.Substring(fn_i - 1, 1) = " ")
          fn_i -= 1
        End While

        ml_ignoruj = True
        Try
          txtText.Text = txtText.Text.Remove(fn_i, txtText.Text.Length - fn_i)
        Finally
          ml_ignoruj = False
        End Try

        ObnovValues()
        RaiseEvent TextChanged()
        RaiseEvent TextChangedWithSender(Me)

        txtText.Select(fn_i, 0)
        Exit Sub
      End If
    End If


    Dim fn_index As Integer = -1

    ' Zda zadany zacatek odpovida vice polozkam
    Dim fl_vicevariant As Boolean = False

    If mn_zacatekIndex < mn_konecIndex Then

      ' Text aktualni polozky
      Dim fc_filtr As String = txtText.Text.Substring(mn_zacatekIndex, mn_konecIndex - mn_zacatekIndex)

      ' Projede od posledniho, aby zustala nalezena prvni odpovidajici polozka
      For fn_i As Integer = mo_itemsList.Count - 1 To 0 Step -1
        ' Kontolujeme, jestli pocatecni text odpovida 
        Dim fo_item As CKROBComboBoxItem = mo_itemsList(fn_i)
        If fo_item.UpperText.StartsWith(fc_filtr, True, Globalization.CultureInfo.InvariantCulture) Then
          fn_index = fn_i
          If fo_item.UpperText.Length = fc_filtr.Length Then
            fl_vicevariant = False
            Exit For
          Else
            fl_vicevariant = True
          End If
        End If
      Next
    End If

    If ml_nedoplnuj Or ml_jednorazoveNedoplnuj Then
      ml_jednorazoveNedoplnuj = False
      ' With autocompletion suppressed, a partial match counts as no match. In OnlyItems mode the
      ' segment is deleted; otherwise the text is kept and only values and events are refreshed.
      If fn_index = -1 Or fl_vicevariant Then
        ' Z textu se musi odstranit to, co nesouhlasilo
        If ml_onlyItems Then
          ml_ignoruj = True
          Try
            txtText.Text = txtText.Text.Remove(mn_zacatekIndex, mn_konecIndex - mn_zacatekIndex)
          Finally
            ml_ignoruj = False
          End Try

          ' neobsahuje se ve vyctu a vymazu prebytecny zacatek
          ObnovValues()
          RaiseEvent TextChanged()  ' oznamime, ze se zmenil text
          RaiseEvent TextChangedWithSender(Me) ' totez se senderem


          txtText.Select(mn_zacatekIndex, 0)
        Else
          ObnovValues()
          RaiseEvent TextChanged()  ' oznamime, ze se zmenil text
          RaiseEvent TextChangedWithSender(Me) ' totez se senderem

        End If

      ElseIf mo_itemsList(fn_index).Text <> txtText.Text.Substring(mn_zacatekIndex, mn_konecIndex - mn_zacatekIndex) Then
        ' Doplnim text nalezene polozky
        ml_ignoruj = True
        Try
          txtText.Text = txtText.Text.Remove(mn_zacatekIndex, mn_konecIndex - mn_zacatekIndex).Insert(mn_zacatekIndex, mo_itemsList(fn_index).Text)
        Finally
          ml_ignoruj = False
        End Try

        ObnovValues()
        RaiseEvent TextChanged()  ' oznamime, ze se zmenil text
        RaiseEvent TextChangedWithSender(Me) ' totez se senderem

        txtText.Select(mn_zacatekIndex, 0)
      End If
      ObnovZadaneTexty() ' 24.4.2008 Tady musí být i nové věci

    ElseIf fn_index <> -1 Then
      Dim fc_novyText As String = mo_itemsList(fn_index).Text
      ml_ignoruj = True
      Try
        txtText.Text = txtText.Text.Remove(mn_zacatekIndex, mn_konecIndex - mn_zacatekIndex).Insert(mn_zacatekIndex, fc_novyText)
      Finally
        ml_ignoruj = False
      End Try
      ObnovValues()
      RaiseEvent TextChanged()  ' oznamime, ze se zmenil text
      RaiseEvent TextChangedWithSender(Me) ' totez se senderem

      txtText.Select(fn_selectionStart, fc_novyText.Length - (fn_selectionStart - mn_zacatekIndex))
      ObnovZadaneTexty() ' 24.4.2008 Tady musí být i nové věci

    ElseIf mn_zacatekIndex < mn_konecIndex Then
      If ml_onlyItems Then
        ' In OnlyItems mode, an unmatched segment at a position that existed before is restored to
        ' its previous trimmed text; at a new position the segment is simply removed.
        If mn_poradi < mc_zadaneTexty.Length Then
          Beep()
          ml_ignoruj = True
          Try
            txtText.Text = txtText.Text.Remove(mn_zacatekIndex, mn_konecIndex - mn_zacatekIndex).Insert(mn_zacatekIndex, mc_zadaneTexty(mn_poradi).Trim)
          Finally
            ml_ignoruj = False
          End Try

          ' neobsahuje se ve vyctu a vymazu prebytecny zacatek
          ObnovValues()
          RaiseEvent TextChanged()  ' oznamime, ze se zmenil text
          RaiseEvent TextChangedWithSender(Me) ' totez se senderem

          ' Musím vybrat hodnotu, ale aby to nevytvořilo něco za řetězcem, tak vyberu zadaný text z koncem textu
          If fn_selectionStart > 0 Then fn_selectionStart -= 1
          ' For example, if the previous text was "Red" and "Rex" is typed with the caret at 3,
          ' "Red" is restored and selection starts at 2 with length 1, selecting "d".
          txtText.Select(fn_selectionStart, mc_zadaneTexty(mn_poradi).Trim.Length - (fn_selectionStart - mn_zacatekIndex))

        Else
          ml_ignoruj = True
          Try
            txtText.Text = txtText.Text.Remove(mn_zacatekIndex, mn_konecIndex - mn_zacatekIndex)
          Finally
            ml_ignoruj = False
          End Try

          ' neobsahuje se ve vyctu a vymazu prebytecny zacatek
          ObnovValues()
          RaiseEvent TextChanged()  ' oznamime, ze se zmenil text
          RaiseEvent TextChangedWithSender(Me) ' totez se senderem

          txtText.Select(mn_zacatekIndex, 0)
        End If

      Else
        ObnovValues()
        RaiseEvent TextChanged()  ' oznamime, ze se zmenil text
        RaiseEvent TextChangedWithSender(Me) ' totez se senderem
      End If
    Else
      ' Prazdna polozka, neni co doplnit
      ObnovValues()
      RaiseEvent TextChanged()  ' oznamime, ze se zmenil text
      RaiseEvent TextChangedWithSender(Me) ' totez se senderem
    End If
  End Sub
#End Region

  Private Sub CMultiCheckBox_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged
    Me.SuspendLayout()
    Dim fo_color As Drawing.Color
    If Me.Enabled Then
      ' The button image state and the text background follow Enabled; a disabled control shows
      ' state image 3.
      Me.mn_CheckImageIndex = 0
      fo_color = Skinovani.Barva("SystemColors.Window", True, False)
    Else
      mn_CheckImageIndex = 3
      fo_color = Skinovani.Barva("SystemColors.ButtonFace", True, False)
    End If
    Me.imgCheck.Refresh()
    Me.txtText.BackColor = fo_color
    Me.ResumeLayout()
  End Sub

  Private Sub CMultiCheckBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
    ' Focus entering the control is passed on to the inner text box unless it already has it.
    If txtText.Enabled And Me.ActiveControl IsNot txtText Then txtText.Select()
  End Sub

  Private Sub ResizeControls(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    Me.SuspendLayout()
    Try

      imgCheck.Top = 0
      imgCheck.Height = Me.Height 'tak aby sedela velikost šipky vzhledem k velikost boxu
      ' The button fills the full height at the right edge, and the text box takes the remaining
      ' width to its left.
      imgCheck.Left = Me.Width - imgCheck.Width
      If ml_forGrid Then
        txtText.Top = (Me.Height - txtText.Height) \ 2 ' aby byl text vystredeny
      Else
        txtText.Top = 0
      End If
      txtText.Width = imgCheck.Left

    Finally
      Me.ResumeLayout()
    End Try
  End Sub


  Public Sub RefreshControl()
    ' Runs the same layout as a Resize, for callers that change layout-relevant settings such as
    ' PrepareToGridEdit.
    ResizeControls(Nothing, Nothing)
  End Sub


  ' 
  ' Udalosti ovladaneho prvku
  '
  Public Event TextChanged()
  ''' <summary>
  ''' Raised together with TextChanged wherever the text or values change, carrying the control as
  ''' sender.
  ''' </summary>
  Public Event TextChangedWithSender(ByVal sender As Object)
  ''' <summary>
  ''' Raised from the inner text box only in tree-view mode, except for the Up and Down keys used
  ''' there for cycling.
  ''' </summary>
  Public Event KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
  Public Event KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

End Class
