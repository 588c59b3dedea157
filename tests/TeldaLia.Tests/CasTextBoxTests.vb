Public Class CasTextBoxTests
    <Fact>
    Public Sub J5_IntervalBoxWritesArrivalIntoSecondBox()
        Dim prvni As New CasTextBox, druhy As New CasTextBox
        Dim form As Form = Formular(prvni, druhy)
        druhy.PrvniCasComboBox = prvni
        druhy.IntervalKm = 120 : druhy.Rychlost1 = 60 : druhy.Rychlost2 = 0
        prvni.CasAsString = "8:00"
        Zavolej(druhy, "imgCas_MouseUp", druhy, Mys(1, 1))
        Dim box As Form = OtevrenyFormular("frmCasIntervalBox")
        Assert.False(CType(Clen(box, "btnPrijezd2"), Button).Enabled)
        CType(Clen(box, "btnPrijezd1"), Button).PerformClick()
        Assert.Equal("10:00", druhy.CasAsString)
        Assert.Null(OtevrenyFormular("frmCasIntervalBox"))
        form.Close()
    End Sub
End Class
