' A Windows Forms user control that shows a vertical stack of item rows, each holding an id and a
' caption, above an add panel with a combo box for a new entry. The SeznamId and SeznamPopisu
' setters grow or shrink the rows to the list's length, fill one field of each row, clear the
' combo and lay everything out again. Their getters read the rows plus any chosen combo entry
' through one deduplicated, sorted snapshot. _RefreshControls stacks the rows, places the add
' panel and sets the control's height, and Resize calls it again unless a layout is already
' running.
Option Strict On
Option Explicit On
Imports TeldalinLNG

Public Class ctrlItemList

   ''' <summary>
   ''' Border width in pixels, used as the inset of both panels; both FlatStyle branches set it to
   ''' 2.
   ''' </summary>
   Private _BorderSize As Integer = 2

   ''' <summary>
   ''' Set while a setter clears the combo, so that this programmatic change does not raise
   ''' PolozkyAktualizovany.
   ''' </summary>
   Private _IgnorovatZmenyKomba As Boolean = False

   Public Event PolozkyAktualizovany(ByVal sender As ctrlItemList)

   Public Event HeightChanged(ByVal sender As ctrlItemList)

   ''' <summary>
   ''' The handler receives handled ByRef and can set it to True to stop the combo dropdown from
   ''' opening.
   ''' </summary>
   Public Event AlternativniObsluhaPlus(ByVal sender As ctrlItemList, ByRef handled As Boolean)

   Public Sub New()
      InitializeComponent()
      Skinovani.AplikujSkin(Me, "")
   End Sub

   Public Property FlatStyle() As Boolean
      Get
         Return (cmbNovaPolozka.FlatStyle = System.Windows.Forms.FlatStyle.Flat)
      End Get
      Set(ByVal value As Boolean)
         ' Flat style hides the txtRamecek frame and standard style shows it; the border width is
         ' the same either way.
         If (value) Then
            _BorderSize = 2
            cmbNovaPolozka.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            txtRamecek.Visible = False
         Else
            _BorderSize = 2
            cmbNovaPolozka.FlatStyle = System.Windows.Forms.FlatStyle.Standard
            txtRamecek.Visible = True
         End If
         _RefreshControls()
      End Set
   End Property

   Public Property SeznamId() As System.Collections.Generic.IList(Of Integer)
      Get
         Dim seznam As New Generic.List(Of Integer)

         For Each kvp As KeyValuePair(Of Integer, String) In _UnikatniSerazenySeznam()
            seznam.Add(kvp.Key)
         Next

         Return seznam
      End Get
      Set(ByVal value As System.Collections.Generic.IList(Of Integer))

         ' Rows are trimmed from the end and new rows are appended, so the rows that remain at the
         ' front keep their captions; each new row unhooks itself through _OdstranPolozku.
         Do While (pnlItems.Controls.Count > value.Count)
            pnlItems.Controls.RemoveAt(pnlItems.Controls.Count - 1)
         Loop

         Do While (pnlItems.Controls.Count < value.Count)
            Dim novy As New ctrlItemListItem
            novy.TabStop = False
            AddHandler novy.Odstanit, AddressOf Me._OdstranPolozku
            pnlItems.Controls.Add(novy)
         Loop

         ' Only Id is written here; the caption of a reused row stays unchanged until SeznamPopisu
         ' is set.
         For index As Integer = 0 To value.Count - 1
            Dim polozka As ctrlItemListItem = CType(pnlItems.Controls(index), ctrlItemListItem)
            polozka.Id = value(index)
         Next

         ' The Finally block resets the flag even if assigning the combo value throws.
         Try
            _IgnorovatZmenyKomba = True
            cmbNovaPolozka.Value = Nothing
         Finally
            _IgnorovatZmenyKomba = False
         End Try

         _RefreshControls()
      End Set
   End Property

   Public Property SeznamPopisu() As System.Collections.Generic.IList(Of String)
      Get
         Dim seznam As New Generic.List(Of String)

         For Each kvp As KeyValuePair(Of Integer, String) In _UnikatniSerazenySeznam()
            seznam.Add(kvp.Value)
         Next

         Return seznam
      End Get
      Set(ByVal value As System.Collections.Generic.IList(Of String))

         Do While (pnlItems.Controls.Count > value.Count)
            pnlItems.Controls.RemoveAt(pnlItems.Controls.Count - 1)
         Loop

         Do While (pnlItems.Controls.Count < value.Count)
            Dim novy As New ctrlItemListItem
            novy.TabStop = False
            AddHandler novy.Odstanit, AddressOf Me._OdstranPolozku
            pnlItems.Controls.Add(novy)
         Loop

         For index As Integer = 0 To value.Count - 1
            Dim polozka As ctrlItemListItem = CType(pnlItems.Controls(index), ctrlItemListItem)
            polozka.Popis = value(index)
         Next

         Try
            _IgnorovatZmenyKomba = True
            cmbNovaPolozka.Value = Nothing
         Finally
            _IgnorovatZmenyKomba = False
         End Try
         _RefreshControls()
      End Set
   End Property

   ''' <summary>
   ''' Keys have the form caption#id, so identical pairs collapse and the result is ordered by that
   ''' string. For example, rows ("B",2), ("A",5), ("A",5) give the keys "B#2" and "A#5", and the
   ''' result is (5,"A"), (2,"B").
   ''' </summary>
   Private Function _UnikatniSerazenySeznam() As System.Collections.Generic.IList(Of KeyValuePair(Of Integer, String))
      Dim sorted As New Generic.SortedList(Of String, KeyValuePair(Of Integer, String))

      For Each c As ctrlItemListItem In pnlItems.Controls
         Dim klic As String = String.Format("{0}#{1}", c.Popis, c.Id)

         If (Not sorted.ContainsKey(klic)) Then
            Dim kvp As New KeyValuePair(Of Integer, String)(c.Id, c.Popis)
            sorted.Add(klic, kvp)
         End If
      Next

      If (cmbNovaPolozka.Value IsNot Nothing) Then
         ' A chosen combo entry counts as an extra item, with its value as the id and its trimmed
         ' text as the caption.
         Dim id As Integer = CType(cmbNovaPolozka.Value, Integer)
         Dim popis As String = cmbNovaPolozka.Text.Trim
         Dim klic As String = String.Format("{0}#{1}", popis, id)

         If (Not sorted.ContainsKey(klic)) Then
            Dim kvp As New KeyValuePair(Of Integer, String)(id, popis)
            sorted.Add(klic, kvp)
         End If
      End If

      Return sorted.Values
   End Function

   ''' <summary>
   ''' Returns True when the combo holds nothing. Otherwise it commits the entry into the rows,
   ''' refocuses the combo and returns False.
   ''' </summary>
   Public Function ReakcePoOdentrovani() As Boolean

      If (cmbNovaPolozka.Value Is Nothing) Then
         Return True
      End If

      ' Both lists must be read before either is written back, because each setter clears the
      ' combo and the second read would lose the entry. The two lists come from the same snapshot,
      ' so they have equal length and the rows line up.
      Dim seznamId As Generic.IList(Of Integer) = Me.SeznamId
      Dim seznamPopisu As Generic.IList(Of String) = Me.SeznamPopisu
      Me.SeznamId = seznamId
      Me.SeznamPopisu = seznamPopisu
      cmbNovaPolozka.Select()
      Return False
   End Function

   Private Sub _OdstranPolozku(ByVal sender As ctrlItemListItem)

      pnlItems.Controls.Remove(sender)
      RaiseEvent PolozkyAktualizovany(Me)
      _RefreshControls()

   End Sub

   Public Sub RefreshControl()
      _RefreshControls()
   End Sub

   Private _currHeight As Integer = 0

   Private _RefreshingControls As Boolean = False

   ''' <summary>
   ''' Each row keeps its own height and gets the panel width, and rows are placed one under another
   ''' in control order.
   ''' </summary>
   Private Sub _RefreshControls()
      Me._RefreshingControls = True

      Try
         Me.pnlItems.Left = _BorderSize
         Me.pnlItems.Top = _BorderSize
         Me.pnlItems.Width = (Me.Width - (2 * _BorderSize))

         Dim m_Height As Integer = 0

         For Each ctrl As Control In pnlItems.Controls
            ctrl.SetBounds(0, m_Height, pnlItems.Width, ctrl.Height)
            m_Height += ctrl.Height
         Next

         Me.pnlItems.Height = m_Height

         m_Height += pnlItems.Top

         ' For example, with a border of 2 and three rows of 20, pnlItems is 60 high and the add
         ' panel starts at 62. The control is then 62 plus the add panel height plus 2.
         pnlPridat.SetBounds(_BorderSize, m_Height, Me.Width - (2 * _BorderSize), cmbNovaPolozka.Height - 2)
         Me.Height = m_Height + pnlPridat.Height + _BorderSize

         Me.txtRamecek.SendToBack()

         ' _currHeight starts at 0, so the first layout only records the height and raises no
         ' event.
         If (_currHeight <> Me.Height) Then

            If (_currHeight > 0) Then
               RaiseEvent HeightChanged(Me)
            End If

            _currHeight = Me.Height
         End If

      Finally
         _RefreshingControls = False
      End Try
   End Sub

   Private Sub cmbNovaPolozka_ValueOrTextChanged() Handles cmbNovaPolozka.ValueOrTextChanged

      If (_IgnorovatZmenyKomba) Then Exit Sub

      RaiseEvent PolozkyAktualizovany(Me)
   End Sub

   Private Sub lblIkonaPlus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblIkonaPlus.Click
      ' When an entry was just committed, the click ends here; only an empty combo reaches the
      ' alternative handler or the dropdown.
      If (Not Me.ReakcePoOdentrovani()) Then Return

      Dim handled As Boolean = False
      RaiseEvent AlternativniObsluhaPlus(Me, handled)

      If (Not handled) Then
         cmbNovaPolozka.DroppedDown = True
      End If

   End Sub

   Private Sub txtRamecek_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRamecek.Enter
      ' Stops the decorative frame textbox from holding focus.
      Me.ActiveControl = Nothing
   End Sub

   Private Sub ctrlItemList_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
      If (Me.Enabled) Then
         Me.BackColor = Skinovani.Barva("SystemColors.Window")
         lblIkonaPlus.ImageIndex = 0
      Else
         Me.BackColor = Skinovani.Barva("SystemColors.Control")
         lblIkonaPlus.ImageIndex = 1
      End If
   End Sub

   Private Sub ctrlItemList_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
      cmbNovaPolozka.Text = " "
   End Sub

   Private Sub cmbNovaPolozka_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbNovaPolozka.KeyDown
      ' The numeric keypad Add key acts like a click on the plus icon, and Handled keeps the key
      ' from reaching the combo.
      If (e.KeyCode = Keys.Add) Then
         Me.lblIkonaPlus_Click(sender, e)
         e.Handled = True
      End If
   End Sub

   Private Sub ctrlItemList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
      ' _RefreshControls sets Me.Height, which raises Resize again, so the flag prevents a
      ' recursive layout.
      txtRamecek.SetBounds(0, 0, Me.Width, Me.Height)
      Me.pnlPridat.Width = (Me.Width - (2 * _BorderSize))

      If (Not Me._RefreshingControls) Then
         Me._RefreshControls()
      End If
   End Sub

   Private Sub pnlPridat_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlPridat.Resize
      ' The combo starts one pixel inside the icon's right edge and extends one pixel past the
      ' panel's top and bottom. Its width is derived from the whole control's width.
      Dim combo_left As Integer = lblIkonaPlus.Left + lblIkonaPlus.Width - 1
      cmbNovaPolozka.SetBounds(combo_left, -1, Me.Width - combo_left - 3, Me.Height + 2)
   End Sub
End Class
