''' <summary>
''' A popup form holding lstItems for an IItemsTextBox; clicking the list calls the owner's
''' ItemsClick, which copies the selected entry into the text.
''' </summary>
Public Class ItemsTextBoxList
    Private mo_parent As IItemsTextBox

    Public Sub New(ByVal fo_parent As IItemsTextBox)
        Me.InitializeComponent()
        TeldalinLNG.Skinovani.AplikujSkin(Me, "")
        Me.mo_parent = fo_parent
    End Sub

    Private Sub lstItems_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstItems.Click
        Me.mo_parent.ItemsClick()
    End Sub
End Class
