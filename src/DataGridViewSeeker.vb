''' <summary>
''' Provides a search-as-you-type box over a data-bound DataGridView. Each text change scans every
''' row's GridColumn1 value, then GridColumn2 when the first did not match, ignoring case. The
''' matching row indexes go into mo_Nalezeno, and the grid's current cell moves to the first match.
''' When there are two or more matches, scbFind indexes that list, and arrow keys or scrolling step
''' through it via OznacVyskyt. Otherwise, arrow and page keys move the grid row directly. A line
''' break in the text clears the box and raises SeekerEntruje, and _DontReset blocks Reset while the
''' seeker itself moves the current cell.
''' </summary>
Public Class DataGridViewSeeker

#Region " ATRIBUTY "

    ''' <summary>
    ''' Must be set before searching, and its rows must be bound to DataRowView items, since the
    ''' search reads values from the underlying DataRow.
    ''' </summary>
    Public Grid As DataGridView
    ''' <summary>
    ''' Column name looked up in the DataRow, not necessarily a grid column.
    ''' </summary>
    Public GridColumn1 As String
    ''' <summary>
    ''' Optional second column; when Nothing, only GridColumn1 is searched.
    ''' </summary>
    Public GridColumn2 As String
    ''' <summary>
    ''' Index of the cell made current in the target row whenever the seeker moves the selection.
    ''' </summary>
    Public GridSelectColumn As Integer = 0

#End Region

#Region " UDÁLOSTI : SeekerEntruje "

    ''' <summary>
    ''' Raised after the user enters a line break in the search box.
    ''' </summary>
    Public Event SeekerEntruje()
#End Region

#Region " PRIVÁTNÍ VLASTNOSTI "
    ' Objekty :
    Private mo_Nalezeno As New SortedList(Of Integer, String)
    ''' <summary>
    ''' True while TextChanged or OznacVyskyt is moving the grid's current cell, so Reset calls made
    ''' meanwhile do nothing.
    ''' </summary>
    Private _DontReset As Boolean = False
#End Region


#Region " KONSTRUKTOR "
    Public Sub New()
        MyBase.New()
        '
        InitializeComponent()
        '
        TeldalinLNG.Skinovani.AplikujSkin(Me, "")
    End Sub
#End Region

#Region " Funkce : Reset, StartSeeking "

    ''' <summary>
    ''' Clearing the text re-runs TextChanged with empty text, which hides the scroll bar and
    ''' empties lblPos.
    ''' </summary>
    Public Sub Reset()
        If _DontReset Then Exit Sub
        '
        txtFind.Text = ""
    End Sub
    ''' <summary>
    ''' Setting the text triggers the search; the caret is placed at the end so further typing
    ''' extends the prefix.
    ''' </summary>
    Public Sub StartSeeking(ByVal fc_Prefix As String)
        txtFind.Select()
        txtFind.Text = fc_Prefix
        txtFind.SelectionStart = txtFind.Text.Length
    End Sub
#End Region

#Region " VÝLUHY UDÁLOSTÍ "

    Private Sub txtFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFind.KeyDown
        '
        Dim fi_TargetRow As Integer
        '
        If e.KeyCode = Windows.Forms.Keys.Down Then
            ' Maximum is only above 0 when there are two or more matches, so this steps to the
            ' next match.
            If scbFind.Value < scbFind.Maximum Then
                scbFind.Value += 1
                '
                OznacVyskyt()
            Else
                ' Maximum 0 means no text, no match or a single match, so Down moves one grid row
                ' instead, stopping at the last row.
                If scbFind.Maximum = 0 AndAlso Not Grid.CurrentCell Is Nothing Then
                    If Grid.CurrentCell.RowIndex < Grid.Rows.Count - 1 Then
                        Grid.CurrentCell = Grid.Rows(Grid.CurrentCell.RowIndex + 1).Cells(Me.GridSelectColumn)
                    End If
                End If
            End If
            '
            e.Handled = True
        ElseIf e.KeyCode = Windows.Forms.Keys.Up Then
            ' Steps back to the previous match; at the first of several matches, Up does nothing.
            If scbFind.Value > 0 Then
                scbFind.Value -= 1
                '
                OznacVyskyt()
            Else
                If scbFind.Maximum = 0 AndAlso Not Grid.CurrentCell Is Nothing Then
                    If Grid.CurrentCell.RowIndex > 0 Then
                        Grid.CurrentCell = Grid.Rows(Grid.CurrentCell.RowIndex - 1).Cells(Me.GridSelectColumn)
                    End If
                End If
            End If
            '
            e.Handled = True
        ElseIf e.KeyCode = Windows.Forms.Keys.PageUp Then
            If scbFind.Maximum = 0 AndAlso Not Grid.CurrentCell Is Nothing Then
                ' Moves up one page of fully displayed rows: from row 30 with 20 visible, the
                ' target is row 10; from row 5 it clamps to 0.
                fi_TargetRow = Math.Min(Math.Max(0, Grid.CurrentCell.RowIndex - Grid.DisplayedRowCount(False)), Grid.Rows.Count - 1)
                Grid.CurrentCell = Grid.Rows(fi_TargetRow).Cells(Me.GridSelectColumn)
            End If
            '
            e.Handled = True
        ElseIf e.KeyCode = Windows.Forms.Keys.PageDown Then
            If scbFind.Maximum = 0 AndAlso Not Grid.CurrentCell Is Nothing Then
                ' From row 30 with 20 visible rows in a 40-row grid, min(50, 39) gives the last
                ' row, 39.
                fi_TargetRow = Math.Min(Math.Max(0, Grid.CurrentCell.RowIndex + Grid.DisplayedRowCount(False)), Grid.Rows.Count - 1)
                Grid.CurrentCell = Grid.Rows(fi_TargetRow).Cells(Me.GridSelectColumn)
            End If
            '
            e.Handled = True
        ElseIf e.KeyCode = Windows.Forms.Keys.Escape Then
            ' Clears the search unless a search or navigation step is in progress.
            Me.Reset()
            e.Handled = True
        End If
    End Sub

    Private Sub txtFind_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFind.TextChanged
        ' Both the search text and each cell value are upper-cased, so Contains matches ignoring
        ' case.
        Dim fc_Text As String = txtFind.Text.ToUpper
        Dim fc_Veta As String
        Dim fc_VetaUpper As String
        Dim fi_Row As Integer
        Dim fc_Veta2 As String
        '
        ' Ošetření v případě multiline :
        If fc_Text.Contains(vbLf) Then
            ' AcceptsReturn makes Enter insert a line break (vbCrLf, or vbLf under Mono), which
            ' confirms the search: Reset clears the text, re-running this handler with empty text,
            ' then SeekerEntruje is raised.
            Me.Reset()
            '
            RaiseEvent SeekerEntruje()
            '
            Exit Sub
        End If
        ' ELSE
        '
        Try
            _DontReset = True
            '
            mo_Nalezeno.Clear()
            '
            If Not Grid Is Nothing AndAlso fc_Text <> "" Then
                ' Naplní řetězec mo_Nalezeno příslušnými výskyty :
                For fi_Row = 0 To Grid.Rows.Count - 1
                    ' DBNull values become empty strings through ToString and so never match
                    ' non-empty text.
                    fc_Veta = CType(Grid.Rows(fi_Row).DataBoundItem, Data.DataRowView).Row.Item(Me.GridColumn1).ToString
                    fc_VetaUpper = fc_Veta.ToUpper
                    '
                    If fc_VetaUpper.Contains(fc_Text) Then
                        ' Keyed by row index, so matches stay in grid row order; the stored value
                        ' is whichever column matched, for display.
                        mo_Nalezeno.Add(fi_Row, fc_Veta)
                    Else
                        If Not Me.GridColumn2 Is Nothing Then
                            fc_Veta2 = CType(Grid.Rows(fi_Row).DataBoundItem, Data.DataRowView).Row.Item(Me.GridColumn2).ToString
                            fc_VetaUpper = fc_Veta2.ToUpper
                            '
                            If fc_VetaUpper.Contains(fc_Text) Then
                                mo_Nalezeno.Add(fi_Row, fc_Veta2)
                            End If
                        End If
                    End If
                Next
            End If
            '
            If Grid Is Nothing Or txtFind.Text = "" Then
                ' Empty text or no grid hides the scroll bar and clears the label.
                scbFind.Value = 0
                scbFind.Maximum = 0
                scbFind.Visible = False
                lblPos.Left = scbFind.Left
                lblPos.Text = ""
            ElseIf mo_Nalezeno.Count() = 0 Then
                scbFind.Value = 0
                scbFind.Maximum = 0
                scbFind.Visible = False
                lblPos.Left = scbFind.Left
                ' Nothing matched, so the selection stays where it was and a beep signals the
                ' miss.
                lblPos.Text = TeldalinLNG.Lang.Text(2986, " nenalezeno")
                '
                Beep()
            ElseIf mo_Nalezeno.Count() = 1 Then
                scbFind.Value = 0
                scbFind.Maximum = 0
                scbFind.Visible = False
                lblPos.Left = scbFind.Left
                ' A single match shows its matched text in quotes and selects it, with no scroll
                ' bar needed.
                lblPos.Text = " """ & mo_Nalezeno.Values(0) & """"
                '
                Me.Grid.CurrentCell = Me.Grid.Rows(mo_Nalezeno.Keys(0)).Cells(Me.GridSelectColumn)
            Else
                scbFind.Value = 0
                ' Maximum is count minus one, so Value maps directly to an index in mo_Nalezeno: 3
                ' matches give values 0 to 2.
                scbFind.Maximum = mo_Nalezeno.Count - 1
                scbFind.Visible = True
                lblPos.Left = scbFind.Left + scbFind.Width
                lblPos.Text = TeldalinLNG.Lang.Text(2987, " 1. z ") & mo_Nalezeno.Count.ToString
                '
                Me.Grid.CurrentCell = Me.Grid.Rows(mo_Nalezeno.Keys(0)).Cells(Me.GridSelectColumn)
            End If
        Finally
            _DontReset = False
        End Try
    End Sub

    ''' <summary>
    ''' Turns the scroll bar value into a match: Value 2 with 5 matches selects the third stored row
    ''' and labels it as position 3 of 5.
    ''' </summary>
    Private Sub OznacVyskyt()
        Try
            _DontReset = True
            '
            If scbFind.Value >= 0 And scbFind.Value < mo_Nalezeno.Count Then
                lblPos.Text = " " & (scbFind.Value + 1).ToString & TeldalinLNG.Lang.Text(619, ". z ") & mo_Nalezeno.Count.ToString
                '
                Me.Grid.CurrentCell = Me.Grid.Rows(mo_Nalezeno.Keys(scbFind.Value)).Cells(Me.GridSelectColumn)
            End If
        Finally
            _DontReset = False
        End Try
    End Sub

    Private Sub scbFind_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles scbFind.Scroll
        ' Scroll comes before the bar takes its new value.
        scbFind.Value = e.NewValue
        ' Reads the value just assigned from NewValue and selects that match.
        OznacVyskyt()
    End Sub

    Private Sub DataGridViewSeeker_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ForeColorChanged
        ' Keeps the position label's colour in step with the control's foreground colour.
        lblPos.ForeColor = Me.ForeColor
    End Sub

    Private Sub DataGridViewSeeker_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' Focus given to the control is passed on to the search box.
        txtFind.Select()
    End Sub
#End Region

#Region " Funkce : SetFocus "
    Public Sub SetFocus()
        txtFind.Select()
    End Sub
#End Region

End Class
