Public Class CasovePasmoTextBox
#Region "VARs"
    Private ml_updown As Boolean = True
    Private ml_combo As Boolean = True
    ''' <summary>
    ''' In imlSipky, indices 0-3 are the up arrow and 4-7 the down arrow, each as normal, pressed,
    ''' hover and disabled. In imlZeme the order is ready, pressed, hover and disabled.
    ''' </summary>
    Private mn_ZemeImageIndex As Integer
    Private mn_NahoruImageIndex As Integer
    Private mn_DoluImageIndex As Integer
    Private mc_pasmoInfo As String = ""
    Private mn_prirustek As Double
    Private mn_cas As Integer
    Private ml_lokalDatumCasPlatny As Boolean = False
    Private md_lokalDatumCas As DateTime = DateTime.MinValue
    ''' <summary>
    ''' This is the step in hours for arrows, wheel and auto-repeat; 0.5 steps by half hours.
    ''' </summary>
    Public mn_krok As Double = 1
#End Region

#Region "EVENTs"
    Public Event TextChanged()
    Public Event PosunKeyDown()
    Public Event PosunKeyUp()
    Public Event NeciselnyZnak(ByVal fc_Znak As Char)
#End Region

#Region "METHODs"
    ''' <summary>
    '''     Konstruktor uživatelského prvku.
    ''' </summary>
    Public Sub New()
        'Call the InitializeComponent() Method.
        Me.InitializeComponent()
        Me.mn_ZemeImageIndex = 0
        Me.mn_NahoruImageIndex = 0
        Me.mn_DoluImageIndex = 4
    End Sub
#End Region

#Region "FUNCTIONs"
    ''' <summary>
    '''   Funkce, která převádí string na double.
    '''   Formát stringu je "<hodiny>" nebo "<hodiny>:<minuty>", kde <minuty> je číslo 0..59.
    '''   Pokud zde dojde k chybě, vrátí hodnotu 0.
    ''' </summary>
    ''' <param name="fc_text">Vstupní formát stringu.</param>
    ''' <returns>Výstupní hodnota převedená na Double</returns>
    Public Shared Function CasovyPosunStringNaDouble(ByVal fc_text As String) As Double
        Dim lc_x As String   'Hodiny
        Dim lc_m As String   'Minuty

        Dim ln_x As Integer  'Dtto ale jako Integer
        Dim ln_m As Integer  'Dtto ale jako Integer
        ' Empty or all-whitespace text counts as offset 0.
        If fc_text.Trim.Length = 0 Then Return 0

        'Rozdělení na hodiny a minuty
        If fc_text.Contains(":") Then
            Dim ln_deli As Integer = fc_text.IndexOf(":"c)
            lc_x = fc_text.Substring(0, ln_deli)
            lc_m = fc_text.Substring(ln_deli + 1)

            Try
                ln_m = Convert.ToInt32(lc_m)
            Catch ex As Exception
                Return 0
            End Try


            ' Minutes outside 0..59 make the whole value 0 rather than being clamped.
            If ln_m < 0 Or ln_m > 59 Then Return 0

            Try
                ln_x = Convert.ToInt32(lc_x)
            Catch ex As Exception
                Return 0
            End Try

            ' The hour's sign also applies to the minutes: "-5:30" gives -5.5 and "+5:30" gives
            ' 5.5. With hour 0 the sign is read from the text, so "-0:30" gives -0.5. Only the
            ' first colon splits the text.
            If ln_x < 0 Or lc_x.TrimStart().StartsWith("-") Then
                Return Convert.ToDouble(ln_x - ln_m / 60)
            Else
                Return Convert.ToDouble(ln_x + ln_m / 60)
            End If
        Else
            Try
                ' Text without a colon is read as a decimal in the current culture, so "5.5" and
                ' "5,5" depend on the culture's separator. Text that fails to parse gives 0.
                Return Convert.ToDouble(fc_text)
            Catch
                Return 0
            End Try
        End If
    End Function

    ''' <summary>
    '''     Funkce pro převod z double na string.
    ''' </summary>
    ''' <param name="fn_posun">Vstupní double, posun odpovídající časovému pásmu.</param>
    ''' <returns>String znázorňující časový posun pomocí "+/-" v hodinách a minutách.</returns>
    Public Shared Function CasovyPosunDoubleNaString(ByVal fn_posun As Double) As String
        Dim lc_Navrat As String
        ' Any value that rounds to 0.00 is written as "0:00", with no sign.
        If fn_posun.ToString("0.00") = 0.ToString("0.00") Then Return "0:00"
        If fn_posun < 0 Then
            ' The magnitude is turned into time of day, so only offsets under 24 hours round-trip:
            ' 5.5 gives "-5:30", but 25 would give "1:00". Spare seconds are cut off by the
            ' format, so 5.999 gives "5:59".
            lc_Navrat = "-" & (Now.Date.AddHours(-fn_posun)).ToString("H:mm")
        Else
            lc_Navrat = "+" & (Now.Date.AddHours(fn_posun)).ToString("H:mm")
        End If
        Return lc_Navrat
    End Function
#End Region

#Region "PROPERTYs"
    ''' <summary>
    '''     Získá nebo nastaví posun jako číslo v hodinách.
    ''' </summary>
    Public Property PosunFloat() As Double
        Get
            Return CasovyPosunStringNaDouble(Me.txtPosun.Text)
        End Get
        Set(ByVal value As Double)
            ' Setting the text also fires txtPosun_TextChanged when the text actually changes, so
            ' listeners can receive TextChanged twice for one set.
            txtPosun.Text = CasovyPosunDoubleNaString(value)
            Me.mc_pasmoInfo = ""
            RaiseEvent TextChanged()
        End Set
    End Property

    ''' <summary>
    '''     Vrací šířku šipek a obrázku země.
    ''' </summary>
    Public ReadOnly Property SirkaPlus() As Integer
        Get
            Return imgUp.Width + imgZeme.Width
        End Get
    End Property

    ''' <summary>
    '''     Nastavuje a přebírá string pro posun.
    ''' </summary>
    Public Property PosunString() As String
        Get
            Return txtPosun.Text
        End Get
        Set(ByVal value As String)
            txtPosun.Text = value
            Me.mc_pasmoInfo = ""
            RaiseEvent TextChanged()
        End Set
    End Property

    ''' <summary>
    '''   Indikuje, zda je možné použít MOJE posunutý čas.
    ''' </summary>
    Public ReadOnly Property PlatnyLokalDatumCas() As Boolean
        Get
            Return ml_lokalDatumCasPlatny
        End Get
    End Property

    ''' <summary>
    '''   Dává lokální čas za který stojím, v mém pásmu, jako DateTime, možno specifikovat i datum.
    ''' </summary>
    Public ReadOnly Property LokalDatumCas() As DateTime
        Get
            Return Me.md_lokalDatumCas
        End Get
    End Property

    ''' <summary>
    '''   Nastavení platnéo lokalDatumCasu.
    ''' </summary>
    ''' <param name="fd_datumCas">Hodnota lok. časodatové značky, která se bude nastavovat.</param>
    Public Sub NastavLokalDatumCas(ByVal fd_datumCas As DateTime)
        Me.ml_lokalDatumCasPlatny = True
        Me.md_lokalDatumCas = fd_datumCas
        RaiseEvent TextChanged()
    End Sub

    ''' <summary>
    '''   Nastavení platnéo lokalDatumCasu z boxů.
    ''' </summary>
    ''' <param name="fo_datumBox">Datum v lok. p.</param>
    ''' <param name="fo_casBox">Čas v lok. p.</param>
    Public Sub NastavLokalDatumCas(ByVal fo_datumBox As DatumTextBox, ByVal fo_casBox As CasTextBox)
        ' If either box is invalid or empty, the stored time is marked invalid, and SECDatumCas
        ' then returns DateTime.MinValue.
        If Not fo_datumBox.Ok Or fo_datumBox.DatumString.Length = 0 Or Not fo_casBox.Ok Or fo_casBox.CasString.Length = 0 Then
            Me.ml_lokalDatumCasPlatny = False
            Me.md_lokalDatumCas = DateTime.MinValue
        Else
            Me.ml_lokalDatumCasPlatny = True
            ' Only hours, minutes and seconds of the time box are added to the date box's value;
            ' the time box's own date part is ignored.
            Me.md_lokalDatumCas = fo_datumBox.Datum.AddHours(fo_casBox.Cas.Hour).AddMinutes(fo_casBox.Cas.Minute).AddSeconds(fo_casBox.Cas.Second)
        End If
        RaiseEvent TextChanged()
    End Sub

    ''' <summary>
    '''   Poskytuje čas na mé ose v mém pásmu jako DateTime a to včetně dneška.
    ''' </summary>
    Public ReadOnly Property SECDatumCas() As DateTime
        Get
            If Me.ml_lokalDatumCasPlatny Then
                ' The offset is subtracted: a local time of 14:00 at +2 gives 12:00, and at -5:30
                ' it gives 19:30.
                Return Me.md_lokalDatumCas.AddHours(-Me.PosunFloat)
            Else
                Return DateTime.MinValue
            End If
        End Get
    End Property

    ''' <summary>
    '''   Generuje lidsky čitelný text, který indikuje čas na mojí ose v mém pásmu.
    ''' </summary>
    Public Function SECDatumCasString() As String
        If Not Me.ml_lokalDatumCasPlatny Then Return ""
        Dim lc_pasmo As String
        Dim ld_mistniCas As DateTime = Me.SECDatumCas
        ' The summer or winter name is chosen by this machine's time-zone rules, applied to the
        ' converted time.
        If ld_mistniCas.IsDaylightSavingTime Then
            lc_pasmo = TELDALINDefine.MojePasmoLetni
        Else
            lc_pasmo = TELDALINDefine.MojePasmo
        End If
        ' The date is added on a second line only when the conversion crosses into another day.
        If Me.md_lokalDatumCas.Date = ld_mistniCas.Date Then
            Return lc_pasmo & ": " & ld_mistniCas.ToString("H:mm")
        Else
            Return lc_pasmo & ": " & ld_mistniCas.ToString("H:mm") & Environment.NewLine & ld_mistniCas.ToString("d/M/yyyy")
        End If
    End Function

    ''' <summary>
    '''   Používá se k uchování pomocného infa, platný pouze po dobu platnosti, prvku, obecně je pouze almacem.
    ''' </summary>
    Public Property PasmoInfo() As String
        Get
            Return mc_pasmoInfo
        End Get
        Set(ByVal value As String)
            mc_pasmoInfo = value
        End Set
    End Property
#End Region

#Region "HANDLERs"
    ''' <summary>
    '''     Rozmístí vnitřní prvky podle velikosti ovládacího prvku.
    ''' </summary>
    ''' <param name="sender">Odesílatel události.</param>
    ''' <param name="e">Parametry události.</param>
    Private Sub ResizeControls(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize, imgUp.Resize, imgDown.Resize, imgZeme.Resize, txtPosun.Resize
        Me.SuspendLayout()

        ' The layout runs from right to left: the globe sits at the right edge, the arrows go to
        ' its left, and the text box gets the remaining width. The text box is centred vertically
        ' because its height follows its font.
        Dim ln_x As Integer = Me.Width

        'Zeme 
        imgZeme.SetBounds(ln_x - imgZeme.Width, 0, imgZeme.Width, Me.Height)
        imgZeme.Visible = True
        ln_x -= imgZeme.Width

        'UpDown
        imgUp.SetBounds(ln_x - imgUp.Width, 0, imgUp.Width, Me.Height \ 2)
        ' With a height of 20, the up arrow covers 0..9 and the down arrow starts at 11 with
        ' height 10.
        imgDown.SetBounds(ln_x - imgUp.Width, Me.Height \ 2 + 1, imgUp.Width, Me.Height - (Me.Height \ 2))
        imgUp.Visible = True
        imgDown.Visible = True
        ln_x -= imgUp.Width

        'Posun, zbytek
        txtPosun.SetBounds(0, (Me.Height - txtPosun.Height) \ 2, ln_x, txtPosun.Height)

        Me.ResumeLayout()
    End Sub

    ''' <summary>
    '''   Handlery pro práci s vlastím uživatelským controlem.
    ''' </summary>
    Private Sub imgZeme_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles imgZeme.Paint
        ' Images are assumed to be 16 px high (8 px for the arrows) to centre them vertically.
        imlZeme.Draw(e.Graphics, 2, (imgZeme.Height - 16) \ 2, Me.mn_ZemeImageIndex)
    End Sub

    ''' <summary>
    '''   Hlídá, kdy se kurzor dostal do prostoru Země.
    ''' </summary>
    Private Sub imgZeme_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgZeme.MouseEnter
        ' The Enabled checks keep mouse handling from replacing the disabled images set in
        ' EnabledChanged.
        If Not Me.Enabled Then Exit Sub
        Me.mn_ZemeImageIndex = 2
        imgZeme.Refresh()
    End Sub

    ''' <summary>
    '''   Hlídá, kdy se kurzor dostal z prostoru Země.
    ''' </summary>
    Private Sub imgZeme_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgZeme.MouseLeave
        If Not Me.Enabled Then Exit Sub
        Me.mn_ZemeImageIndex = 0
        imgZeme.Refresh()
    End Sub

    ''' <summary>
    '''   Hlídá, kdy lidi kliknou v poli země.
    ''' </summary>
    Private Sub imgZeme_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgZeme.MouseDown
        If Not Me.Enabled Then Exit Sub
        Me.mn_ZemeImageIndex = 1
        imgZeme.Refresh()
    End Sub

    ''' <summary>
    '''   Hlídá, kdy uživatel pustí myšku po kliknutí v poli země.
    ''' </summary>
    Private Sub imgZeme_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgZeme.MouseUp
        If Not Me.Enabled Then Exit Sub
        Me.mn_ZemeImageIndex = 2
        imgZeme.Refresh()

        'Spustění rozbalovací nabídky.
        Dim lfrm_comboPasmo As New frmCasovePasmoComboBox(Me)
        ' A new picker window opens on every click. It is modeless and placed from the control's
        ' bottom-right corner in screen coordinates.
        PracCest.UmistitDialog(lfrm_comboPasmo, PracCest.eUmistitDialogRezim.PravyHorniRoh, Me.PointToScreen(New Point(Me.Width, Me.Height)), 0, 0, False, False)
        lfrm_comboPasmo.Show()
    End Sub

    ''' <summary>
    '''   Handlery pro práci s vlastím uživatelským controlem.
    ''' </summary>
    Private Sub imgUp_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles imgUp.Paint
        imlSipky.Draw(e.Graphics, 2, (imgUp.Height - 8) \ 2, Me.mn_NahoruImageIndex)
    End Sub

    ''' <summary>
    '''   Hlídá, kdy se kurzor dostal do prostoru Nahoru.
    ''' </summary>
    Private Sub imgUp_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgUp.MouseEnter
        If Not Me.Enabled Then Exit Sub
        Me.mn_NahoruImageIndex = 2
        imgUp.Refresh()
    End Sub

    ''' <summary>
    '''   Hlídá, kdy se kurzor dostal z prostoru Nahoru.
    ''' </summary>
    Private Sub imgUp_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgUp.MouseLeave
        If Not Me.Enabled Then Exit Sub
        Me.mn_NahoruImageIndex = 0
        imgUp.Refresh()
    End Sub

    ''' <summary>
    '''   Hlídá, kdy lidi kliknou v poli Nahoru.
    ''' </summary>
    Private Sub imgUp_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgUp.MouseDown
        If Not Me.Enabled Then Exit Sub
        Me.mn_NahoruImageIndex = 1
        imgUp.Refresh()
        If txtPosun.Text = "" Then
            Me.PosunFloat = Me.mn_krok
        Else
            Me.PosunFloat += Me.mn_krok
        End If
        Me.mn_prirustek = Me.mn_krok
        ' The timer's interval is never set, so it keeps the Windows Forms default of 100 ms. Five
        ' idle ticks give about half a second before auto-repeat, then one step per tick.
        Me.mn_cas = 5
        tmrUpDown.Enabled = True
    End Sub

    ''' <summary>
    '''   Hlídá, kdy uživatel pustí myšku po kliknutí v poli Nahoru.
    ''' </summary>
    Private Sub imgUp_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgUp.MouseUp
        If Not Me.Enabled Then Exit Sub
        Me.mn_NahoruImageIndex = 2
        imgUp.Refresh()
        Me.mn_prirustek = 0
        tmrUpDown.Enabled = False
    End Sub

    ''' <summary>
    '''   Handlery pro práci s vlastím uživatelským controlem.
    ''' </summary>
    Private Sub imgDown_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles imgDown.Paint
        imlSipky.Draw(e.Graphics, 2, (imgDown.Height - 8) \ 2, Me.mn_DoluImageIndex)
    End Sub

    ''' <summary>
    '''   Hlídá, kdy se kurzor dostal do prostoru Dolu.
    ''' </summary>
    Private Sub imgDown_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgDown.MouseEnter
        If Not Me.Enabled Then Exit Sub
        Me.mn_DoluImageIndex = 6
        imgDown.Refresh()
    End Sub

    ''' <summary>
    '''   Hlídá, kdy se kurzor dostal z prostoru Dolu.
    ''' </summary>
    Private Sub imgDown_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgDown.MouseLeave
        If Not Me.Enabled Then Exit Sub
        Me.mn_DoluImageIndex = 4
        imgDown.Refresh()
    End Sub

    ''' <summary>
    '''   Hlídá, kdy lidi kliknou v poli Dolu.
    ''' </summary>
    Private Sub imgDown_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgDown.MouseDown
        If Not Me.Enabled Then Exit Sub
        Me.mn_DoluImageIndex = 5
        imgDown.Refresh()
        If txtPosun.Text = "" Then
            Me.PosunFloat = -Me.mn_krok
        Else
            Me.PosunFloat -= Me.mn_krok
        End If
        Me.mn_prirustek = -Me.mn_krok
        Me.mn_cas = 5
        tmrUpDown.Enabled = True
    End Sub

    ''' <summary>
    '''   Hlídá, kdy uživatel pustí myšku po kliknutí v poli Dolu.
    ''' </summary>
    Private Sub imgDown_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgDown.MouseUp
        If Not Me.Enabled Then Exit Sub
        Me.mn_DoluImageIndex = 6
        imgDown.Refresh()
        Me.mn_prirustek = 0
        tmrUpDown.Enabled = False
    End Sub

    ''' <summary>
    ''' A step is taken only after the delay counter reaches zero, and only while a button is held,
    ''' because MouseUp sets the increment to 0.
    ''' </summary>
    Private Sub tmrUpDown_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrUpDown.Tick
        If Me.mn_cas > 0 Then
            Me.mn_cas -= 1
        ElseIf Me.mn_prirustek <> 0 Then
            Me.PosunFloat += Me.mn_prirustek
        End If
    End Sub

    Private Sub txtPosun_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPosun.KeyDown
        If e.KeyCode = Keys.Down Then
            RaiseEvent PosunKeyDown()
        ElseIf e.KeyCode = Keys.Up Then
            RaiseEvent PosunKeyUp()
        End If
    End Sub

    Private Sub txtPosun_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPosun.TextChanged
        ' Any edit, typed or set in code, clears PasmoInfo, so PasmoInfo must be set after the
        ' text.
        Me.mc_pasmoInfo = ""
        RaiseEvent TextChanged()
    End Sub

    ''' <summary>
    '''   Vybraní textu v boxu, když do něj naklikneme. 
    ''' </summary>
    ''' <param name="sender">Odesílatel události.</param>
    ''' <param name="e">Parametry události.</param>
    Private Sub txtPosun_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPosun.Enter
        Me.SelectAll()
    End Sub

    Private Sub CasovePasmoTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        ' Focus given to the whole control is passed to the text box.
        If Me.txtPosun.Enabled And Me.ActiveControl IsNot Me.txtPosun Then Me.txtPosun.Select()
    End Sub

    ''' <summary>
    '''   Naplní box zadaným znakem a umístí kurzor za něj.
    ''' </summary>
    Public Sub InitChar(ByVal fc_char As Char)
        txtPosun.Text = fc_char
        txtPosun.SelectionStart = 1
        txtPosun.SelectionLength = 0
    End Sub

    Private Sub txtPosun_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPosun.Leave
        ' On leaving, the text is rewritten in canonical form, so unparseable text becomes "0:00".
        ' Empty text stays empty.
        If (txtPosun.Text <> "") Then
            txtPosun.Text = CasovyPosunDoubleNaString(Me.PosunFloat)
        End If
    End Sub

    Public Sub SelectAll()
        txtPosun.SelectionStart = 0
        txtPosun.SelectionLength = txtPosun.Text.Length
    End Sub

    Private Sub CasovePasmoTextBox_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        If Me.Enabled Then
            Me.mn_ZemeImageIndex = 0
            Me.mn_NahoruImageIndex = 0
            Me.mn_DoluImageIndex = 4
        Else
            Me.mn_ZemeImageIndex = 3
            Me.mn_NahoruImageIndex = 3
            Me.mn_DoluImageIndex = 7
        End If
        imgZeme.Refresh()
        imgDown.Refresh()
        imgUp.Refresh()
    End Sub

    Public Sub ClearZero()
        Dim ln_hodnota As Double = Me.PosunFloat
        ' Text that is empty or fails to parse also reads as 0, so it is blanked as well.
        If Math.Abs(ln_hodnota) < 0.001 Then txtPosun.Text = ""
    End Sub

    Private Sub txtPosun_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtPosun.MouseWheel
        If e.Delta < 0 Then
            ' Each wheel notch of 120 is one step, and Convert.ToInt32 rounds half to even: a
            ' delta of 60 gives 0 steps, 180 gives 2. A delta of 0 takes the upward branch with no
            ' steps.
            For ln_i As Integer = 1 To Convert.ToInt32(-e.Delta / 120)
                Me.imgDown_MouseDown(Nothing, Nothing)
            Next
            ' MouseDown starts the auto-repeat timer, so MouseUp has to follow to stop it;
            ' MouseLeave then puts back the idle arrow image. These handlers ignore sender and e,
            ' so Nothing is accepted.
            Me.imgDown_MouseUp(Nothing, Nothing)
            Me.imgDown_MouseLeave(Nothing, Nothing)
        Else
            For ln_i As Integer = 1 To Convert.ToInt32(e.Delta / 120)
                Me.imgUp_MouseDown(Nothing, Nothing)
            Next
            Me.imgUp_MouseUp(Nothing, Nothing)
            Me.imgUp_MouseLeave(Nothing, Nothing)
        End If
    End Sub
#End Region

    Private Sub txtPosun_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPosun.KeyPress
        ' Every non-digit is reported, including ':', '+', '-' and Backspace. The key is not
        ' suppressed here, so the character is still entered.
        If e.KeyChar < "0"c OrElse e.KeyChar > "9"c Then
            RaiseEvent NeciselnyZnak(e.KeyChar)
        End If
    End Sub
End Class
