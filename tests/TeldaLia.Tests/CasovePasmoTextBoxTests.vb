''' <summary>
''' Tests CasovePasmoTextBox: the shared conversions between offset text and hours, typing and
''' stepping the offset, converting a local time to SEČ, choosing a zone with summer time in the
''' zone form, and the zone table itself. The table lives in a Friend module, so CasovaPasma reaches
''' it by reflection through Zavolej.
''' </summary>
Public Class CasovePasmoTextBoxTests
    ''' <summary>The zone table of the Friend module TeldaLiaModule.</summary>
    Private Shared Function CasovaPasma() As SortedDictionary(Of String, CCasovePasmo)
        ' The module is Friend, so its type is looked up by name in the assembly that contains
        ' CCasovePasmo.
        Return Zavolej(GetType(CCasovePasmo).Assembly.GetType("TeldaLia.TeldaLiaModule"), "CasovaPasma")
    End Function
    ''' <summary>The sign was taken from the integer hour, so "-0:30" read as +0.5.</summary>
    <Fact>
    Public Sub NegativeOffsetBelowOneHourRoundTrips()
        NaVlakne(
            Sub()
                ' The sign is taken from the whole text, so "-0:30" is −0.5 and converts back to
                ' "-0:30".
                Assert.Equal(-0.5, CasovePasmoTextBox.CasovyPosunStringNaDouble("-0:30"))
                Assert.Equal("-0:30", CasovePasmoTextBox.CasovyPosunDoubleNaString(-0.5))
                Assert.Equal(-5.5, CasovePasmoTextBox.CasovyPosunStringNaDouble("-5:30"))
                Assert.Equal(0.5, CasovePasmoTextBox.CasovyPosunStringNaDouble("0:30"))
            End Sub)
    End Sub

    <Fact>
    Public Sub OffsetConversions()
        NaVlakne(
            Sub()
                ' A positive offset gets a "+" sign, and 5.75 hours is 5:45. An offset of 0.001 h
                ' rounds to zero minutes and is shown without a sign.
                Assert.Equal("+5:45", CasovePasmoTextBox.CasovyPosunDoubleNaString(5.75))
                Assert.Equal("0:00", CasovePasmoTextBox.CasovyPosunDoubleNaString(0.001))
                ' Minutes of 75, a non-numeric hour and blank text each give 0.0, while a plain
                ' decimal such as "2.5" is read as hours.
                Assert.Equal(0.0, CasovePasmoTextBox.CasovyPosunStringNaDouble("3:75"))
                Assert.Equal(0.0, CasovePasmoTextBox.CasovyPosunStringNaDouble("a:30"))
                Assert.Equal(2.5, CasovePasmoTextBox.CasovyPosunStringNaDouble("2.5"))
                Assert.Equal(0.0, CasovePasmoTextBox.CasovyPosunStringNaDouble(" "))
            End Sub)
    End Sub

    <Fact>
    Public Sub J9_TypedAndSteppedOffsetConvertsLocalTimeToSec()
        NaVlakne(
            Sub()
                Dim pasmo As New CasovePasmoTextBox
                Dim form As Form = Formular(pasmo)
                Dim pole As TextBox = Clen(pasmo, "txtPosun")
                pole.SelectedText = "-3:30"
                Assert.Equal(-3.5, pasmo.PosunFloat)
                Zavolej(pasmo, "imgUp_MouseDown", Nothing, Mys(1, 1))
                ' A press and release of the up arrow adds one hour, so −3:30 becomes −2:30.
                Zavolej(pasmo, "imgUp_MouseUp", Nothing, Mys(1, 1))
                Assert.Equal("-2:30", pasmo.PosunString)
                ' The wheel moves one hour per 120 units of delta: 360 is three hours, so −2.5 + 3
                ' = 0.5.
                Zavolej(pasmo, "txtPosun_MouseWheel", pole, New MouseEventArgs(MouseButtons.None, 0, 0, 0, 360))
                Assert.Equal(0.5, pasmo.PosunFloat)
                Assert.Equal(DateTime.MinValue, pasmo.SECDatumCas)
                pasmo.NastavLokalDatumCas(New Date(2024, 1, 10, 1, 15, 0))
                pasmo.PosunFloat = 2
                ' SEČ is the local time minus the offset: 1:15 on 10 January minus 2 hours is
                ' 23:15 on 9 January.
                Assert.Equal(New Date(2024, 1, 9, 23, 15, 0), pasmo.SECDatumCas)
                ' The text puts the SEČ time on one line and the date, day first, on the next.
                Assert.Equal("SEČ: 23:15" & Environment.NewLine & "9/1/2024", pasmo.SECDatumCasString())
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub J10_ZoneAndSummerTimeWriteOffsetAndPasmoInfo()
        NaVlakne(
            Sub()
                Dim pasmo As New CasovePasmoTextBox
                Dim form As Form = Formular(pasmo)
                pasmo.NastavLokalDatumCas(New Date(2024, 1, 10, 12, 0, 0))
                Zavolej(pasmo, "imgZeme_MouseUp", Nothing, Mys(1, 1))
                Dim vyber As Form = OtevrenyFormular("frmCasovePasmoComboBox")
                Dim zony As TELDALINComboBox = Clen(vyber, "cmbCasovaPasma")
                ' The zone combo box holds exactly one item per entry in the zone table.
                Assert.Equal(CasovaPasma().Count, zony.CountItems())
                ' (UTC-05:00) eastern USA, with northern summer time: -6 hours against SEČ, -5 in summer.
                zony.Value = "0140"
                Assert.Equal(-6.0, pasmo.PosunFloat)
                Assert.Equal("0140", pasmo.PasmoInfo)
                Dim leto As CheckBox = Clen(vyber, "chkPasmoLetniCasSever")
                leto.Checked = True
                ' Northern summer time adds one hour, from −6 to −5, and appends "L" to PasmoInfo.
                Assert.Equal(-5.0, pasmo.PosunFloat)
                Assert.Equal("0140L", pasmo.PasmoInfo)
                vyber.Close()
                ' Reopened, the box shows the zone and its summer time again.
                Zavolej(pasmo, "imgZeme_MouseUp", Nothing, Mys(1, 1))
                vyber = OtevrenyFormular("frmCasovePasmoComboBox")
                Assert.Equal("0140", CType(Clen(vyber, "cmbCasovaPasma"), TELDALINComboBox).Value)
                Assert.True(CType(Clen(vyber, "chkPasmoLetniCasSever"), CheckBox).Checked)
                vyber.Close()
                form.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub ZoneTableCodesAndSummerFlags()
        NaVlakne(
            Sub()
                Dim pasma = CasovaPasma()
                ' There are 102 zones. Every key has 4 characters, and the keys rise strictly in
                ' ordinal order, so none repeats.
                Assert.Equal(102, pasma.Count)
                Dim predchozi As String = ""
                For Each kod As String In pasma.Keys
                    Assert.Equal(4, kod.Length)
                    Assert.True(String.CompareOrdinal(predchozi, kod) < 0)
                    predchozi = kod
                Next
                Assert.Equal(CCasovePasmo.TypLetniCas.SeverniPolokoule, pasma("0380").LetniCas)
                Assert.Equal(1.0, pasma("0380").UTCPosun)
                Assert.Equal(CCasovePasmo.TypLetniCas.JizniPolokoule, pasma("0880").LetniCas)
                Assert.Equal(CCasovePasmo.TypLetniCas.Nikdy, pasma("0110").LetniCas)
                ' The constructor reads a pipe-separated line whose second field is the UTC
                ' offset, with a decimal comma: "-6,0" is −6.0.
                Assert.Equal(-6.0, New CCasovePasmo("9999|-6,0|X|-").UTCPosun)
                ' Assert.Same shows the table is built once and the same instance is returned on
                ' every call.
                Assert.Same(pasma, CasovaPasma())
            End Sub)
    End Sub
End Class
