''' <summary>
''' Shows the parent CMultiCheckBox's items as a checked list and keeps the parent's text box in
''' step with the ticks. The constructor parses the current text into mo_list, and an item is ticked
''' when its text is in mo_list, ignoring case. Each tick or untick adds to or removes from mo_list,
''' and the list is then written back to txtText.Text. mo_list order follows the original text, with
''' new ticks appended. The form closes itself when it loses activation or when Exit is clicked.
''' </summary>
Public Class frmMultiCheckBox
    Private mo_list As New List(Of String)
    Private ParentControl As CMultiCheckBox
    Public ZavrenoTS As DateTime = DateTime.MinValue  'cas uzavreni, aby nedoslo k prekresleni v CkROBComboBox pri _GotFocus
    '-------------------------------------------------------------
    Public Sub New(ByVal fo_control As CMultiCheckBox)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        TeldalinLNG.Skinovani.AplikujSkin(Me, "")

        ParentControl = fo_control

        ' The text is split on the first character of Oddelovac, and each part is trimmed; empty
        ' parts are dropped but duplicates are kept, so "A, , a" gives "A" and "a".
        Dim lc_aa() As String = ParentControl.txtText.Text.Split(fo_control.Oddelovac(0))
        For Each lc_S As String In lc_aa
            If lc_S.Trim.Length > 0 Then
                mo_list.Add(lc_S.Trim)
            End If
        Next

        ' The list box is filled in the same order as ParentControl.Items, and ItemCheck relies on
        ' this to map e.Index back to a parent item.
        For Each lo_item As CKROBComboBoxItem In ParentControl.Items
            lstCheck.Items.Add(lo_item.Text)

            'zaskrtnuti pokud je v seznamu
            lstCheck.SetItemChecked(lstCheck.Items.Count - 1, ListIndexOf(lo_item.Text) >= 0)
        Next lo_item
    End Sub
    '-------------------------------------------------------------
    Private Function ListIndexOf(ByVal fc_item As String) As Integer
        fc_item = fc_item.ToUpper
        For ln As Integer = 0 To mo_list.Count - 1
            If mo_list.Item(ln).ToUpper = fc_item Then
                Return ln
            End If
        Next
        Return -1
    End Function
    '-------------------------------------------------------------
    Private Sub frmMultiCheckBox_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Me.Close()
        ZavrenoTS = DateTime.Now
    End Sub
    '-------------------------------------------------------------
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
    '-------------------------------------------------------------
    Private Sub lstCheck_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lstCheck.ItemCheck

        Dim lc_item As String = ParentControl.Items.Item(e.Index).Text
        Dim ll_update As Boolean
        Dim ln_index As Integer
        Dim lc_new As String

        ' ItemCheck fires before the box changes, so NewValue is the state being set. Removal
        ' takes only the first case-insensitive match, and checking an item whose text is already
        ' in the list adds nothing.
        ln_index = ListIndexOf(lc_item)
        ll_update = False

        If e.NewValue = CheckState.Unchecked Then
            If ln_index <> -1 Then
                mo_list.RemoveAt(ln_index)
                ll_update = True
            End If
        ElseIf e.NewValue = CheckState.Checked Then
            If ln_index = -1 Then
                mo_list.Add(lc_item)
                ll_update = True
            End If
        End If

        If ll_update Then
            lc_new = ""
            For Each lc_line As String In mo_list
                lc_new &= ParentControl.Oddelovac & " " & lc_line
            Next
            ' Each entry is added as Oddelovac plus a space plus the text, so the first two
            ' characters are a leading separator: with "," and A, B the loop builds ", A, B" and
            ' the result is "A, B". An empty list writes an empty string.
            If lc_new.Length > 0 Then lc_new = lc_new.Substring(2)
            ParentControl.txtText.Text = lc_new
        End If
    End Sub
    '-------------------------------------------------------------
End Class
