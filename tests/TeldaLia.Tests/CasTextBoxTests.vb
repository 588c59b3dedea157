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

    ''' <summary>The hour came from the tick rounded on its own: tick 19 gave 4:50.</summary>
    <Fact>
    Public Sub J4_DraggingHourHandAndChoosingAfternoonWriteCas()
        Dim cas As New CasTextBox
        Dim form As Form = Formular(cas)
        cas.CasAsString = "3:00"
        Zavolej(cas, "imgCas_MouseUp", cas, Mys(1, 1))
        Dim hodiny As Form = OtevrenyFormular("frmCasComboBox")
        Dim pic As Control = Clen(hodiny, "picHodiny")
        ' The hour hand of 3:00 points right; it is grabbed there and dragged to about tick 19.
        Zavolej(hodiny, "picHodiny_MouseDown", pic, Mys(64 + 25, 64))
        Zavolej(hodiny, "picHodiny_MouseMove", pic, Mys(64 + 24, 64 + 8))
        Zavolej(hodiny, "picHodiny_MouseUp", pic, Mys(64 + 24, 64 + 8))
        Assert.Equal("3:50", cas.CasAsString)
        Dim odpoledne As RadioButton = Clen(hodiny, "DruhyRadio")
        odpoledne.Checked = True
        Zavolej(hodiny, "PrvniRadio_Click", odpoledne, EventArgs.Empty)
        Assert.Equal(New Date(1, 1, 1, 15, 50, 0), cas.Cas)
        hodiny.Close()
        form.Close()
    End Sub
End Class
