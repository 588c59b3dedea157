' Extends TreeView so that a left double-click is swallowed while check boxes are shown, and adds
' shared helpers that work on any TreeView. The helpers add a node with a tag, check or uncheck a
' whole branch, and recompute check marks from a node up to the root. They also snapshot and
' restore which nodes are expanded, and read or set the vertical scroll bar position through
' User32.
Imports System.Windows.Forms

Public Class TreeViewEx
    Inherits TreeView
    ''' <summary>
    ''' Both imports are called with SB_VERT; the position is in scroll units, not pixels.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("User32.dll", EntryPoint:="GetScrollPos", SetLastError:=True)> _
    Private Shared Function GetScrollPos( _
                 ByVal hWnd As IntPtr, _
                 ByVal nBar As Integer) As Integer
    End Function
    <System.Runtime.InteropServices.DllImport("User32.dll", EntryPoint:="SetScrollPos", SetLastError:=True)> _
    Private Shared Function SetScrollPos( _
                 ByVal hWnd As IntPtr, _
                 ByVal nBar As Integer, _
                 ByVal nPos As Integer, _
                 ByVal bRedraw As Boolean) As Integer
    End Function

    'http://www.codeproject.com/KB/tree/XPSTV.aspx
    Private Const SB_HORZ As Integer = 0
    Private Const SB_VERT As Integer = 1

#Region "POMOCNE FUNKCE PRO PRACI se STROMEM"
    ''' <summary>
    ''' A Nothing parent adds the node at root level. The node is returned so that callers can keep
    ''' building beneath it.
    ''' </summary>
    Public Shared Function PridejNode(ByVal fo_TreeView As System.Windows.Forms.TreeView, ByVal fo_parent As System.Windows.Forms.TreeNode, ByVal fc_nazev As String, ByVal fo_tag As Object) As TreeNode
        Dim lo_TN As System.Windows.Forms.TreeNode
        If fo_parent Is Nothing Then
            lo_TN = fo_TreeView.Nodes.Add(fc_nazev)
        Else
            lo_TN = fo_parent.Nodes.Add(fc_nazev)
        End If
        lo_TN.Tag = fo_tag
        PridejNode = lo_TN
    End Function

    'tato procedura oznaci vlastni uzel i vsechny jeho podrizene 
    Public Shared Sub OznacVetev(ByVal fo_TN As System.Windows.Forms.TreeNode, ByVal fl_Oznacit As Boolean)
        Dim lo_TN As System.Windows.Forms.TreeNode
        ' Descendants are set depth first, and the node itself last.
        For Each lo_TN In fo_TN.Nodes
            OznacVetev(lo_TN, fl_Oznacit)
        Next
        fo_TN.Checked = fl_Oznacit
    End Sub

    'tato procedura naladi vsechny Nody zacinajic dle parametru TreeNode na aktualni stav podle stavu podrizenych nodu
    Public Shared Sub AktualizujOznaceniCestyKeKoreni(ByVal fo_TN As System.Windows.Forms.TreeNode, Optional ByVal fl_podminkaNaAsponJeden As Boolean = False)
        ' Sets this node from its direct children, then repeats for each ancestor up to the root.
        ' In the default all-children mode a node without children becomes checked, while in
        ' any-child mode it becomes unchecked.
        If fo_TN Is Nothing Then
            Exit Sub
        ElseIf fl_podminkaNaAsponJeden Then
            Dim ll_postacujePodminkaNaSpravneOznaceni As Boolean = False
            For Each lo_TN As TreeNode In fo_TN.Nodes
                If lo_TN.Checked Then
                    ll_postacujePodminkaNaSpravneOznaceni = True
                    Exit For
                End If
            Next
            fo_TN.Checked = ll_postacujePodminkaNaSpravneOznaceni
        Else
            Dim ll_Vsechny_Zaskrtnuty As Boolean = True
            For Each lo_TN As TreeNode In fo_TN.Nodes
                If Not lo_TN.Checked Then
                    ll_Vsechny_Zaskrtnuty = False
                    Exit For
                End If
            Next
            fo_TN.Checked = ll_Vsechny_Zaskrtnuty
        End If
        AktualizujOznaceniCestyKeKoreni(fo_TN.Parent, fl_podminkaNaAsponJeden)
    End Sub

    'ulozi stav rozbaleni vsech nodu v treeview
    Public Shared Property StavRozbaleni(ByVal fo_TreeView As System.Windows.Forms.TreeView) As Dictionary(Of TreeNode, Boolean)
        Get
            ' Breadth-first walk over every node, collapsed branches included, recording
            ' IsExpanded for each one.
            Dim lo_results As New Dictionary(Of TreeNode, Boolean)
            Dim lo_uzelkyNaFronte As New Queue(Of TreeNode)

            'inicializuj frontu
            For Each lo_uzel As TreeNode In fo_TreeView.Nodes
                lo_uzelkyNaFronte.Enqueue(lo_uzel)
            Next

            'pracuj
            While lo_uzelkyNaFronte.Count > 0
                Dim lo_uzel As TreeNode = lo_uzelkyNaFronte.Dequeue
                lo_results(lo_uzel) = lo_uzel.IsExpanded
                'pridej dalsi na frontu
                For Each lo_dalsi As TreeNode In lo_uzel.Nodes
                    lo_uzelkyNaFronte.Enqueue(lo_dalsi)
                Next
            End While
            Return lo_results
        End Get

        Set(ByVal value As Dictionary(Of TreeNode, Boolean))
            Dim lo_uzelkyNaFronte As New Queue(Of TreeNode)

            'inicializuj frontu
            For Each lo_uzel As TreeNode In fo_TreeView.Nodes
                lo_uzelkyNaFronte.Enqueue(lo_uzel)
            Next

            'pracuj
            While lo_uzelkyNaFronte.Count > 0
                ' The queue order handles parents before their children. Keys are node references,
                ' so nodes rebuilt after the snapshot find no entry and are left as they are.
                Dim lo_uzel As TreeNode = lo_uzelkyNaFronte.Dequeue

                'nastav stav
                If Not value.ContainsKey(lo_uzel) Then
                    ' A node added since saving keeps its own state.
                ElseIf value(lo_uzel) Then
                    lo_uzel.Expand()
                Else
                    lo_uzel.Collapse()
                End If

                'pridej dalsi na frontu
                For Each lo_dalsi As TreeNode In lo_uzel.Nodes
                    lo_uzelkyNaFronte.Enqueue(lo_dalsi)
                Next
            End While
        End Set
    End Property
#End Region

    'udaje o scrollbarech
    Public Shared Property ScrollbarVerticalPosition(ByVal fo_TreeView As System.Windows.Forms.TreeView) As Int32
        Get
            ' Reading Handle creates the window handle if it does not exist yet.
            Return GetScrollPos(fo_TreeView.Handle, SB_VERT)
        End Get
        Set(ByVal value As Int32)
            ' Passing True asks Windows to redraw the scroll bar at its new position.
            SetScrollPos(fo_TreeView.Handle, SB_VERT, value, True)
        End Set
    End Property

    'oprava ma svuj vlastni event ovsem bez uzitkeho vysledky
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' WM_LBUTTONDBLCLK
        If CheckBoxes AndAlso m.Msg = &H203 Then
            ' With check boxes shown, the double-click gets a zero result and never reaches the
            ' base TreeView; with them off, every message passes through.
            m.Result = System.IntPtr.Zero
        Else
            MyBase.WndProc(m)
        End If
    End Sub

End Class
