''' <summary>
''' Checks CasTextBox through its inner fields and its two helper forms. The first class covers
''' frmCasIntervalBox, which writes an arrival time into a second box linked by PrvniCasComboBox,
''' and the clock form, where dragging the hour hand and picking the afternoon set the time. The
''' second class covers typing hours and minutes, the events that typing raises, and the Ok rule for
''' clock times, durations (Doba) and times with seconds. Every test runs inside NaVlakne on a form
''' built by Formular, and handlers are invoked by name through Zavolej.
''' </summary>
Public Class CasTextBoxTests
    <Fact>
    Public Sub J5_IntervalBoxWritesArrivalIntoSecondBox()
        NaVlakne(
            Sub()
                Dim prvni As New CasTextBox, druhy As New CasTextBox
                Dim form As Form = Formular(prvni, druhy)
                druhy.PrvniCasComboBox = prvni
                ' A speed of 0 gives that line no offer, so the second arrival button is created
                ' disabled.
                druhy.IntervalKm = 120 : druhy.Rychlost1 = 60 : druhy.Rychlost2 = 0
                prvni.CasAsString = "8:00"
                Zavolej(druhy, "imgCas_MouseUp", druhy, Mys(1, 1))
                Dim box As Form = OtevrenyFormular("frmCasIntervalBox")
                Assert.False(CType(Clen(box, "btnPrijezd2"), Button).Enabled)
                ' 120 km at 60 km/h is round(120 / 60 × 60) = 120 minutes, so 8:00 becomes 10:00.
                ' The click writes Cas into the second box and closes the form, which is why the
                ' form is gone afterwards.
                CType(Clen(box, "btnPrijezd1"), Button).PerformClick()
                Assert.Equal("10:00", druhy.CasAsString)
                Assert.Null(OtevrenyFormular("frmCasIntervalBox"))
                form.Close()
            End Sub)
    End Sub

    ''' <summary>The hour came from the tick rounded on its own: tick 19 gave 4:50.</summary>
    <Fact>
    Public Sub J4_DraggingHourHandAndChoosingAfternoonWriteCas()
        NaVlakne(
            Sub()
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
                ' The drag sets the minutes as well as the hour, so the result is 3:50 rather than
                ' a whole hour.
                Assert.Equal("3:50", cas.CasAsString)
                Dim odpoledne As RadioButton = Clen(hodiny, "DruhyRadio")
                odpoledne.Checked = True
                ' Choosing the afternoon adds 12 hours: 3:50 becomes 15:50, with the date left at
                ' 1 January of year 1.
                Zavolej(hodiny, "PrvniRadio_Click", odpoledne, EventArgs.Empty)
                Assert.Equal(New Date(1, 1, 1, 15, 50, 0), cas.Cas)
                hodiny.Close()
                form.Close()
            End Sub)
    End Sub
End Class

Public Class CasTextBoxRuleTests
    <Fact>
    Public Sub J3_TypingHoursAndMinutesGivesCas()
        NaVlakne(
            Sub()
                Dim cas As New CasTextBox
                Dim form As Form = Formular(cas)
                Dim hotovo As Integer = 0, zmen As Integer = 0
                AddHandler cas.EditCompleted, Sub() hotovo += 1
                AddHandler cas.TextChanged, Sub() zmen += 1
                Dim klavesa As New KeyPressEventArgs("a"c)
                Zavolej(cas, "txtHodina_KeyPress", Pole(cas, "txtHodina"), klavesa)
                ' A letter is swallowed by marking the keypress as handled.
                Assert.True(klavesa.Handled)
                Pole(cas, "txtHodina").SelectedText = "12"
                ' The second hour digit moves the focus on to the minute field.
                Assert.True(Pole(cas, "txtMinuta").Focused)
                Pole(cas, "txtMinuta").SelectedText = "3"
                Assert.Equal(0, hotovo)
                Pole(cas, "txtMinuta").SelectedText = "5"
                ' EditCompleted fires only once the second minute digit is typed.
                Assert.Equal(1, hotovo)
                Assert.True(zmen >= 3)
                Assert.True(cas.Ok)
                Assert.Equal(New Date(1, 1, 1, 12, 35, 0), cas.Cas)
                ' 12 × 60 + 35 gives 755 minutes, and 755 × 60 gives 45300 seconds.
                Assert.Equal(755, cas.CelkemMinut)
                Assert.Equal(45300, cas.CelkemVterin)
                Assert.Equal("12:35", cas.CasAsString)
                ' An empty minute field is a partly filled, invalid time.
                Pole(cas, "txtMinuta").Text = ""
                Assert.False(cas.Ok)
                Assert.Equal(Color.Red, Pole(cas, "txtHodina").ForeColor)
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub OkRuleWithAndWithoutDoba()
        NaVlakne(
            Sub()
                Dim cas As New CasTextBox
                Dim form As Form = Formular(cas)
                cas.CasAsString = "24:00"
                ' 24:00 is not a valid time of day, but it is valid as a duration once Doba is
                ' set.
                Assert.False(cas.Ok)
                cas.Doba = True
                Assert.True(cas.Ok)
                ' 26 × 60 + 30 = 1590 minutes, which a duration shows as 26:30.
                cas.CelkemMinut = 26 * 60 + 30
                Assert.Equal("26:30", cas.CasAsString)
                Assert.True(cas.Ok)
                cas.Doba = False
                Assert.False(cas.Ok)
                ' Minutes above 59 make the time invalid.
                cas.CasAsString = "7:60"
                Assert.False(cas.Ok)
                cas.ZapnoutEditaciVterin()
                cas.CasAsString = "7:05"
                ' With second editing switched on, a time without seconds is no longer Ok; 7:05:09
                ' gives 7 × 3600 + 5 × 60 + 9 = 25509 seconds.
                Assert.False(cas.Ok)
                cas.CasAsString = "7:05:09"
                Assert.Equal(7 * 3600 + 5 * 60 + 9, cas.CelkemVterin)
                cas.CasAsString = ""
                ' An empty box counts as Ok.
                Assert.True(cas.Ok)
                form.Close()
            End Sub)
    End Sub
End Class
