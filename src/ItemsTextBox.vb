''' <summary>
''' A text box that completes the last item of a delimited list from the first column of Source. On
''' each text change, ZacatekPosledniObce finds where the last item begins. UrcitSeznamObci then
''' fills the popup ItemsTextBoxList with the rows that start with that item, ignoring case, and
''' shows it. The remainder of the first match is appended as selected text, so further typing
''' replaces it. Up and Down move through the popup, and a click in it calls ItemsClick through
''' IItemsTextBox. The flags suppress the nested TextChanged that fires when the control writes its
''' own Text.
''' </summary>
Public Class ItemsTextBox
    Implements IItemsTextBox

    ''' <summary>
    ''' Cleared while the control writes its own completion, so the nested TextChanged and
    ''' ItemsClick return early.
    ''' </summary>
    Private ml_doplnovatText As Boolean
    Private ml_posledniMazani As Boolean                    ' klavesa mazani (delete nebo backspace) byla detekovana v KeyDown nebo KeyPress eventu
    ''' <summary>
    ''' Stores the item in upper case, so a retyped item that differs only in case does not cause a
    ''' refill.
    ''' </summary>
    Private mc_obceNa As String                             ' slouzi kvuli znovunacitani jednou nactenych obci
    ''' <summary>
    ''' Start index of the last item within Text.
    ''' </summary>
    Private mn_poslObecIndex As Integer                     ' zacatek zadavane obce
    Private ml_menitPoslObecIndex As Boolean                ' vlajka pro zakazani zmeny pri naplnovani textboxu automatickym napovedanim
    ''' <summary>
    ''' LostFocus hides the popup only while this is True. UrcitSeznamObci clears it while showing
    ''' the popup, because Show takes focus away from the box.
    ''' </summary>
    Private ml_hideItems As Boolean
    ''' <summary>
    ''' Text with the auto-completed selected suffix removed; TextChanged returns at once when Text
    ''' equals it.
    ''' </summary>
    Private mc_naposledyNevybrane As String

    Private mo_items As ItemsTextBoxList                    ' moje ListBox pro auto-napovedani
    ''' <summary>
    ''' Controls whether the popup may be shown and whether Up and Down move through it.
    ''' </summary>
    Private ml_showItems As Boolean
    ''' <summary>
    ''' True only while UrcitSeznamObci is showing the popup; ShowingItems reports it.
    ''' </summary>
    Private ml_showingItems As Boolean

    ''' <summary>
    ''' 0 leaves the popup height unchanged; a positive value sizes the popup for that many rows.
    ''' </summary>
    Private mn_visibleItemsCountLimit As Integer = 0        ' maximalni pocet zobrazenych polozek v listboxu

    Private mo_source As DataTable                          ' pokud je nothing, tak se listbox nebude plnit
    ''' <summary>
    ''' The order matters: only the first of these characters that occurs in the text is treated as
    ''' the delimiter.
    ''' </summary>
    Private mc_povoleneOddelovace As String = ";,-"         ' oddelovace seznamu
    Private ml_selectAllLostFocus As Boolean = True         ' indikuje, zda se ma oznacit cely TextBox pri ztrate focusu

    ' vytvoreni samotne komponenty
    ' ----------------------------

    Public Sub New()
        MyBase.New()

        Me.InitializeComponent()

        mc_obceNa = ""
        mn_poslObecIndex = 0
        ml_menitPoslObecIndex = True
        ml_doplnovatText = True
        ml_posledniMazani = False
        ml_hideItems = True
        mc_naposledyNevybrane = ""

        mo_source = Nothing
        mo_items = New ItemsTextBoxList(Me)
        ml_showItems = True
        ml_showingItems = False
        Try
            AddHandler SizeChanged, AddressOf ZmenaPolohyVelikosti
            AddHandler LocationChanged, AddressOf ZmenaPolohyVelikosti
        Catch ex As Exception
            Debug.WriteLine(PracCest.ExceptionToText(ex))
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the popup directly under the box, in screen coordinates. If Parent is Nothing, the
    ''' exception is caught and logged.
    ''' </summary>
    Public Sub ZmenaPolohyVelikosti(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Me.mo_items.Location = Me.Parent.PointToScreen(New System.Drawing.Point(Me.Bounds.Left, Me.Bounds.Bottom))
        Catch ex As Exception
            Debug.WriteLine(PracCest.ExceptionToText(ex))
        End Try
    End Sub

    ' property pro spravu seznamu (funguje jen s mo_source jako DataTable)
    ' -------------------------------------------------------------------

    Public Property VisibleItemsCountLimit() As Integer
        Get
            Return mn_visibleItemsCountLimit
        End Get
        Set(ByVal Value As Integer)
            mn_visibleItemsCountLimit = Value
        End Set
    End Property

    Public Sub HideItems()
        mo_items.Hide()
    End Sub

    Public Property Source() As DataTable
        Get
            Return Me.mo_source
        End Get
        Set(ByVal Value As DataTable)
            ' All completion state is reset so that an item cached from the old table does not
            ' prevent the list from refilling.
            Me.mo_source = Value
            Me.mc_obceNa = ""
            Me.mn_poslObecIndex = 0
            Me.ml_menitPoslObecIndex = True
            Me.ml_doplnovatText = True
            Me.ml_posledniMazani = False
            Me.ml_hideItems = True
            Me.mc_naposledyNevybrane = ""
        End Set
    End Property

    Public Property PovoleneOddelovace() As String
        Get
            Return Me.mc_povoleneOddelovace
        End Get
        Set(ByVal Value As String)
            Me.mc_povoleneOddelovace = Value
        End Set
    End Property

    Public Property SelectAllLostFocus() As Boolean
        Get
            Return Me.ml_selectAllLostFocus
        End Get
        Set(ByVal Value As Boolean)
            Me.ml_selectAllLostFocus = Value
        End Set
    End Property

    Public ReadOnly Property JeSeznamRozbaleny() As Boolean
        Get
            Return Me.mo_items.Visible
        End Get
    End Property

    ''' <summary>
    ''' Clearing both fields makes the next text change refill the list and run completion again.
    ''' </summary>
    Public Sub ResetSeznam()
        Me.mc_naposledyNevybrane = ""
        Me.mc_obceNa = ""
    End Sub

    ' vraceni indexu prvniho znaku posledniho retezce
    Private Function ZacatekPosledniObce(ByVal fc_text As String) As Integer

        If fc_text = "" Then
            Return 0
        End If

        ' Used when none of the allowed delimiters occurs in the text.
        Dim lc_oddelovac As String = ","

        For ln_j As Integer = 0 To mc_povoleneOddelovace.Length - 1
            If fc_text.IndexOf(mc_povoleneOddelovace.Substring(ln_j, 1)) >= 0 Then
                lc_oddelovac = mc_povoleneOddelovace.Substring(ln_j, 1)
                Exit For
            End If
        Next

        ' A trailing TELDALINDefine.TrasaAZpet is removed first, so the search runs only over the
        ' text before it.
        If fc_text.Length >= TELDALINDefine.TrasaAZpet.Length Then
            If fc_text.Substring(fc_text.Length - TELDALINDefine.TrasaAZpet.Length) = TELDALINDefine.TrasaAZpet Then
                fc_text = fc_text.Substring(0, fc_text.Length - TELDALINDefine.TrasaAZpet.Length)
            End If
        End If

        Dim ln_zacatekPosledni As Integer
        Dim ln_i As Integer = fc_text.Length - 1
        ' hledani posledniho oddelovace
        ln_zacatekPosledni = -1
        ' Scans backwards and stops at the first delimiter found, which is the last one in the
        ' text.
        While ln_i >= 0 And ln_zacatekPosledni = -1
            If fc_text.Substring(ln_i, 1) = lc_oddelovac Then
                ln_zacatekPosledni = (ln_i + 1)
            End If
            ln_i = ln_i - 1
        End While

        If ln_zacatekPosledni = -1 Then
            Return 0
        End If

        ' Skips spaces after the delimiter. If only spaces follow it, the result equals the
        ' length, and callers treat that as an empty item.
        While ln_zacatekPosledni < fc_text.Length
            If fc_text.Substring(ln_zacatekPosledni, 1) = " " Then
                ln_zacatekPosledni = ln_zacatekPosledni + 1
            Else
                Exit While
            End If
        End While

        Return ln_zacatekPosledni

    End Function

    ' procedura pro vlozeni vsech vyhovujici polozek listboxu, pokud se nelisi od tech co tam uz jsou
    Private Sub UrcitSeznamObci()

        Dim lc_poslObec As String
        ' An index at or beyond the end, such as text ending in a delimiter, gives an empty item.
        ' The popup is then cleared and hidden.
        If mn_poslObecIndex < Me.Text.Length Then
            lc_poslObec = (Me.Text.Substring(mn_poslObecIndex)).ToUpper
        Else
            lc_poslObec = ""
        End If

        If lc_poslObec = "" Then
            Me.mo_items.lstItems.Items.Clear()
            Me.mc_obceNa = ""
            Me.mo_items.Hide()
            Exit Sub
        End If

        ' The same item as the last fill, so the list is kept as it is.
        If lc_poslObec = Me.mc_obceNa Then
            Exit Sub
        End If

        mo_items.lstItems.Items.Clear()
        If Me.mo_source Is Nothing = False Then
            Dim lo_R As DataRow
            For Each lo_R In Me.mo_source.Rows
                ' IndexOf = 0 on upper-cased strings is a case-insensitive "starts with" test on
                ' column 0.
                If lo_R(0).ToString.ToUpper.IndexOf(lc_poslObec) = 0 Then
                    mo_items.lstItems.Items.Add(lo_R(0).ToString)
                End If
            Next
        End If
        Me.mc_obceNa = lc_poslObec

        If Me.mo_items.lstItems.Items.Count > 0 Then
            Me.mo_items.Location = Me.Parent.PointToScreen(New System.Drawing.Point(Me.Bounds.Left, Me.Bounds.Bottom))
            If mn_visibleItemsCountLimit > 0 Then
                ' Example: an ItemHeight of 13 and a limit of 8 give 13 * 8 + 4 = 108 pixels.
                mo_items.Height = (Me.mo_items.lstItems.ItemHeight * mn_visibleItemsCountLimit) + 4
            End If
            ' The popup is shown only while the box has focus, so filling it from code does not
            ' pop it up.
            If Me.ml_showItems And Me.Focused Then
                Me.ml_hideItems = False
                Me.ml_showingItems = True
                Try
                    ' Show moves focus to the popup. ml_hideItems is False here, so the LostFocus
                    ' that follows does not hide it, and Focus then returns the caret to the box.
                    ' The Finally block restores both flags even if Show throws.
                    mo_items.Show()
                    Me.mo_items.Width = Me.Width
                    Me.Focus()
                Finally
                    Me.ml_showingItems = False
                    Me.ml_hideItems = True
                End Try
            End If
        End If

    End Sub

    ' hlavni ovladac textboxu i listboxu
    ' ----------------------------------

    Private Sub ItemsTextEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' ml_posledniMazani pomocna vlajka
        Me.ml_posledniMazani = e.KeyCode = Keys.Delete

        ' With nothing selected, Up selects the last item; otherwise it moves up and stops at
        ' index 0. Each move copies the item into the text through ItemsClick. Handled stops the
        ' caret from moving.
        If e.KeyCode = Keys.Up And Me.mo_items.Visible And Me.ml_showItems Then
            If Me.mo_items.lstItems.SelectedIndex = -1 And Me.mo_items.lstItems.Items.Count > 0 Then
                Me.mo_items.lstItems.SelectedIndex = Me.mo_items.lstItems.Items.Count - 1
                Me.ItemsClick()
            Else
                If mo_items.lstItems.SelectedIndex > 0 Then
                    Me.mo_items.lstItems.SelectedIndex = mo_items.lstItems.SelectedIndex - 1
                    Me.ItemsClick()
                End If
            End If
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down And Me.mo_items.Visible And Me.ml_showItems Then
            If Me.mo_items.lstItems.SelectedIndex = -1 And Me.mo_items.lstItems.Items.Count > 0 Then
                Me.mo_items.lstItems.SelectedIndex = 0
                Me.ItemsClick()
            Else
                If mo_items.lstItems.SelectedIndex < mo_items.lstItems.Items.Count - 1 Then
                    mo_items.lstItems.SelectedIndex = mo_items.lstItems.SelectedIndex + 1
                    Me.ItemsClick()
                End If
            End If
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape And Me.mo_items.Visible Then
            ' zavre listbox
            Me.HideItems()
            e.Handled = True
        End If
    End Sub

    Private Sub ItemsTextEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' When the selection reaches the end, a typed comma or semicolon is appended instead of
        ' replacing the selected completion. Example: typing "Br" completes to "Brno" with "no"
        ' selected, and "," then gives "Brno,".
        If (e.KeyChar = "," Or e.KeyChar = ";") And (Me.SelectionStart + Me.SelectionLength >= Me.Text.Length) Then
            Me.Text = Me.Text + e.KeyChar
            Me.SelectionStart = Me.Text.Length
            Me.SelectionLength = 0
            e.Handled = True
        End If

        If Me.ml_posledniMazani = False Then
            ' Kept True if KeyDown already saw Delete; otherwise set only when Backspace (Chr(8))
            ' is typed.
            Me.ml_posledniMazani = e.KeyChar = Chr(8)
        End If
    End Sub


    Private Sub ItemsTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        If Me.ml_hideItems Then
            ' When focus moves to the popup itself, it stays open, so a click in the list still
            ' works.
            If Form.ActiveForm Is mo_items = False Then
                mo_items.Hide()
            End If
        End If

        ' Selecting all text and calling ResetSeznam is skipped when focus moved to the popup;
        ' otherwise the next edit refills the list.
        If Form.ActiveForm Is mo_items = False Then
            If Me.ml_selectAllLostFocus Then
                Me.SelectionStart = 0
                Me.SelectionLength = Me.Text.Length
                Me.ResetSeznam()
            End If
        End If
    End Sub

    ' a zde se to testuje a dopisuje obsah automaticky
    Public Sub ItemsTextEdit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        ' Example: after "Br" completes to "Brno", this field is "Br". Deleting the selected "no"
        ' returns Text to "Br", and this exit stops the word from being completed again.
        If Me.Text = Me.mc_naposledyNevybrane Then
            Exit Sub
        End If

        ' aktualizace indexu zadavane obce
        If Me.ml_menitPoslObecIndex Then
            ' Skipped during the control's own assignments, so the item start does not move while
            ' completion text is inserted.
            Me.mn_poslObecIndex = ZacatekPosledniObce(Me.Text)
        End If

        If Me.ml_doplnovatText = False Then
            Exit Sub
        End If

        ' After Delete or Backspace no completion is added; otherwise the removed text would be
        ' restored at once.
        If Me.ml_posledniMazani Then
            Exit Sub
        End If

        Dim ln_index As Integer
        Dim ln_delka, ln_i As Integer
        If Me.Text <> "" Then
            ln_index = -1
            ' Completion runs only when the caret or selection reaches the end of the text.
            If (Me.SelectionStart + Me.SelectionLength) >= Me.Text.Length Then
                UrcitSeznamObci()
                ln_index = -1
                For ln_i = 0 To Me.mo_items.lstItems.Items.Count - 1
                    If Me.mo_items.lstItems.Items(ln_i).ToString.ToUpper.IndexOf((Me.Text.Substring(Me.mn_poslObecIndex)).ToUpper) = 0 Then
                        ln_index = ln_i
                        Exit For
                    End If
                Next
            End If
            If Not ln_index = -1 Then
                Me.ml_doplnovatText = False
                ln_delka = Me.Text.Length
                Me.ml_menitPoslObecIndex = False
                ' The loop exits at the first match, so ln_i equals ln_index. Example: for "Praha,
                ' Br" with index 7 and match "Brno", the text becomes "Praha, Brno". Selection
                ' start 9 and length 2 then select "no".
                Me.Text = Me.Text.Substring(0, Me.mn_poslObecIndex) + Me.mo_items.lstItems.Items(ln_i).ToString
                Me.ml_menitPoslObecIndex = True
                Me.SelectionStart = ln_delka
                Me.SelectionLength = (Me.Text.Length - ln_delka)
                Me.ml_doplnovatText = True
            End If
        End If

        ' zapamatovani textu bez oznacene (doplnene) casti
        If Me.SelectionLength > 0 Then
            Me.mc_naposledyNevybrane = Me.Text.Remove(Me.SelectionStart, Me.SelectionLength)
        Else
            Me.mc_naposledyNevybrane = Me.Text
        End If

    End Sub

    ' prevzeti textu vybrane polozky z listu
    Public Sub ItemsClick() Implements IItemsTextBox.ItemsClick
        If Me.ml_doplnovatText = False Then
            Exit Sub
        End If
        If Me.mo_items.lstItems.SelectedIndex <> -1 Then
            Me.ml_menitPoslObecIndex = False
            Me.Text = Me.Text.Substring(0, Me.mn_poslObecIndex) + Me.mo_items.lstItems.Items(Me.mo_items.lstItems.SelectedIndex).ToString
            Me.ml_menitPoslObecIndex = True
            Me.SelectionStart = Me.mn_poslObecIndex
            Me.SelectionLength = (Me.Text.Length - Me.mn_poslObecIndex)
            ' Returns focus from the popup to the box, so typing continues there.
            Me.Focus()
        End If
    End Sub

    ' vraceni zda se prave zobrazuje seznam
    Public Function ShowingItems() As Boolean
        Return Me.ml_showingItems
    End Function


End Class
