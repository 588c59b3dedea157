Public Class TELDALINComboBoxTests
    ''' <summary>Under Mono the held Id was never found by identity, so the text was erased.</summary>
    <Fact>
    Public Sub J11_RejectedKeyRestoresHeldItem()
        Dim combo As New TELDALINComboBox With {.OnlyItems = True}
        Dim form As Form = Formular(combo)
        combo.AddItem("Praha", 1)
        combo.AddItem("Brno", 2)
        combo.Value = 2
        combo.SelectionStart = combo.Text.Length
        combo.SelectedText = "x"
        Assert.Equal("Brno", combo.Text)
        Assert.Equal(2, combo.Value)
        form.Close()
    End Sub
End Class
