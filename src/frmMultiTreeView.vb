''' <summary>
''' Shows a copy of the parent CMultiCheckBox's tree in a popup, either as a single-choice pick or
''' as a multi-choice checklist. The constructor clones the parent's nodes, expands them, and marks
''' the nodes whose Tag matches the parent's Values. In single mode a click on a label or the Return
''' button sends that node's text and numeric Tag back through SetTextAndValues and closes the form.
''' In multi mode each check restarts a timer, and its tick rebuilds the whole text and value lists
''' from every checked node. MaxWidth and TotalHeight measure the expanded tree so the caller can
''' size the popup.
''' </summary>
Public Class frmMultiTreeView
    Private ParentControl As CMultiCheckBox
    Private ml_multiselect As Boolean
    Private ml_onlyLeafs As Boolean
    Public ZavrenoTS As DateTime = DateTime.MinValue  'cas uzavreni, aby nedoslo k prekresleni v CkROBComboBox pri _GotFocus
    ''' <summary>
    ''' True only while the constructor runs, so that the checks and selection it sets are not
    ''' handled as user input by MouseDown and AfterCheck.
    ''' </summary>
    Private ml_initializing As Boolean
    '-------------------------------------------------------------
    Public Sub New(ByVal fo_control As CMultiCheckBox, ByVal fl_multiselect As Boolean _
                 , ByVal fl_onlyLeafs As Boolean)
        ' This call is required by the Windows Form Designer.
        ml_initializing = True
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        TeldalinLNG.Skinovani.AplikujSkin(Me, "")
        ParentControl = fo_control
        ml_multiselect = fl_multiselect
        ml_onlyLeafs = fl_onlyLeafs

        If fl_multiselect Then trvTree.CheckBoxes = True

        'KOPIROVANI stromu treenode
        For Each lo_node As TreeNode In ParentControl.Tree.Nodes
            ' The nodes are cloned so that checking or selecting here leaves ParentControl.Tree
            ' untouched.
            trvTree.Nodes.Add(CType(lo_node.Clone, TreeNode))
        Next

        ' The tree is expanded before any marking or measuring, because MaxWidth and TotalHeight
        ' descend only into expanded nodes.
        trvTree.ExpandAll()

        If fl_multiselect Then
            If ParentControl.Values.Length > 0 Then
                Dim lo_dictTags As New Dictionary(Of String, Boolean)
                ' Values are split on OddelovacValues, trimmed, and deduplicated into a dictionary
                ' that serves as a set. Tags are matched exactly and case-sensitively against
                ' Tag.ToString.
                Dim lc_aa() As String = ParentControl.Values.Split(ParentControl.OddelovacValues)
                Dim lc_line As String
                For Each lc_line In lc_aa
                    lc_line = lc_line.Trim
                    If lc_line.Length > 0 Then
                        If Not lo_dictTags.ContainsKey(lc_line) Then
                            lo_dictTags.Add(lc_line, True)
                        End If
                    End If
                Next
                TreeNodesCheckByTags(trvTree, trvTree.Nodes, lo_dictTags)
            End If
        Else
            If ParentControl.Values.Length > 0 Then
                ' The whole Values string is compared with each Tag; the search visits every node,
                ' so the last match in depth-first order ends up selected.
                TreeNodesSelectByTag(trvTree, trvTree.Nodes, ParentControl.Values)
            End If
        End If

        ml_initializing = False

    End Sub
    '-------------------------------------------------------------
    Public Function MaxWidth() As Integer
        Dim ln_max As Integer = 0
        MaxWidthOfNodes(trvTree.Nodes, ln_max)
        Using lo_graphics As Graphics = Me.CreateGraphics
            ' The result is the rightmost label edge plus a scroll bar width plus 20 pixels scaled
            ' from 96 DPI, for example 30 pixels at 144 DPI.
            Return ln_max + SystemInformation.VerticalScrollBarWidth + CInt(20.0 * lo_graphics.DpiX / 96.0)
        End Using
    End Function
    '-------------------------------------------------------------
    Private Sub MaxWidthOfNodes(ByVal fo_nodes As TreeNodeCollection, ByRef fn_max As Integer)
        If fo_nodes Is Nothing Then Exit Sub
        For Each lo_node As TreeNode In fo_nodes
            If fn_max < lo_node.Bounds.Right Then
                fn_max = lo_node.Bounds.Right
            End If
            If lo_node.IsExpanded Then
                MaxWidthOfNodes(lo_node.Nodes, fn_max)
            End If
        Next
    End Sub
    '-------------------------------------------------------------
    Public Function TotalHeight() As Integer
        ' Scrolling to the first node makes node Bounds measure from the top of the whole tree, so
        ' the last visible node's Bottom equals the content height.
        If trvTree.Nodes.Count = 0 Then Return 0

        trvTree.TopNode = trvTree.Nodes(0)

        Using lo_graphics As Graphics = Me.CreateGraphics
            Return BottomOfNode(trvTree.Nodes(trvTree.Nodes.Count - 1)) + SystemInformation.ToolWindowCaptionHeight _
                     + CInt(20.0 * lo_graphics.DpiX / 96.0)
        End Using
    End Function
    '-------------------------------------------------------------
    Private Function BottomOfNode(ByVal fo_node As TreeNode) As Integer
        ' A leaf or collapsed node is the last visible row itself. Otherwise its last child is
        ' followed down, giving the bottom of the last visible row in that subtree.
        If fo_node.Nodes Is Nothing OrElse fo_node.Nodes.Count = 0 _
        OrElse fo_node.IsExpanded = False Then
            Return fo_node.Bounds.Bottom
        End If

        Return BottomOfNode(fo_node.Nodes(fo_node.Nodes.Count - 1))
    End Function
    '-------------------------------------------------------------
    Private Sub frmMultiTreeView_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Me.Close()
        ZavrenoTS = DateTime.Now
    End Sub
    '-------------------------------------------------------------
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    '-------------------------------------------------------------
    Private Sub trvTree_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trvTree.MouseDown
        If ml_initializing Then Exit Sub
        If ml_multiselect Then
            'multiselect
        Else
            'OnlySelect
            Dim lo_node As TreeNode = trvTree.GetNodeAt(e.X, e.Y)
            If lo_node Is Nothing Then Exit Sub
            ' GetNodeAt matches the whole row, so the Bounds test limits picks to the label
            ' itself.
            If Not lo_node.Bounds.Contains(e.Location) Then
                Exit Sub
            End If

            ' With only leaves allowed, a click on a node that has children does nothing, which
            ' leaves the user free to expand it.
            If ml_onlyLeafs AndAlso lo_node.Nodes.Count > 0 Then
                Exit Sub
            End If

            ParentControl.txtText.Text = lo_node.Text
            ' Convert.ToInt32 turns a missing Tag into "0" and throws on a Tag that is not
            ' numeric.
            ParentControl.SetTextAndValues(lo_node.Text, Convert.ToInt32(lo_node.Tag).ToString)
            Me.Close()
        End If
    End Sub
    '-------------------------------------------------------------
    Private Sub trvTree_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvTree.AfterCheck

        If ml_initializing Then Exit Sub

        If ml_multiselect Then
            ' AfterCheck only enables the timer, so several checks made before it ticks are
            ' collected by one rebuild.
            tmrAfterCheck.Enabled = True
        End If

    End Sub
    '-------------------------------------------------------------
    Private Sub tmrAfterCheck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAfterCheck.Tick
        ' The timer is disabled first so each burst of checks produces a single SetTextAndValues
        ' call.
        tmrAfterCheck.Enabled = False

        Dim lc_text As String = ""
        Dim lc_values As String = ""

        TreeNodeGetChecked(trvTree.Nodes, lc_text, lc_values)

        ParentControl.SetTextAndValues(lc_text, lc_values)

    End Sub
    '-------------------------------------------------------------
    Private Sub btnReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReturn.Click
        ' Return acts only in single-choice mode, because in multi-choice mode the tick has
        ' already sent the checked values.
        If ml_multiselect Then Exit Sub
        If trvTree.SelectedNode Is Nothing Then Exit Sub

        ParentControl.SetTextAndValues(trvTree.SelectedNode.Text, Convert.ToInt32(trvTree.SelectedNode.Tag).ToString)
        Me.Close()
    End Sub
    '-------------------------------------------------------------
    Private Sub TreeNodesSelectByTag(ByVal fo_treeView As TreeView, ByVal fo_nodes As TreeNodeCollection, ByVal fc_tag As String)
        Dim lbl_selected As Boolean
        For Each lo_node As TreeNode In fo_nodes
            lbl_selected = lo_node.Tag IsNot Nothing AndAlso lo_node.Tag.ToString = fc_tag

            If lbl_selected Then fo_treeView.SelectedNode = lo_node

            If lo_node.Nodes IsNot Nothing AndAlso lo_node.Nodes.Count > 0 Then
                TreeNodesSelectByTag(fo_treeView, lo_node.Nodes, fc_tag)
            End If
        Next lo_node
    End Sub
    '-------------------------------------------------------------
    Private Sub TreeNodesCheckByTags(ByVal fo_treeView As TreeView, ByVal fo_nodes As TreeNodeCollection _
                                    , ByVal fo_tags As Dictionary(Of String, Boolean))
        For Each lo_node As TreeNode In fo_nodes
            ' Every node is assigned, so nodes outside the set are cleared. A parent and its
            ' children are each checked by their own Tag, with no cascading.
            lo_node.Checked = lo_node.Tag IsNot Nothing AndAlso fo_tags.ContainsKey(lo_node.Tag.ToString)

            If lo_node.Nodes IsNot Nothing AndAlso lo_node.Nodes.Count > 0 Then
                TreeNodesCheckByTags(fo_treeView, lo_node.Nodes, fo_tags)
            End If
        Next lo_node
    End Sub
    '-------------------------------------------------------------
    Private Sub TreeNodeGetChecked(ByVal fo_nodes As TreeNodeCollection _
                     , ByRef fc_text As String, ByRef fc_values As String)
        ' Depth-first, parent before children. Text is joined with Oddelovac and a space, values
        ' with OddelovacValues alone; with "," and ";", nodes A (Tag 1) and B (Tag 2) give "A, B"
        ' and "1;2". A checked node without a Tag, such as a grouping node, adds text only.
        For Each lo_node As TreeNode In fo_nodes
            If lo_node.Checked Then
                If fc_text.Length = 0 Then
                    fc_text = lo_node.Text
                Else
                    fc_text &= ParentControl.Oddelovac & " " & lo_node.Text
                End If
                If lo_node.Tag IsNot Nothing Then
                    If fc_values.Length = 0 Then
                        fc_values = lo_node.Tag.ToString
                    Else
                        fc_values &= ParentControl.OddelovacValues & lo_node.Tag.ToString
                    End If
                End If
            End If
            ' Children are visited whether or not their parent is checked, so checked nodes under
            ' an unchecked parent are still collected.
            If lo_node.Nodes IsNot Nothing AndAlso lo_node.Nodes.Count > 0 Then
                TreeNodeGetChecked(lo_node.Nodes, fc_text, fc_values)
            End If
        Next
    End Sub
End Class
