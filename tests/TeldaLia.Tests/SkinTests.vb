Imports TeldalinLNG.Skinovani

Public Class SkinTests
    <Fact>
    Public Sub J26_CtrlSkinListsShippedSkinsAndSavesChangedChoice()
        Dim ulozeny As CSkin = AktualniSkin
        Dim ctrl As New CCtrlSkin
        Dim form As Form = Formular(ctrl)
        Dim cmbSkin As ComboBox = Clen(ctrl, "cmbSkin")
        Dim nazvy As New List(Of String)
        For Each polozka As KeyValuePair(Of String, String) In cmbSkin.Items
            nazvy.Add(polozka.Key)
        Next
        Assert.Contains("Tmavý", nazvy)
        Assert.Equal(2, nazvy.Count)
        Try
            cmbSkin.SelectedIndex = 1 - cmbSkin.SelectedIndex
            Assert.True(ctrl.UlozZmenu())
            cmbSkin.SelectedIndex = 1 - cmbSkin.SelectedIndex
            Assert.False(ctrl.UlozZmenu())
        Finally
            NastavSkinProPriste(ulozeny)
            form.Close()
        End Try
    End Sub
End Class
