' Lays a search strip over a combo box: each edit of txtFind collects the combo items whose
' upper-case text contains the upper-cased input, shows the position among the matches and picks
' the first one. Typing only stores a pending item and restarts a tick countdown, while arrow keys
' and the scroll bar set the combo at once. TELDALINCombo must be assigned before SetPosition or
' typing do anything.
Imports TeldalinLNG
Public Class TELDALINComboSeeker

#Region "Class data declarations"
    Private mo_combo As TELDALINComboBox = Nothing
    Private mo_items As New List(Of CKROBComboBoxItem)
    ''' <summary>
    ''' Item waiting for the countdown in tmrSelect_Tick; stepping clears it, so the countdown then
    ''' ends without changing the combo.
    ''' </summary>
    Private mo_selectItem As CKROBComboBoxItem = Nothing
    ''' <summary>
    ''' Ticks left before mo_selectItem is applied; SetSelected always sets it to 5.
    ''' </summary>
    Private mn_selectCounter As Integer = 0
    Private ml_visibleFind As Boolean = False
#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'nastav skin tohoto konkretniho okna 
        'pokud by bylo vicero instanci tohoto okna a ruzne by se pozadovaly ruzne vzhledy tak je potreba predat skin setup i nazev konkretniho vzhledu skin
        TeldalinLNG.Skinovani.AplikujSkin(Me, "")
    End Sub

#Region "Properties"
    Public Property TELDALINCombo() As TELDALINComboBox
        Get
            Return mo_combo
        End Get
        Set(ByVal Value As TELDALINComboBox)
            mo_combo = Value
        End Set
    End Property
#End Region

    Public Sub SetPosition()
        If mo_combo Is Nothing = False Then
            Me.Left = mo_combo.Left
            Me.Top = mo_combo.Top
            Me.Width = mo_combo.Width
            Me.Height = txtFind.Top + txtFind.Height + 1
            ' Each call narrows the combo by the button width again, so repeated calls keep
            ' shrinking it.
            mo_combo.Width = mo_combo.Width - btnLupa.Width
        End If
    End Sub

    Private Sub txtFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFind.KeyDown
        ' Handled keeps the arrow keys from also acting in the text box; at either end of the
        ' range the key does nothing here.
        If e.KeyCode = Keys.Down And scbFind.Value < scbFind.Maximum Then
            scbFind.Value = scbFind.Value + 1
            OznacVyskyt()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up And scbFind.Value > 0 Then
            scbFind.Value = scbFind.Value - 1
            OznacVyskyt()
            e.Handled = True
        End If
    End Sub

    Private Sub txtFind_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFind.TextChanged
        mo_items.Clear()
        Dim ls_text As String
        Dim ln_pol As Integer

        If mo_combo Is Nothing = False Then
            If txtFind.Text <> "" Then
                ls_text = txtFind.Text.ToUpper
                For ln_pol = 0 To mo_combo.CountItems - 1
                    ' Matches anywhere in the text, not only at the start: input "ab" becomes "AB"
                    ' and matches an item whose UpperText is "CABLE".
                    If mo_combo.GetItem(ln_pol).UpperText.Contains(ls_text) Then
                        mo_items.Add(mo_combo.GetItem(ln_pol))
                    End If
                Next
            End If
        End If

        ' All four branches reset the bar to 0 and queue a selection, even Nothing, so any older
        ' pending item is replaced.
        If mo_combo Is Nothing = True Or txtFind.Text = "" Then
            'neni co hledat
            scbFind.Value = 0
            scbFind.Maximum = 0
            scbFind.Visible = False
            lblPos.Left = scbFind.Left
            lblPos.Text = ""
            SetSelected(Nothing)

        ElseIf mo_items.Count = 0 Then
            'nic nebylo nalezeno
            scbFind.Value = 0
            scbFind.Maximum = 0
            scbFind.Visible = False
            lblPos.Left = scbFind.Left
            lblPos.Text = Lang.Text(2986, " nenalezeno")
            SetSelected(Nothing)
            Beep()

        ElseIf mo_items.Count = 1 Then
            'hledany text byl jednoznacny
            scbFind.Value = 0
            scbFind.Maximum = 0
            scbFind.Visible = False
            lblPos.Left = scbFind.Left
            lblPos.Text = " """ & mo_items(0).Text & """"
            SetSelected(mo_items(0))

        Else
            'toho zacinajiciho textu je vice
            scbFind.Value = 0
            ' Maximum is the last match index, so the bar value indexes mo_items directly: three
            ' matches give values 0 to 2 and, with the default text, the label " 1. z 3".
            scbFind.Maximum = mo_items.Count - 1
            scbFind.Visible = True
            ' The label moves to the right of the now visible bar instead of its left edge.
            lblPos.Left = scbFind.Left + scbFind.Width
            lblPos.Text = Lang.Text(2987, " 1. z ") & mo_items.Count.ToString
            SetSelected(mo_items(0))

        End If
    End Sub

    ''' <summary>
    ''' The range check covers an empty match list. Stepping sets the combo at once, without the
    ''' delay, and drops a selection still pending from typing.
    ''' </summary>
    Private Sub OznacVyskyt()
        mo_selectItem = Nothing
        If scbFind.Value >= 0 And scbFind.Value < mo_items.Count Then
            lblPos.Text = " " & (scbFind.Value + 1).ToString & Lang.Text(619, ". z ") & mo_items.Count.ToString
            mo_combo.Value = mo_items.Item(scbFind.Value).Id
        End If
    End Sub

    Private Sub scbFind_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles scbFind.Scroll
        ' Scroll comes before the bar takes its new value.
        scbFind.Value = e.NewValue
        OznacVyskyt()
    End Sub

    Private Sub TELDALINComboSeeker_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ForeColorChanged
        lblPos.ForeColor = Me.ForeColor
    End Sub

    Private Sub TELDALINComboSeeker_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus
        ' Focus given to the control is passed on to the search box.
        txtFind.Select()
    End Sub

    Public Sub SetFocus()
        txtFind.Select()
    End Sub

    Private Sub SetSelected(ByVal fo_item As CKROBComboBoxItem)
        mo_selectItem = fo_item
        'pockame 0,5 sec, pokud v tour etime neprijde dalsi zaznam nastavime objekt
        mn_selectCounter = 5
        tmrSelect.Enabled = True
    End Sub

    Private Sub tmrSelect_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSelect.Tick
        ' From 5, four ticks count down to 1 and the fifth applies the item and stops the timer; a
        ' new SetSelected in between restarts the count.
        If mn_selectCounter = 1 Then
            mn_selectCounter = 0
            tmrSelect.Enabled = False
            If mo_selectItem Is Nothing = False Then
                mo_combo.Value = mo_selectItem.Id
            End If
        Else
            mn_selectCounter -= 1
        End If
    End Sub

    Private Sub btnLupa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLupa.Click
        ' Showing the controls makes the scroll bar visible whatever the match count, and hiding
        ' them keeps the typed text and matches.
        ml_visibleFind = Not ml_visibleFind
        txtFind.Visible = ml_visibleFind
        scbFind.Visible = ml_visibleFind
        lblPos.Visible = ml_visibleFind

        If ml_visibleFind = True Then txtFind.Select()
    End Sub
End Class
