''' <summary>
''' Exercises DatumTextBox, whose separate day, month and year boxes combine into Datum, Ok and
''' DatumString. The tests type into the inner boxes through Pole and fire private key, leave and
''' mouse handlers through Zavolej, checking validity and red colouring, two-digit year expansion
''' and a fixed year. The calendar drop-down frmDatumComboBox is opened from the control, stepped a
''' month ahead, and a clicked day is written back to Datum, while Esc or losing activation closes
''' it with the date unchanged. Each test runs on the shared test thread with the control on a shown
''' form it closes at the end.
''' </summary>
Public Class DatumTextBoxTests
    <Fact>
    Public Sub J1_TypingDayMonthYearGivesDatum()
        NaVlakne(
            Sub()
                Dim datum As New DatumTextBox
                Dim form As Form = Formular(datum)
                Dim zmen As Integer = 0
                AddHandler datum.TextChanged, Sub() zmen += 1
                ' A dot typed in the day box is marked handled, so it never reaches the text.
                Dim klavesa As New KeyPressEventArgs("."c)
                Zavolej(datum, "txtDen_KeyPress", Pole(datum, "txtDen"), klavesa)
                Assert.True(klavesa.Handled)
                ' Two digits in the day box move the focus on to the month box.
                Pole(datum, "txtDen").SelectedText = "15"
                Assert.True(Pole(datum, "txtMesic").Focused)
                Pole(datum, "txtMesic").SelectedText = "03"
                Pole(datum, "txtRok").SelectedText = "24"
                ' Leaving the year box expands the two digits 24 to 2024.
                Zavolej(datum, "txtRok_Leave", Pole(datum, "txtRok"), EventArgs.Empty)
                Assert.Equal("2024", Pole(datum, "txtRok").Text)
                Assert.Equal(New Date(2024, 3, 15), datum.Datum)
                Assert.True(datum.Ok)
                ' DatumString joins day, month and year as ddMMyyyy with no separators.
                Assert.Equal("15032024", datum.DatumString())
                Assert.True(zmen >= 3)
                ' 31 April does not exist: the value is empty and the fields turn red.
                Pole(datum, "txtDen").Text = "31"
                Pole(datum, "txtMesic").Text = "04"
                Assert.False(datum.Ok)
                Assert.Equal(Date.MinValue, datum.Datum)
                Assert.Equal(Color.Red, Pole(datum, "txtDen").ForeColor)
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub DateValidityAndTwoDigitYear()
        NaVlakne(
            Sub()
                Dim datum As New DatumTextBox
                Dim form As Form = Formular(datum)
                ' 29 February 2023 does not exist, so Ok is false; with year 24 the same leap day
                ' is valid.
                Pole(datum, "txtDen").Text = "29" : Pole(datum, "txtMesic").Text = "2" : Pole(datum, "txtRok").Text = "23"
                Assert.False(datum.Ok)
                Pole(datum, "txtRok").Text = "24"
                Assert.Equal(New Date(2024, 2, 29), datum.Datum)
                ' A three-digit year does not form a valid date.
                Pole(datum, "txtRok").Text = "202"
                Assert.False(datum.Ok)
                ' All three boxes empty count as Ok, an empty date being allowed.
                Pole(datum, "txtDen").Text = "" : Pole(datum, "txtMesic").Text = "" : Pole(datum, "txtRok").Text = ""
                Assert.True(datum.Ok)
                ' A fixed year hides the year box and wins over the year of a set date.
                datum.PevnyRok = 2020
                datum.Datum = New Date(2031, 7, 4)
                Assert.Equal(New Date(2020, 7, 4), datum.Datum)
                ' With the year fixed, DatumString gives only day and month, here without padding:
                ' 4 July gives 47.
                Assert.Equal("47", datum.DatumString())
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub J2_CalendarStepsMonthsAndWritesClickedDay()
        NaVlakne(
            Sub()
                Dim datum As New DatumTextBox With {.Datum = New Date(2024, 3, 15)}
                Dim form As Form = Formular(datum)
                Dim kliknuto As Boolean = False
                ' ButtonClicked is expected to fire once a day is picked in the calendar.
                AddHandler datum.ButtonClicked, Sub() kliknuto = True
                Zavolej(datum, "imgCalen_MouseUp", datum, Mys(1, 1))
                Dim kalendar As Form = OtevrenyFormular("frmDatumComboBox")
                ' March 2024 starts on a Friday, the fifth cell.
                Assert.Equal("1", CType(Clen(kalendar, "lblDen5"), Label).Text)
                ' With 1 March in cell 5, day n sits in cell n+4, so the set date 15 March is cell
                ' 19, shown in red.
                Assert.Equal(Color.Red, CType(Clen(kalendar, "lblDen19"), Label).ForeColor)
                Zavolej(kalendar, "imgPlus_MouseDown", Nothing, Mys(1, 1))
                Zavolej(kalendar, "imgPlus_MouseUp", Nothing, Mys(1, 1))
                ' April 2024 starts on a Monday.
                Dim den As Label = Clen(kalendar, "lblDen10")
                Assert.Equal("10", den.Text)
                ' The shared handler lblDen1_MouseDown gets the clicked label as sender, so the
                ' day comes from the sender, not from the handler's name.
                Zavolej(kalendar, "lblDen1_MouseDown", den, Mys(1, 1))
                Assert.Equal(New Date(2024, 4, 10), datum.Datum)
                Assert.True(kliknuto)
                Assert.Null(OtevrenyFormular("frmDatumComboBox"))
                ' Esc (the form's cancel button) and clicking away close it without a change.
                Zavolej(datum, "imgCalen_MouseUp", datum, Mys(1, 1))
                kalendar = OtevrenyFormular("frmDatumComboBox")
                kalendar.CancelButton.PerformClick()
                Assert.Null(OtevrenyFormular("frmDatumComboBox"))
                Zavolej(datum, "imgCalen_MouseUp", datum, Mys(1, 1))
                ' Deactivate stands for clicking outside the calendar form.
                Zavolej(OtevrenyFormular("frmDatumComboBox"), "frmDatumComboBox_Deactivate", Nothing, EventArgs.Empty)
                Assert.Null(OtevrenyFormular("frmDatumComboBox"))
                ' Neither way of closing altered the date picked earlier.
                Assert.Equal(New Date(2024, 4, 10), datum.Datum)
                form.Close()
            End Sub)
    End Sub
End Class
