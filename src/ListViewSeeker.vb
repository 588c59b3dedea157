Imports TeldalinLNG

Partial Public Class ListViewSeeker

    Public LV As System.Windows.Forms.ListView
    Public LVSubItemIdx As Integer

#Region "Deklarace promenych, udalosti, konstruktoru"

    Public Event SeekerEntruje() ' samotny vstup udalosti

    ' zaplnuji slovnik, ktery se pak premita do scrllbaru.maximum
    Private mo_Nalezeno As New SortedList(Of Integer, String) ' index radku, kde jsem nasel slovo
    Private _DontReset As Boolean = False

    Sub New()
        InitializeComponent()
        Skinovani.AplikujSkin(Me, "")
    End Sub

#End Region

#Region "Metody pro seekovani"

    Sub Reset()
        ' zde uzivatel najizdi mysi na program, je treba Seeker "resetnout", kvuli tomu, ze po stisknuti ENTER
        ' muze prijit focus z formulare do ListView, pokud nema selectovanou polozku, tak skoci na radek 1 !

        If _DontReset Then Exit Sub

        Dim i As Integer = LVSelectedIndex
        If i = -1 Then Exit Sub
        ' The text is kept while the selected row still matches it. Otherwise it is cleared. With
        ' nothing selected the text is left alone.
        If txtFind.Text <> "" AndAlso i >= 0 Then
            If LVItemContains(i, txtFind.Text, Nothing) Then Exit Sub
        End If
        txtFind.Text = ""
    End Sub

    ''' <summary>
    ''' vlozi pismeno jako prefix do seekovani a aktivuje toto textové pole
    ''' </summary>
    Sub StartSeeking(ByVal fc_Prefix As String)
        ' uzivatel zada potvrz klavesu, zde vkladam tuto klavesu do textboxu
        txtFind.Select() ' aktivizace seeknuti,
        ' Setting Text raises TextChanged, which runs the search.
        txtFind.Text = fc_Prefix ' abych dostal udalost TxtFind_TextChanged
        txtFind.SelectionStart = txtFind.Text.Length ' chci zobrazit posledni pismeno, at je videt, co jsem chtel hledat
    End Sub
#End Region

#Region "Udalosti"

    Private Sub txtFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFind.KeyDown
        ' Maximum stays 0 when there is no text or fewer than two matches. The arrows then move
        ' the list selection by one row instead of stepping through matches.
        If e.KeyCode = Keys.Down Then
            If scbFind.Value < scbFind.Maximum Then
                scbFind.Value = scbFind.Value + 1
                OznacVyskyt()
            ElseIf scbFind.Maximum = 0 AndAlso LVSelectedIndex >= 0 AndAlso LVSelectedIndex < LV.Items.Count - 1 Then
                ' pri posunu dolu na dalsi radek
                LVSelectedIndex += 1
            End If
            ' Marked handled so the multiline box does not also move its caret.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            If scbFind.Value > 0 Then
                scbFind.Value = scbFind.Value - 1
                OznacVyskyt()
            ElseIf scbFind.Maximum = 0 AndAlso LVSelectedIndex > 0 Then
                ' pri posunu nahoru na predchozi radek
                LVSelectedIndex -= 1
            End If
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageUp Then
            If scbFind.Maximum = 0 AndAlso LVSelectedIndex >= 0 Then
                ' With 11 rows visible and row 3 selected, PageUp goes to 0. PageDown from row 95
                ' of 100 stops at 99.
                LVSelectedIndex = Math.Min(Math.Max(0, LVSelectedIndex - LVDisplayedItems), LV.Items.Count - 1)
            End If
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            If scbFind.Maximum = 0 AndAlso LVSelectedIndex >= 0 Then
                LVSelectedIndex = Math.Min(Math.Max(0, LVSelectedIndex + LVDisplayedItems), LV.Items.Count - 1)
            End If
            e.Handled = True
        ElseIf e.KeyCode = Keys.Home Then
            If scbFind.Maximum = 0 AndAlso LV.Items.Count > 0 Then
                LVSelectedIndex = 0
            End If
            e.Handled = True
        ElseIf e.KeyCode = Keys.End Then
            If scbFind.Maximum = 0 AndAlso LV.Items.Count > 0 Then
                LVSelectedIndex = LV.Items.Count - 1
            End If
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Reset()
            e.Handled = True
        End If
    End Sub

    Private Sub txtFind_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFind.TextChanged
        Dim lc_Find As String = txtFind.Text.ToUpper

        ' The box is multiline and accepts Return, so Enter arrives here as a line break in the
        ' text (vbCrLf, or vbLf under Mono). It is treated as Enter and never used as search text;
        ' with no row selected Reset keeps the text, so it is cleared here.
        If lc_Find.Contains(vbLf) Then
            Reset()
            If txtFind.Text.Contains(vbLf) Then txtFind.Text = ""
            RaiseEvent SeekerEntruje()
            Exit Sub
        End If

        Try
            ' While this is set, Reset returns at once, so a Reset set off by the selection
            ' changes below cannot clear the search text.
            _DontReset = True

            mo_Nalezeno.Clear() ' nulovani 

            If LV IsNot Nothing AndAlso lc_Find <> "" Then  ' doplnuji slovnik o prvky odpovidajci zadani
                For i As Integer = 0 To LV.Items.Count - 1 ' prochazim postupne vsechny
                    Dim lc_FindText As String = Nothing
                    If LVItemContains(i, lc_Find, lc_FindText) Then
                        ' SortedList keeps matches in row order, and each row is added only once,
                        ' so Keys(n) is the nth matching row from the top.
                        mo_Nalezeno.Add(i, lc_FindText)
                    End If
                Next
            End If

            If LV Is Nothing Or txtFind.Text = "" Then
                scbFind.Value = 0
                scbFind.Maximum = 0
                scbFind.Visible = False
                lblPos.Left = scbFind.Left
                lblPos.Text = ""
            ElseIf mo_Nalezeno.Count = 0 Then
                ' vůbec nic jsem nenašel
                scbFind.Value = 0
                scbFind.Maximum = 0
                scbFind.Visible = False
                lblPos.Left = scbFind.Left
                lblPos.Text = Lang.Text(2986, " nenalezeno")
                Beep()
            ElseIf mo_Nalezeno.Count = 1 Then
                ' pouze jeden výskyt
                scbFind.Value = 0
                scbFind.Maximum = 0
                scbFind.Visible = False
                lblPos.Left = scbFind.Left
                lblPos.Text = " """ & mo_Nalezeno.Values(0) & """"
                ' oznaceni
                LVSelectedIndex = mo_Nalezeno.Keys(0)

            Else ' jsou výskyty
                scbFind.Value = 0
                ' Scrollbar value n is match n, so Maximum is Count - 1. LargeChange is 1, so the
                ' thumb can reach Maximum. With 5 matches the values are 0 to 4 and the label
                ' starts at "1. z 5".
                scbFind.Maximum = mo_Nalezeno.Count - 1
                scbFind.Visible = True
                lblPos.Left = scbFind.Left + scbFind.Width
                lblPos.Text = Lang.Text(2987, " 1. z ") & mo_Nalezeno.Count.ToString
                LVSelectedIndex = mo_Nalezeno.Keys(0)
            End If
        Finally
            _DontReset = False
        End Try
    End Sub

    Private Sub OznacVyskyt()
        Try
            _DontReset = True
            ' Skips values that no longer point at a stored match.
            If scbFind.Value >= 0 And scbFind.Value < mo_Nalezeno.Count Then
                lblPos.Text = " " & (scbFind.Value + 1).ToString & Lang.Text(619, ". z ") & mo_Nalezeno.Count.ToString
                LVSelectedIndex = mo_Nalezeno.Keys(scbFind.Value)
            End If
        Finally
            _DontReset = False
        End Try
    End Sub

    Private Sub scbFind_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles scbFind.Scroll
        ' Scroll comes before the bar takes its new value.
        scbFind.Value = e.NewValue
        OznacVyskyt()
    End Sub

    Private Sub ListViewSeeker_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ForeColorChanged
        lblPos.ForeColor = Me.ForeColor
    End Sub

    Private Sub ListViewSeeker_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        txtFind.Select()
    End Sub

#End Region

    Public Sub SetFocus()
        txtFind.Select()
    End Sub

#Region "Agregační metody"

    Private Property LVSelectedIndex() As Integer
        ' pomocná metoda
        Get
            If LV.SelectedItems.Count = 0 Then Return -1
            Return LV.SelectedItems(0).Index
        End Get
        Set(ByVal value As Integer)
            ' v tuto chvíli hodnota určuje pouze jednou položku
            For Each lv_Item As System.Windows.Forms.ListViewItem In LV.Items
                ' Only the row equal to value stays selected, and -1 clears the whole selection.
                lv_Item.Selected = lv_Item.Index = value
            Next

            If value >= 0 Then
                LV.EnsureVisible(value)
            End If
        End Set
    End Property

    Private Function LVItemContains(ByVal fn_ItemIdx As Integer, ByVal fc_FindText As String, ByRef fc_FoundText As String) As Boolean
        ' hleda v zadaném řádku a sloupci ( textové vyjádření obsahu) obsah textu,
        ' pokud nalezne, vrací ANO, pokud nenalezne vrací NE, a zadany FoundText je NOTHING
        ' pokud nalezne, pak FoundText je naplněn textem sloupce, kde našel výskyt

        fc_FindText = fc_FindText.ToUpper
        With LV.Items(fn_ItemIdx)
            fc_FoundText = .Text
            ' Both sides are upper-cased, so the match ignores case. An empty search text would
            ' match every row, which is why the caller skips it.
            If fc_FoundText.ToUpper.Contains(fc_FindText) Then
                Return True
            End If

            ' nenalezena, hledani v sub
            If LVSubItemIdx >= 0 Then
                fc_FoundText = .SubItems(LVSubItemIdx).Text
                If fc_FoundText.ToUpper.Contains(fc_FindText) Then
                    Return True
                End If
            End If

            fc_FoundText = Nothing
            Return False
        End With
    End Function

#End Region

    Private Function LVDisplayedItems() As Integer
        If LV.Items.Count = 0 Then Return 0
        ' Rows per view are estimated from the first row's height. A height of 200 with rows of 17
        ' gives 11.
        Return LV.Height \ LV.Items(0).Bounds.Height
    End Function

End Class
