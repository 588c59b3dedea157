' Searches a TreeView incrementally, and does nothing until a TreeView is assigned through the
' property. Each text change rescans the whole tree for nodes whose text contains the typed
' string, ignoring case, and keeps them in order. A scrollbar and the Up/Down keys step through
' these matches while a label shows the current position. After typing, the selection is delayed
' by a timer countdown so that quick keystrokes do not select every interim match. Stepping
' through matches selects at once and drops any delayed selection.
Imports TeldalinLNG
Public Class TreeViewSeeker
    ''' <summary>
    ''' This is the tree being searched; while it is Nothing, typing clears the results and selects
    ''' nothing.
    ''' </summary>
    Private mo_tree As TreeView
    Private mo_nodes As ArrayList
    Private mo_selectNode As TreeNode = Nothing
    ''' <summary>
    ''' Counts the timer ticks left before the pending node is selected; it is 0 when idle.
    ''' </summary>
    Private mn_selectCounter As Integer = 0

    Public Sub New()
        MyBase.New()

        ' Tato volba je vyžadována návrhářem.
        InitializeComponent()
        Skinovani.AplikujSkin(Me, "")

        ' Přidejte libovolnou inicializaci po volání metody InitializeComponent().
        mo_nodes = New ArrayList
    End Sub

    Public Property TreeView() As TreeView
        Get
            Return mo_tree
        End Get
        Set(ByVal Value As TreeView)
            mo_tree = Value
        End Set
    End Property

    ''' <summary>
    ''' Walks the subtree depth-first, parent before children, so matches are numbered in the order
    ''' the nodes appear in the expanded tree. Only the node text is uppercased here, so fc_find
    ''' must arrive uppercase.
    ''' </summary>
    Private Sub FillNodes(ByVal fc_find As String, ByVal fo_node As TreeNode)
        If fo_node.Text.ToUpper().Contains(fc_find) Then
            mo_nodes.Add(fo_node)
        End If
        Dim lo_node As TreeNode
        For Each lo_node In fo_node.Nodes
            FillNodes(fc_find, lo_node)
        Next
    End Sub

    Private Sub txtFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFind.KeyDown
        ' Up and Down move one match within the bar's range and are marked handled so the text box
        ' ignores them; at either end the key passes through unchanged.
        If (e.KeyCode = Keys.Down) And (scbFind.Value < scbFind.Maximum) Then
            scbFind.Value += 1
            OznacVyskyt()
            e.Handled = True

        ElseIf (e.KeyCode = Keys.Up) And (scbFind.Value > 0) Then
            scbFind.Value -= 1
            OznacVyskyt()
            e.Handled = True
        End If
    End Sub

    Private Sub txtFind_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFind.TextChanged
        Dim lo_node As TreeNode

        ' The match list is rebuilt from scratch on every change, so results from an earlier
        ' search never carry over.
        mo_nodes.Clear()
        If mo_tree IsNot Nothing Then
            If txtFind.Text <> "" Then
                Dim lc_find As String = txtFind.Text.ToUpper()
                For Each lo_node In mo_tree.Nodes
                    FillNodes(lc_find, lo_node)
                Next
            End If
        End If

        ' For example, three matches give Maximum 2, a visible bar, and the label placed after the
        ' bar reading position 1 of 3. With zero or one match the bar hides and the label moves
        ' into its place.
        If (mo_tree Is Nothing) Or (txtFind.Text = "") Then
            scbFind.Value = 0
            scbFind.Maximum = 0
            scbFind.Visible = False
            lblPos.Left = scbFind.Left
            lblPos.Text = ""
            SetSelected(Nothing)

        ElseIf mo_nodes.Count = 0 Then
            scbFind.Value = 0
            scbFind.Maximum = 0
            scbFind.Visible = False
            lblPos.Left = scbFind.Left
            lblPos.Text = Lang.Text(2986, " nenalezeno")
            SetSelected(Nothing)

            Beep()
        ElseIf mo_nodes.Count = 1 Then
            scbFind.Value = 0
            scbFind.Maximum = 0
            scbFind.Visible = False
            lblPos.Left = scbFind.Left
            lblPos.Text = " """ & CType(mo_nodes(0), TreeNode).Text & """"
            SetSelected(CType(mo_nodes(0), TreeNode))

        Else
            scbFind.Value = 0
            scbFind.Maximum = mo_nodes.Count - 1
            scbFind.Visible = True
            lblPos.Left = scbFind.Left + scbFind.Width
            lblPos.Text = Lang.Text(2987, " 1. z ") & mo_nodes.Count.ToString() ' " 1. z "
            SetSelected(CType(mo_nodes(0), TreeNode))
        End If
    End Sub

    Private Sub OznacVyskyt()
        ' Value is 0-based and is shown 1-based, so Value 2 reads as position 3. With no matches,
        ' nothing runs. A selection still pending from typing is dropped.
        mo_selectNode = Nothing
        If (scbFind.Value >= 0) And (scbFind.Value < mo_nodes.Count) Then
            lblPos.Text = " " & (scbFind.Value + 1).ToString() & Lang.Text(619, ". z ") & mo_nodes.Count.ToString() ' ". z "
            mo_tree.SelectedNode = CType(mo_nodes(scbFind.Value), TreeNode)
        End If
    End Sub

    Private Sub scbFind_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles scbFind.Scroll
        ' Scroll comes before the bar takes its new value.
        scbFind.Value = e.NewValue
        OznacVyskyt()
    End Sub

    Private Sub TreeViewSeeker_ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ForeColorChanged
        lblPos.ForeColor = Me.ForeColor
    End Sub

    Private Sub TreeViewSeeker_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ' Passes focus straight to the search text box.
        txtFind.Select()
    End Sub

    Public Sub SetFocus()
        txtFind.Select()
    End Sub

    Private Sub SetSelected(ByVal fo_node As TreeNode)
        ' Each call restarts the countdown, so the tree selection waits while typing continues;
        ' passing Nothing only cancels a pending choice.
        mo_selectNode = fo_node
        mn_selectCounter = 5
        tmrSelect.Enabled = True
    End Sub

    Private Sub tmrSelect_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrSelect.Tick
        ' Starting from 5, the counter goes 4, 3, 2, 1, so the node is applied on the fifth tick
        ' after the last SetSelected call and the timer stops.
        If mn_selectCounter = 1 Then
            mn_selectCounter = 0
            tmrSelect.Enabled = False
            If mo_selectNode IsNot Nothing Then
                mo_tree.SelectedNode = mo_selectNode
            End If
        Else
            mn_selectCounter -= 1
        End If
    End Sub
End Class
