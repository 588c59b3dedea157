' A text box that accepts only values from its own item list. Typed text is completed, ignoring
' case, to the first item that starts with it, and a character that matches no item is removed
' again. The items live in the list box of an ItemsTextBoxList window, which ShowItems opens below
' the box on double-click or on a text change, and the Up and Down keys move through it. Two flags
' shared by the handlers, ml_doplnovatText and ml_hideItems, switch off completion and hiding
' while the code itself changes the text or shows the list.
Partial Public Class OnlyItemsTextBox
    Inherits TextBox
    Implements IItemsTextBox

    ''' <summary>
    ''' While False, TextChanged and ItemsClick do nothing. It is cleared around the programmatic
    ''' Text assignment in TextChanged so that completion does not run on its own result.
    ''' </summary>
    Private ml_doplnovatText As Boolean
    ''' <summary>
    ''' Cleared only while ShowItems opens the list, so a LostFocus raised as that window appears
    ''' does not hide it again.
    ''' </summary>
    Private ml_hideItems As Boolean

    Private mo_items As ItemsTextBoxList

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        TeldalinLNG.Skinovani.AplikujSkin(Me, "")

        ml_doplnovatText = True
        ml_hideItems = True

        mo_items = New ItemsTextBoxList(Me)
    End Sub
    Public Overloads Sub LoadItems(ByVal fo_Table As DataTable, ByVal fn_ColId As Integer)
        LoadItems_Internal(fo_Table, fn_ColId)
    End Sub
    Public Overloads Sub LoadItems(ByVal fo_Table As DataTable, ByVal fc_ColId As String)
        LoadItems_Internal(fo_Table, fc_ColId)
    End Sub
    ''' <summary>
    ''' Refills the list from one column of each row, read by index when fo_ColId is an Integer and
    ''' by column name otherwise. A Nothing table just leaves the list empty.
    ''' </summary>
    Private Sub LoadItems_Internal(ByVal fo_Table As DataTable, ByVal fo_ColId As Object)
        mo_items.lstItems.Items.Clear()
        If Not IsNothing(fo_Table) Then
            For li As Integer = 0 To fo_Table.Rows.Count - 1
                If fo_ColId.GetType() Is GetType(Integer) Then
                    mo_items.lstItems.Items.Add(fo_Table.Rows(li)(Convert.ToInt32(fo_ColId)).ToString())
                Else
                    mo_items.lstItems.Items.Add(fo_Table.Rows(li)(CStr(fo_ColId)).ToString())
                End If
            Next
        End If
    End Sub
    Public Sub ClearItems()
        mo_items.lstItems.Items.Clear()
    End Sub
    Public Sub AddItem(ByVal fc_text As String)
        mo_items.lstItems.Items.Add(fc_text)
    End Sub
    Private Sub OnlyItemsTextBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        ShowItems()
    End Sub
    Private Sub OnlyItemsTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Backspace cuts the text to just before the caret and drops the completed tail too. With
        ' "Alpha" and the caret after "Al", the text becomes "A", and TextChanged then completes
        ' it again from "A".
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) Then 'madzacajici
            If SelectionStart = 0 Then
                Text = ""
            Else
                Text = Text.Substring(0, SelectionStart - 1)
            End If
            e.Handled = True
        End If
    End Sub
    Private Sub ShowItems()
        Dim li_LT As Point
        Dim li_RB As Point
        ' A box not yet placed on a form has no list to show.
        If Parent Is Nothing Then Exit Sub
        ' Both ends of the box's bottom edge in screen coordinates, so the list sits directly
        ' under the box and is exactly as wide.
        li_LT = Parent.PointToScreen(New Point(Bounds.Left, Bounds.Bottom))
        li_RB = Parent.PointToScreen(New Point(Bounds.Right, Bounds.Bottom))
        ' The height fits at most five rows plus 4 pixels, so 3 items of height 15 give 49. The
        ' bounds are updated even when the list is already visible.
        If mo_items.lstItems.Items.Count < 5 Then
            mo_items.SetBounds(li_LT.X, li_LT.Y, li_RB.X - li_LT.X, mo_items.lstItems.ItemHeight * mo_items.lstItems.Items.Count + 4)
        Else
            mo_items.SetBounds(li_LT.X, li_LT.Y, li_RB.X - li_LT.X, mo_items.lstItems.ItemHeight * 5 + 4)
        End If
        If mo_items.Visible Then Exit Sub
        ' The list opens only for the focused box, and Focus then takes focus back from the newly
        ' shown window.
        If Focused Then
            ml_hideItems = False
            Try
                mo_items.Show()
                mo_items.Width = li_RB.X - li_LT.X
                Focus()
            Finally
                ml_hideItems = True
            End Try
        End If
    End Sub
    Private Sub OnlyItemsTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.TextChanged
        Dim lc_text As String
        Dim lc_textUpper As String
        lc_text = Text
        lc_textUpper = lc_text.ToUpper

        Dim ln_pos As Integer
        Dim ln_i As Integer
        Dim ln_selStart As Integer
        If ml_doplnovatText Then
            ShowItems()
            ln_pos = -1
            If Text <> "" Then
                For ln_i = 0 To mo_items.lstItems.Items.Count - 1
                    If mo_items.lstItems.Items(ln_i).ToString.ToUpper.IndexOf(lc_textUpper) = 0 Then
                        ln_pos = ln_i
                        Exit For
                    End If
                Next
            End If

            ' On a match, the text becomes the whole item and the added tail is selected. Typed
            ' "al" with the item "Alpha" gives "Alpha" with the last three characters selected.
            If ln_pos <> -1 Then
                ml_doplnovatText = False
                Try
                    ln_selStart = lc_text.Length
                    Text = mo_items.lstItems.Items(ln_pos).ToString
                    Me.Select(ln_selStart, Text.Length - ln_selStart)
                Finally
                    ml_doplnovatText = True
                End Try
            Else
                ' With no match, the last character is dropped. That assignment raises TextChanged
                ' again, so "Alx" shrinks to "Al" and is then completed. Text shorter than 2
                ' characters is emptied.
                If Text.Length < 2 Then
                    Text = ""
                Else
                    Text = Text.Substring(0, Text.Length - 1)
                End If
            End If
        End If
    End Sub
    Private Sub OnlyItemsTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' While the list is shown, Up and Down move its selection, and with nothing selected they
        ' jump to the last or first item. ItemsClick copies each new selection into the box, and
        ' Handled keeps the caret still.
        If e.KeyCode = Keys.Up And mo_items.Visible Then
            If mo_items.lstItems.SelectedIndex = -1 And mo_items.lstItems.Items.Count > 0 Then
                mo_items.lstItems.SelectedIndex = mo_items.lstItems.Items.Count - 1
                ItemsClick()
            Else
                If mo_items.lstItems.SelectedIndex > 0 Then
                    mo_items.lstItems.SelectedIndex = mo_items.lstItems.SelectedIndex - 1
                    ItemsClick()
                End If
            End If
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down And mo_items.Visible Then
            If mo_items.lstItems.SelectedIndex = -1 And mo_items.lstItems.Items.Count > 0 Then
                mo_items.lstItems.SelectedIndex = 0
                ItemsClick()
            Else
                If mo_items.lstItems.SelectedIndex < mo_items.lstItems.Items.Count - 1 Then
                    mo_items.lstItems.SelectedIndex = mo_items.lstItems.SelectedIndex + 1
                    ItemsClick()
                End If
            End If
            e.Handled = True
        End If
    End Sub
    Private Sub OnlyItemsTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
        If ml_hideItems Then
            ' Focus moving into the list window itself does not close the list.
            If Form.ActiveForm IsNot mo_items Then
                mo_items.Hide()
            End If
        End If
    End Sub
    Public Sub ItemsClick() Implements IItemsTextBox.ItemsClick
        If Not ml_doplnovatText Then Exit Sub

        If mo_items.lstItems.SelectedIndex <> -1 Then
            ' Setting Text runs TextChanged and its completion first. The whole text is selected
            ' afterwards, replacing the tail selection that TextChanged made.
            Text = mo_items.lstItems.Items(mo_items.lstItems.SelectedIndex).ToString
            SelectionStart = 0
            SelectionLength = Text.Length
            Focus()
        End If
    End Sub
End Class
