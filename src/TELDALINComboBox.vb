' Extends ComboBox into a lookup box whose list holds text/Id pairs in mo_items, kept parallel by
' index to the base Items, whose entries carry the Neviditelny prefix. Typing drives
' TELDALINComboBox_TextChanged, which searches the items by case-insensitive prefix and sets
' mo_Value to the matched Id. It either auto-completes the text or, when OnlyItems is on, rejects
' text that no item starts with. The flags Nedoplnuj and JednorazoveNedoplnuj switch that handler
' to whole-text matching, and ml_Ignoruj makes it skip the control's own text changes. The Value
' setter, ClearItems and the handler end in RaiseEventsIfNeeded, which raises the change events
' only when value or text differ from the last pair raised.
Partial Public Class TELDALINComboBox
  Inherits ComboBox

#Region "Events"
  ''' <summary>
  ''' LoadItems_Internal sets OnlyItems only for SetOn or SetOff; NotSet leaves the current setting
  ''' untouched.
  ''' </summary>
  Public Enum OnlyItemsMode
    NotSet
    SetOn
    SetOff
  End Enum
#End Region

#Region "New notice"

  ''' <summary>
  ''' A text longer than one character, set while ml_Ignoruj is off, raises Nedoplnuj for the
  ''' duration of the base set. The handler then matches the whole text instead of completing it,
  ''' and the previous flag is restored afterwards. An unchanged text returns before any handler
  ''' runs.
  ''' </summary>
  Public Overrides Property Text() As String
    Get
      Return MyBase.Text
    End Get
    Set(ByVal value As String)
      If Me.Text = value Then
        Return
      End If
      Dim fo_old As Boolean = Nedoplnuj  ' 6.2.08 Problem s refreshem z agenta a aktualizaci poznamky
      If value IsNot Nothing Then
        If value.Length > 1 And Not ml_Ignoruj Then
          Nedoplnuj = True
        End If
      End If
      MyBase.Text = value
      Nedoplnuj = fo_old
    End Set
  End Property

  ''' <summary>
  ''' The one-shot flag is cleared by the first TextChanged pass that gets past the handler's early
  ''' returns, so only that pass uses whole-text matching.
  ''' </summary>
  Public Sub NastavTextBezDoplnovani(ByVal fc_Text As String)
    JednorazoveNedoplnuj = True
    MyBase.Text = fc_Text  ' Toto tu musi byt, protoze pokud je Nedoplnuj uz nastaveno, pri set se neprovede a pak nezmizi
  End Sub

  ''' <summary>
  ''' Nedoplnuj is on only while the base raises DropDown, which runs the text reset in
  ''' TELDALINComboBox_DropDown; afterwards the whole text is selected.
  ''' </summary>
  Protected Overrides Sub OnDropDown(ByVal e As System.EventArgs)
    Nedoplnuj = True
    MyBase.OnDropDown(e)
    Nedoplnuj = False
    SelectAll()
  End Sub

  ''' <summary>
  ''' OnlyItems defaults to True, and fo_LastValue and fc_LastText start equal to the initial state,
  ''' so RaiseEventsIfNeeded fires only after a real change.
  ''' </summary>
  Public Sub New()
    Me.InitializeComponent()
    Me.DropDownStyle = ComboBoxStyle.DropDown
    Me.OnlyItems = True
    Me.mo_items = New ArrayList
    Me.mo_Value = Nothing
    Me.fo_LastValue = mo_Value
    Me.fc_LastText = Text
    JednorazoveNedoplnuj = False
    Nedoplnuj = False
    ml_Ignoruj = False
  End Sub

#End Region

#Region "New Data"
  Private ml_onlyItems As Boolean
  Public Property OnlyItems() As Boolean
    Get
      Return ml_onlyItems
    End Get
    Set(ByVal Value As Boolean)
      ml_onlyItems = Value
    End Set
  End Property

  ''' <summary>
  ''' Holds CKROBComboBoxItem entries at the same indexes as the base Items, so an index found here
  ''' also names the displayed entry.
  ''' </summary>
  Private mo_items As ArrayList
  Private JednorazoveNedoplnuj As Boolean
  Private Nedoplnuj As Boolean
  Private ml_Ignoruj As Boolean
  Private mo_Value As Object
  Public Event ValueOrTextChanged()
  Public Event ValueOrTextChangedWithSender(ByVal sender As Object)
  Public Event SelectedIndexListChanged()

  ''' <summary>
  ''' Ids are matched by ToString; an item without an Id matches no value. Nothing or an unknown
  ''' Id clears both value and text. Events are raised once at the end.
  ''' </summary>
  Public Property Value() As Object
    Get
      Return mo_Value
    End Get
    Set(ByVal Value As Object)
      ' Example: Value = 7 (an Integer) matches an item whose Id is the string "7", because both
      ' sides are compared as strings; mo_Value then holds the item's Id "7", not the 7 passed in.
      Dim ln_index As Integer = -1
      If Value IsNot Nothing Then
        For ln_i As Integer = 0 To mo_items.Count - 1
          If Object.Equals(CType(mo_items(ln_i), CKROBComboBoxItem).Id?.ToString, Value.ToString) Then
            ln_index = ln_i
            Exit For
          End If
        Next
      End If
      If ln_index = -1 Then
        mo_Value = Nothing
        ' Goes through the overridden Text setter, so an empty text never raises Nedoplnuj.
        Me.Text = ""
      Else
        mo_Value = CType(mo_items(ln_index), CKROBComboBoxItem).Id
        Text = CType(mo_items(ln_index), CKROBComboBoxItem).Text
      End If
      Me.RaiseEventsIfNeeded()
    End Set
  End Property

  Private ml_ignoreMouseWheel As Boolean = False
  Public Property IgnoreMouseWheel As Boolean
    Get
      Return ml_ignoreMouseWheel
    End Get
    Set(value As Boolean)
      ml_ignoreMouseWheel = value
    End Set
  End Property

  ''' <summary>
  ''' A string matching no Id becomes free text. When it is longer than one character, the handler
  ''' matches it against whole item texts: a match sets Value to that item's Id, and with OnlyItems
  ''' on a non-match clears the text.
  ''' </summary>
  Public Sub SetValueOrText(ByVal fc_value As String)
    Value = fc_value
    If Value Is Nothing Then
      Text = fc_value
    End If
  End Sub

  ''' <summary>
  ''' Returns the held Id as a string, or the typed text when no item is held.
  ''' </summary>
  Public Function GetValueOrText() As String
    If Value Is Nothing Then
      Return Text
    Else
      Return Value.ToString
    End If
  End Function

  Public ReadOnly Property IsSelected() As Boolean
    Get
      If mo_Value Is Nothing Then
        Return False
      Else
        Return True
      End If
    End Get
  End Property

  ''' <summary>
  ''' With ml_Ignoruj on, the text clear inside the Value setter skips the handler, while the setter
  ''' still raises events. The Finally restores the flag even when an event handler throws.
  ''' </summary>
  Public Sub ClearTextAndValue()
    ml_Ignoruj = True
    Try
      Value = Nothing
    Finally
      ml_Ignoruj = False
    End Try
  End Sub

  ''' <summary>
  ''' Value and text are cleared and events raised before the lists are emptied, so event handlers
  ''' still see the old items.
  ''' </summary>
  Public Sub ClearItems()
    Me.mo_Value = Nothing
    Me.Text = ""
    Me.RaiseEventsIfNeeded()
    Me.Items.Clear()
    mo_items = New ArrayList
  End Sub

  Public Shadows Sub LoadItems(ByVal fo_view As DataView, ByVal fc_ColId As String, ByVal fc_ColText As String, Optional ByVal fn_onlyItems As OnlyItemsMode = OnlyItemsMode.NotSet)
    Me.LoadItems_Internal(fo_view, fc_ColId, fc_ColText, fn_onlyItems)
  End Sub

  Public Shadows Sub LoadItems(ByVal fo_view As DataView, ByVal fn_ColId As Integer, ByVal fn_ColText As Integer, Optional ByVal fn_onlyItems As OnlyItemsMode = OnlyItemsMode.NotSet)
    Me.LoadItems_Internal(fo_view, fn_ColId, fn_ColText, fn_onlyItems)
  End Sub

  Public Shadows Sub LoadItems(ByVal fo_Table As DataTable, ByVal fc_ColId As String, ByVal fc_ColText As String, Optional ByVal fn_onlyItems As OnlyItemsMode = OnlyItemsMode.NotSet)
    Me.LoadItems_Internal(New DataView(fo_Table), fc_ColId, fc_ColText, fn_onlyItems)
  End Sub

  Public Shadows Sub LoadItems(ByVal fo_Table As DataTable, ByVal fn_ColId As Integer, ByVal fn_ColText As Integer, Optional ByVal fn_onlyItems As OnlyItemsMode = OnlyItemsMode.NotSet)
    Me.LoadItems_Internal(New DataView(fo_Table), fn_ColId, fn_ColText, fn_onlyItems)
  End Sub


  ''' <summary>
  ''' The BindingSource's List must hold DataRowView entries, since LoadItems_Internal casts every
  ''' element to that type.
  ''' </summary>
  Public Shadows Sub LoadItems(ByVal fo_BindingSource As BindingSource, ByVal fc_ColId As String, ByVal fc_ColText As String, Optional ByVal fn_onlyItems As OnlyItemsMode = OnlyItemsMode.NotSet)
    Me.LoadItems_Internal(fo_BindingSource.List, fc_ColId, fc_ColText, fn_onlyItems)
  End Sub

  Public Shadows Sub LoadItems(ByVal fo_BindingSource As BindingSource, ByVal fn_ColId As Integer, ByVal fn_ColText As Integer, Optional ByVal fn_onlyItems As OnlyItemsMode = OnlyItemsMode.NotSet)
    Me.LoadItems_Internal(fo_BindingSource.List, fn_ColId, fn_ColText, fn_onlyItems)
  End Sub

  ''' <summary>
  ''' An Integer column argument selects by ordinal, anything else by name. The previous items,
  ''' value and text are cleared first, raising events if they change.
  ''' </summary>
  Private Sub LoadItems_Internal(ByVal fo_List As IList, ByVal fo_ColId As Object, ByVal fo_ColText As Object, ByVal fn_onlyItems As OnlyItemsMode)
    Me.ClearItems()
    If fo_List IsNot Nothing Then
      Dim lo_item As CKROBComboBoxItem
      For Each lo_rw As DataRowView In fo_List

        lo_item = New CKROBComboBoxItem
        If fo_ColId.GetType Is GetType(Integer) Then
          lo_item.Id = lo_rw.Item(Convert.ToInt32(fo_ColId))
        Else
          lo_item.Id = lo_rw.Item(CType(fo_ColId, String))
        End If
        If fo_ColText.GetType Is GetType(Integer) Then
          lo_item.Text = lo_rw.Item(Convert.ToInt32(fo_ColText)).ToString
          ' Items and mo_items stay parallel by index.
          MyBase.Items.Add(Neviditelny & lo_rw.Item(Convert.ToInt32(fo_ColText)).ToString)
        Else
          lo_item.Text = lo_rw.Item(CType(fo_ColText, String)).ToString
          MyBase.Items.Add(Neviditelny & lo_rw.Item(CType(fo_ColText, String)).ToString)
        End If
        ' The handler searches this upper-cased copy, with case ignored.
        lo_item.UpperText = lo_item.Text.ToUpper
        mo_items.Add(lo_item)
      Next
    End If

    If fn_onlyItems = OnlyItemsMode.SetOn Then
      Me.OnlyItems = True
    Else
      If fn_onlyItems = OnlyItemsMode.SetOff Then
        Me.OnlyItems = False
      End If
    End If
  End Sub

  ''' <summary>
  ''' No duplicate check is made. An item added without an Id never matches a Value, but the handler
  ''' can still select it by text, which leaves mo_Value Nothing.
  ''' </summary>
  Public Sub AddItem(ByVal fc_text As String, Optional ByVal fo_id As Object = Nothing)
    Me.Items.Add(Neviditelny & fc_text)
    Dim lo_item As New CKROBComboBoxItem
    lo_item.Id = fo_id
    lo_item.Text = fc_text
    lo_item.UpperText = lo_item.Text.ToUpper
    mo_items.Add(lo_item)
  End Sub

  Public Sub CopyItems(ByVal fo_combo As TELDALINComboBox)
    For Each lo_item As CKROBComboBoxItem In fo_combo.mo_items
      ' Copied Ids become strings; an item without an Id stays without one.
      AddItem(lo_item.Text, lo_item.Id?.ToString)
    Next
  End Sub

  ''' <summary>
  ''' Compares whole texts case-sensitively, unlike the handler's case-insensitive prefix search.
  ''' </summary>
  Public Function ContainsText(ByVal fc_text As String) As Boolean
    For ln_i As Integer = 0 To mo_items.Count - 1
      If CType(mo_items(ln_i), CKROBComboBoxItem).Text = fc_text Then
        Return True
      End If
    Next
    Return False
  End Function

  Public Function ContainsValue(ByVal fo_id As Object) As Boolean
    ContainsValue = False
    For ln_i As Integer = 0 To mo_items.Count - 1
      ' fo_id must not be Nothing, as both are compared by ToString; an item without an Id
      ' matches none.
      If Object.Equals(CType(mo_items(ln_i), CKROBComboBoxItem).Id?.ToString, fo_id.ToString) Then
        ContainsValue = True
        Exit For
      End If
    Next
  End Function

  ''' <summary>
  ''' The first item whose Id matches wins; no match yields an empty string.
  ''' </summary>
  Public Function GetTextForValue(ByVal fo_id As Object) As String
    For ln_i As Integer = 0 To mo_items.Count - 1
      If Object.Equals(CType(mo_items(ln_i), CKROBComboBoxItem).Id?.ToString, fo_id.ToString) Then
        Return CType(mo_items(ln_i), CKROBComboBoxItem).Text
      End If
    Next
    Return ""
  End Function

  Public Function CountItems() As Integer
    Return mo_items.Count
  End Function

  ''' <summary>
  ''' Returns Nothing both for an empty list and for a first item without an Id.
  ''' </summary>
  Public Function GetFirstValue() As Object
    If mo_items.Count = 0 Then
      Return Nothing
    Else
      Return CType(mo_items(0), CKROBComboBoxItem).Id
    End If
  End Function

  ''' <summary>
  ''' An out-of-range index yields Nothing rather than an exception.
  ''' </summary>
  Public Function GetValue(ByVal fn_index As Integer) As Object
    If fn_index >= 0 AndAlso fn_index < mo_items.Count Then
      Return CType(mo_items(fn_index), CKROBComboBoxItem).Id
    Else
      Return Nothing
    End If
  End Function

  Public Function GetItem(ByVal fn_index As Integer) As CKROBComboBoxItem
    If fn_index >= 0 AndAlso fn_index < mo_items.Count Then
      Return CType(mo_items(fn_index), CKROBComboBoxItem)
    Else
      Return Nothing
    End If
  End Function

  ''' <summary>
  ''' The text handler runs before SelectedIndexListChanged, so listeners already see the new value.
  ''' </summary>
  Private Sub TELDALINComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.SelectedIndexChanged
    TELDALINComboBox_TextChanged(sender, e)
    RaiseEvent SelectedIndexListChanged()
  End Sub

  Private Sub TELDALINComboBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.TextChanged
    ' Last makes the handler process each distinct text once, although KeyDown, DropDownClosed and
    ' SelectedIndexChanged can all call it. Last is updated before the ml_Ignoruj check, so the
    ' control's own text changes also move it.
    If Text = Last Then Return
    Last = Text
    If ml_Ignoruj Then Return

    ' A list pick puts the prefixed item string in the edit box; the prefix is stripped and the
    ' whole text selected.
    If Text.StartsWith(Neviditelny) Then
      ml_Ignoruj = True
      Text = Text.Substring(Neviditelny.Length)
      SelectionLength = 0
      SelectionStart = 0
      SelectionLength = Text.Length
      ml_Ignoruj = False
    End If

    Dim ln_index As Integer = -1
    Dim lb_Found As Boolean = False
    Dim lc_text As String = Text
    If lc_text.StartsWith(Neviditelny) Then lc_text = lc_text.Substring(Neviditelny.Length)
    If lc_text.Length > 0 Then
      ' Scanning from the end leaves the lowest-index match in ln_index, and an exact match stops
      ' the scan. Example: items "Abc" and "Abd" with typed "ab" end on index 0 with lb_Found
      ' True.
      For ln_i As Integer = mo_items.Count - 1 To 0 Step -1
        Dim lo_item As CKROBComboBoxItem = CType(mo_items(ln_i), CKROBComboBoxItem)
        If lo_item.UpperText.StartsWith(lc_text, True, Globalization.CultureInfo.InvariantCulture) Then
          ln_index = ln_i
          If lo_item.UpperText.Length = lc_text.Length Then
            lb_Found = False
            Exit For
          Else
            lb_Found = True
          End If
        End If
      Next
    End If

    ' Whole-text mode: only an exact match keeps a value; a prefix match counts as no match.
    If Nedoplnuj Or JednorazoveNedoplnuj Then
      JednorazoveNedoplnuj = False
      If ln_index = -1 Or lb_Found Then
        mo_Value = Nothing
        If ml_onlyItems Then
          ml_Ignoruj = True
          Me.Text = ""
          ml_Ignoruj = False
        End If
      Else
        mo_Value = CType(mo_items(ln_index), CKROBComboBoxItem).Id
        If CType(mo_items(ln_index), CKROBComboBoxItem).Text <> Text Then
          ml_Ignoruj = True
          Me.Text = CType(mo_items(ln_index), CKROBComboBoxItem).Text
          ml_Ignoruj = False
        End If
      End If
    Else
      ' Completion mode: typed "ab" against "Abc" gives the text "Abc" with selection start 2 and
      ' length 1, so the next keystroke overwrites the completed tail.
      If ln_index <> -1 Then
        mo_Value = CType(mo_items(ln_index), CKROBComboBoxItem).Id
        Dim ln_starts As Integer = Me.Text.Length
        ml_Ignoruj = True
        Me.Text = CType(mo_items(ln_index), CKROBComboBoxItem).Text
        ml_Ignoruj = False
        Me.Select(ln_starts, Me.Text.Length - ln_starts)
      Else
        Dim lb_vymazano As Boolean = False
        ' This restores the held value's text, found by value: a boxed Id is copied on
        ' assignment, so reference identity does not hold. A rejected "Abx" over held "Abc"
        ' selects from 2, length 1.
        If ml_onlyItems And (Not mo_Value Is Nothing Or Me.Text.Length > 0) Then
          Beep()
          For ln_i As Integer = 0 To mo_items.Count - 1
            If Object.Equals(CType(mo_items(ln_i), CKROBComboBoxItem).Id, mo_Value) Then
              Dim ln_starts As Integer = Me.Text.Length
              ml_Ignoruj = True
              Me.Text = CType(mo_items(ln_i), CKROBComboBoxItem).Text
              ml_Ignoruj = False
              If ln_starts > 0 Then
                Me.SelectionStart = ln_starts - 1
              Else
                Me.SelectionStart = 0
              End If
              Me.SelectionLength = Me.Text.Length - Me.SelectionStart
              lb_vymazano = True
              Exit For
            End If
          Next
        End If
        ' With no held value to restore, the value is dropped, and with OnlyItems on the text is
        ' cleared.
        If Not lb_vymazano Then
          mo_Value = Nothing
          If ml_onlyItems Then
            ml_Ignoruj = True
            Me.Text = ""
            ml_Ignoruj = False
          End If
        End If
      End If
    End If
    RaiseEventsIfNeeded()
  End Sub

  Private Sub TELDALINComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    ' When the selection reaches the end, it grows one character to the left: "Abc" with start 2
    ' and length 1 becomes start 1 and length 2.
    If e.KeyCode = Keys.Back Then
      If Me.SelectionStart > 0 And Me.SelectionStart + Me.SelectionLength >= Me.Text.Length Then
        Me.SelectionStart -= 1
        Me.SelectionLength += 1
        e.Handled = True
      End If
    ElseIf e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
      ' Prefixing the text with a held value sends it through the handler's strip branch, which
      ' selects the whole text.
      If Not mo_Value Is Nothing And Not Me.Text.StartsWith(Neviditelny) Then
        Me.Text = Neviditelny & Me.Text
      End If
    ElseIf e.KeyCode = Keys.Delete Then
      ' The next handler pass uses whole-text matching, so a deletion is not completed again.
      JednorazoveNedoplnuj = True
    End If

    ' Text changed since the last raised pair is processed at once.
    If Text <> fc_LastText Then TELDALINComboBox_TextChanged(Nothing, Nothing)

  End Sub

  Private Sub TELDALINComboBox_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DropDownClosed
    If Text <> fc_LastText Then
      TELDALINComboBox_TextChanged(Nothing, Nothing)
    End If
  End Sub

  ''' <summary>
  ''' Compared with Is, so a change is detected by reference, not by value.
  ''' </summary>
  Private fo_LastValue As Object
  Private fc_LastText As String
  Private Sub RaiseEventsIfNeeded()
    If mo_Value Is fo_LastValue = False Or Text <> fc_LastText Then
      fo_LastValue = mo_Value
      fc_LastText = Text

      RaiseEvent ValueOrTextChanged()
      RaiseEvent ValueOrTextChangedWithSender(Me)

      ' Logging only; a failing ToString is caught so that tracing cannot break the event path.
      Dim lc_value As String = "---nothing---"
      If mo_Value Is Nothing = False Then
        Try
          lc_value = mo_Value.ToString
        Catch
          lc_value = "???"
        End Try
      End If
      Trace.WriteLine("TELDALINComboBox:ValueOrTextChanged value=" & lc_value & "  text=" & Text)
    End If
  End Sub

  ''' <summary>
  ''' Resetting the text with ml_Ignoruj on brings Last up to date without matching or events.
  ''' </summary>
  Private Sub TELDALINComboBox_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DropDown
    Dim fc_text As String = Text
    ml_Ignoruj = True
    Text = ""
    Text = fc_text
    ml_Ignoruj = False
  End Sub
#End Region

#Region "Lost focus"
  ''' <summary>
  ''' Prefixed to every base Items entry and stripped again by the handler.
  ''' </summary>
  Private Const Neviditelny As String = " "
  Private Last As String = ""
  ''' <summary>
  ''' Clearing Last forces the handler to run, and the one-shot flag makes it match the whole text.
  ''' Partial text is thus resolved to an exact item, or cleared when OnlyItems is on; then the
  ''' caret moves to the end.
  ''' </summary>
  Private Sub TELDALINComboBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
    Last = ""
    JednorazoveNedoplnuj = True
    TELDALINComboBox_TextChanged(Nothing, Nothing)
    ' An unchanged text returns early in the handler; the flag must not reach the next typing.
    JednorazoveNedoplnuj = False
    SelectionLength = 0
    SelectionStart = Text.Length
  End Sub
#End Region

#Region "Scroling"
  ''' <summary>
  ''' The wheel message reaches the base only when both
  ''' PracCest.IgnorovatTELDALINComboBoxMouseWheel() and IgnoreMouseWheel are false; all other
  ''' messages always pass through.
  ''' </summary>
  Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
    Const WM_MOUSEWHEEL As Int32 = &H20A
    Select Case m.Msg
      Case WM_MOUSEWHEEL
        If Not PracCest.IgnorovatTELDALINComboBoxMouseWheel() AndAlso Not ml_ignoreMouseWheel Then
          MyBase.WndProc(m)
        End If
      Case Else
        MyBase.WndProc(m)
    End Select
  End Sub
#End Region
End Class
