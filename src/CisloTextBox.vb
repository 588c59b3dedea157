' A WinForms user control for entering numbers. It wraps a text box and can show a calculator
' button and an up/down spinner, each drawn from image lists. Every text change passes through
' txtCislo_TextChanged, which keeps the last accepted text in mc_cislo and puts it back when new
' text is not numeric or is negative while negatives are off. The value setters and the spinner
' write the text and raise TextChanged and TextChangedWithSender. Format splits a leading "-" into
' the allow-negatives flag and a .NET format mask, which is applied when focus leaves. Holding a
' spinner button steps by mn_krok and, after a five-tick delay, repeats the step on each timer
' tick.
#Region "IMPORTS"

Imports TeldalinLNG

#End Region

Public Class CisloTextBox

    'PROMENNÉ
    Private ml_zaporne As Boolean
    ''' <summary>
    ''' A .NET numeric format string without any leading minus; whether negatives are allowed is
    ''' kept separately in ml_zaporne.
    ''' </summary>
    Private mc_maska As String
    Private ml_forGrid As Boolean = False
    Private ml_updown As Boolean = True
    Private ml_combo As Boolean = True

    'indexy v image listech
    Private mn_KalkImageIndex As Integer ' 0 = std, 1 = stisk, 2 = enter, 3 = disable
    Private mn_NahoruImageIndex As Integer ' 0 = std, 1 = stisk, 2 = enter, 3 = disable
    ''' <summary>
    ''' Up and down share the imlSipky image list, so the down arrow's images sit four places after
    ''' the up arrow's.
    ''' </summary>
    Private mn_DoluImageIndex As Integer ' 4 = std, 5 = stisk, 6 = enter, 7 = disable

    ''' <summary>
    ''' The last text that passed validation, restored into the text box when a later edit is
    ''' rejected; an empty string means nothing valid yet.
    ''' </summary>
    Private mc_cislo As String

    ''' <summary>
    ''' The amount each timer tick adds while a spinner button is held; 0 stops the repeat even if
    ''' the timer still fires.
    ''' </summary>
    Private mn_prirustek As Double
    ''' <summary>
    ''' Ticks left to wait before auto-repeat starts; each spinner MouseDown resets it to 5.
    ''' </summary>
    Private mn_cas As Integer

    Private ml_ignoreMouseWheel As Boolean = False
    ''' <summary>
    ''' The step for spinner clicks and wheel notches, and the base of the auto-repeat increment.
    ''' </summary>
    Public mn_krok As Double = 1

    Private mc_oddelovac As Char

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        '--- Zpracovani aplikace ---
        Me.ml_zaporne = False
        Me.mc_maska = "0"
        ' Formats zero with the current culture and takes the character between the digits, so
        ' "0,0" yields ',' and "0.0" yields '.'.
        Me.mc_oddelovac = CDbl(0).ToString("0.0")(1)
        Me.mn_KalkImageIndex = 0
        Me.mn_NahoruImageIndex = 0
        Me.mn_DoluImageIndex = 4
        Me.mc_cislo = ""
        '--- Konec zpracovani aplikace ---
    End Sub

    ''' <summary>
    ''' Raised by the setters and by the inner text box handler. When a setter really changes the
    ''' text, listeners therefore get this pair twice, once from each.
    ''' </summary>
    Public Event TextChanged()
    Public Event TextChangedWithSender(ByVal sender As Object)
    Public Event CisloKeyDown()
    Public Event CisloKeyUp()
    ''' <summary>
    ''' Raised from KeyPress for any character outside '0' to '9', including the decimal separator,
    ''' '-' and control characters such as backspace.
    ''' </summary>
    Public Event NeciselnyZnak(ByVal fc_Znak As Char)

    Public Sub PrepareToGridEdit(ByVal fl_hideborder As Boolean)
        If fl_hideborder Then
            Me.txtCislo.BorderStyle = BorderStyle.None
        End If
        Me.BackColor = TeldalinLNG.Skinovani.Barva("SystemColors.Window", False, False)
        Me.ml_forGrid = True
    End Sub

    Public Property Combo() As Boolean
        Get
            Return Me.ml_combo
        End Get
        Set(ByVal Value As Boolean)
            Me.ml_combo = Value
            ' Relayouts at once so the calculator button appears or disappears and the text box
            ' width adjusts.
            Me.ResizeControls(Nothing, Nothing)
        End Set
    End Property

    Public Property UpDown() As Boolean
        Get
            Return Me.ml_updown
        End Get
        Set(ByVal Value As Boolean)
            Me.ml_updown = Value
            Me.ResizeControls(Nothing, Nothing)
        End Set
    End Property

    ''' <summary>
    ''' Text that IsNumeric accepts but Int32 parsing rejects, such as "2.5", lands in the Catch; it
    ''' then returns Nothing, which for Integer is 0, as does empty or non-numeric text.
    ''' </summary>
    Public Property CisloInt() As Integer
        Get
            If IsNumeric(Me.txtCislo.Text) Then
                Try
                    Return Convert.ToInt32(Me.txtCislo.Text)
                Catch
                    Return Nothing
                End Try
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal Value As Integer)
            ' With negatives off, -3 is stored as 0 formatted by the mask.
            If ml_zaporne = False And Value < 0 Then
                Value = 0
            End If

            Me.txtCislo.Text = Value.ToString(mc_maska)

            RaiseEvent TextChanged()
            RaiseEvent TextChangedWithSender(Me)
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 for empty or unconvertible text, because Nothing becomes 0.0 for Double; callers
    ''' cannot tell empty from zero.
    ''' </summary>
    Public Property CisloFloat() As Double
        Get
            If IsNumeric(Me.txtCislo.Text) Then
                Try
                    Return Convert.ToDouble(Me.txtCislo.Text)
                Catch
                    Return Nothing
                End Try
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal Value As Double)
            If ml_zaporne = False And Value < 0 Then
                Value = 0
            End If
            If ml_zaporne = False And Value < 0 Then
                Value = 0
            End If

            Me.txtCislo.Text = Value.ToString(mc_maska)

            RaiseEvent TextChanged()
            RaiseEvent TextChangedWithSender(Me)
        End Set
    End Property

    'FORMÁT ČÍSLA S FORMÁTOVACÍ MASKOU
    '(rozsireni o zapornost)
    Public Property Format() As String
        Get
            ' Rebuilds the string the setter took apart: mask "0.00" with negatives allowed reads
            ' back as "-0.00".
            If Me.ml_zaporne Then
                Return "-" & Me.mc_maska
            Else
                Return Me.mc_maska
            End If
        End Get
        Set(ByVal Value As String)
            ' "-0.0" sets ml_zaporne True and mask "0.0"; "0.0" sets ml_zaporne False. A Nothing
            ' value would fail on StartsWith.
            If Value.StartsWith("-") Then
                ml_zaporne = True
                mc_maska = Value.Substring(1)
            Else
                ml_zaporne = False
                mc_maska = Value
            End If
            ' Existing text is reformatted with the new mask, and empty text stays empty rather
            ' than becoming "0".
            If Me.txtCislo.Text.Length > 0 Then
                Me.txtCislo.Text = Me.CisloFormat
            End If
        End Set
    End Property

    Public Property IgnoreMouseWheel As Boolean
        Get
            Return Me.ml_ignoreMouseWheel
        End Get
        Set(ByVal Value As Boolean)
            Me.ml_ignoreMouseWheel = Value
        End Set
    End Property

    Public ReadOnly Property ZapCisla() As Boolean
        Get
            Return Me.ml_zaporne
        End Get
    End Property

    ''' <summary>
    ''' The width the visible buttons take beyond the text box, matching how ResizeControls
    ''' subtracts them.
    ''' </summary>
    Public ReadOnly Property SirkaPlus() As Integer
        'vraci sirku (nutnou) navic k sirce connastaveneho konstruktoru
        Get
            If ml_combo Then
                If Me.ml_updown Then
                    Return Me.imgUp.Width + Me.imgCalc.Width
                Else
                    Return Me.imgCalc.Width
                End If
            Else
                If Me.ml_updown Then
                    Return Me.imgUp.Width
                Else
                    Return 0
                End If
            End If
        End Get
    End Property

    Public Property CisloString() As String
        Get
            Return Me.txtCislo.Text
        End Get
        Set(ByVal Value As String)
            Me.txtCislo.Text = Value
            RaiseEvent TextChanged()
            RaiseEvent TextChangedWithSender(Me)
        End Set
    End Property

    'Zformátuje CiistCislo pomocí Format
    Public Function CisloFormat() As String
        ' Reads the value through CisloFloat, so empty or unparsable text formats as zero, for
        ' example "0.00" with mask "0.00".
        Return Me.CisloFloat.ToString(mc_maska)
    End Function

    'JE PO UKLIKNUTI NA OK / ZRUSIT V KALKULACCE, ABY SE KALKULACCE SKUTECNE ZAVRELA
    Public Sub ZavriKalkulacku()
        ' Closes the calculator form if one is referenced; the reference itself is cleared only by
        ' KalkulackaZavrena.
        If Not Me.mo_frmKalkulacka Is Nothing Then Me.mo_frmKalkulacka.Close()
    End Sub

    'JE OTEVŘENA, ABY NEBYLA OTEVŘENA ZNOVU
    Public Sub KalkulackaZavrena()
        Me.mo_frmKalkulacka = Nothing
    End Sub

    ''' <summary>
    ''' Lays children out from the right edge leftwards. The calculator goes flush right at full
    ''' height, the spinner goes to its left split into two halves, and the text box takes the rest,
    ''' centred vertically. For width 100, calculator 18 and spinner 14, the calculator sits at x
    ''' 82, the spinner at x 68 and the text box is 68 wide. For height 21, up is 10 tall and down
    ''' starts at y 11 with height 11.
    ''' </summary>
    Private Sub ResizeControls(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize, imgCalc.Resize, imgUp.Resize, imgDown.Resize, txtCislo.Resize
        Dim ln_X As Integer

        ' Suspending layout keeps the moves from laying out the control part way through.
        Me.SuspendLayout()

        'Pocatecni hodnota pro umisteni prvku
        ln_X = Me.Width

        If Me.ml_combo Then
            Me.imgCalc.SetBounds(ln_X - imgCalc.Width, 0, imgCalc.Width, Me.Height)
            Me.imgCalc.Visible = True

            ln_X = ln_X - Me.imgCalc.Width
        Else
            Me.imgCalc.Visible = False
        End If

        If Me.ml_updown Then
            Me.imgUp.SetBounds(ln_X - Me.imgUp.Width, 0, Me.imgUp.Width, Me.Height \ 2)
            Me.imgDown.SetBounds(ln_X - Me.imgUp.Width, Me.Height \ 2 + 1, Me.imgUp.Width, Me.Height - Me.Height \ 2)
            Me.imgUp.Visible = True
            Me.imgDown.Visible = True

            ln_X = ln_X - Me.imgUp.Width
        Else
            Me.imgUp.Visible = False
            Me.imgDown.Visible = False
        End If

        Me.txtCislo.SetBounds(0, (Me.Height - Me.txtCislo.Height) \ 2, ln_X, Me.txtCislo.Height)

        Me.ResumeLayout()
    End Sub


    '--- Kalkulacka --------------------------------------------- Kalkulacka ---
    '  =====================================================================
    '
    '   Obsluha kalkulacky
    '
    '  ---------------------------------------------------------------------

    Private Sub imgCalc_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles imgCalc.Paint
        ' Draws the 16-pixel calculator icon 2 pixels from the left and centred vertically, using
        ' the state index set by the mouse handlers.
        Me.imlKalk.Draw(e.Graphics, 2, (Me.imgCalc.Height - 16) \ 2, Me.mn_KalkImageIndex)
    End Sub

    Private Sub imgCalc_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgCalc.MouseEnter
        If Me.Enabled Then
            Me.mn_KalkImageIndex = 2
            Me.imgCalc.Refresh()
        End If
    End Sub

    Private Sub imgCalc_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgCalc.MouseLeave
        If Me.Enabled Then
            Me.mn_KalkImageIndex = 0
            Me.imgCalc.Refresh()
        End If
    End Sub

    Private Sub imgCalc_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgCalc.MouseDown
        If Me.Enabled Then
            Me.mn_KalkImageIndex = 1
            Me.imgCalc.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Holds the calculator opened on mouse-up so ZavriKalkulacku can close it; KalkulackaZavrena
    ''' drops the reference.
    ''' </summary>
    Private mo_frmKalkulacka As frmCisloComboBox = Nothing
    Private Sub imgCalc_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgCalc.MouseUp
        If Me.Enabled Then
            Me.mn_KalkImageIndex = 2
            Me.imgCalc.Refresh()

            ' The form receives this control and is placed relative to the screen position of the
            ' control's bottom-right corner, then shown modelessly.
            mo_frmKalkulacka = New frmCisloComboBox(Me)
            PracCest.UmistitDialog(mo_frmKalkulacka, PracCest.eUmistitDialogRezim.PravyHorniRoh, Me.PointToScreen(New Point(Me.Width, Me.Height)), 0, 0, False, False)
            mo_frmKalkulacka.Show()
        End If
    End Sub

    '--- Spinner --------------------------------------------------- Spinner ---
    '  =====================================================================

    Private Sub imgUp_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles imgUp.Paint
        ' The arrow glyphs are 8 pixels tall, so the offset centres them in each half of the
        ' spinner.
        Me.imlSipky.Draw(e.Graphics, 2, (Me.imgUp.Height - 8) \ 2, Me.mn_NahoruImageIndex)
    End Sub

    Private Sub imgUp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgUp.MouseEnter
        If Me.Enabled Then
            Me.mn_NahoruImageIndex = 2
            Me.imgUp.Refresh()
        End If
    End Sub

    Private Sub imgUp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgUp.MouseLeave
        If Me.Enabled Then
            Me.mn_NahoruImageIndex = 0
            Me.imgUp.Refresh()
        End If
    End Sub

    Private Sub imgUp_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgUp.MouseDown
        If Me.Enabled Then
            Me.mn_NahoruImageIndex = 1
            Me.imgUp.Refresh()

            'COMMENT: Pripad, kdyz neni inicializovane kalkulatoru
            If Me.txtCislo.Text = "" Then
                Me.CisloFloat = Me.mn_krok
            Else
                Me.CisloFloat = Me.CisloFloat + Me.mn_krok
            End If

            ' Primes auto-repeat: the timer waits five ticks, then adds this increment on each
            ' tick until MouseUp.
            Me.mn_prirustek = Me.mn_krok
            Me.mn_cas = 5

            'COMMENT: Nastaveni Enabled, ktere zajisti postupne zvetsovani
            Me.tmrUpDown.Enabled = True

            ' Returns focus to the text box after clicking the spinner image.
            Me.txtCislo.Select()
        End If
    End Sub

    Private Sub imgUp_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgUp.MouseUp
        If Me.Enabled Then
            Me.mn_NahoruImageIndex = 2
            Me.imgUp.Refresh()

            ' Zeroing the increment and stopping the timer together end the repeat begun in
            ' MouseDown.
            Me.mn_prirustek = 0
            Me.tmrUpDown.Enabled = False
        End If
    End Sub

    Private Sub imgDown_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles imgDown.Paint
        Me.imlSipky.Draw(e.Graphics, 2, (Me.imgDown.Height - 8) \ 2, Me.mn_DoluImageIndex)
    End Sub

    Private Sub imgDown_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgDown.MouseEnter
        If Me.Enabled Then
            Me.mn_DoluImageIndex = 6
            Me.imgDown.Refresh()
        End If
    End Sub

    Private Sub imgDown_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgDown.MouseLeave
        If Me.Enabled Then
            Me.mn_DoluImageIndex = 4
            Me.imgDown.Refresh()
        End If
    End Sub

    Private Sub imgDown_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgDown.MouseDown
        If Me.Enabled Then
            Me.mn_DoluImageIndex = 5
            Me.imgDown.Refresh()

            'COMMENT: Pripad, kdyz neni inicializovane kalkulatoru
            If Me.txtCislo.Text = "" Then
                ' With negatives off, this -mn_krok is clamped to 0 by the CisloFloat setter.
                Me.CisloFloat = -Me.mn_krok
            Else
                Me.CisloFloat = Me.CisloFloat - Me.mn_krok
            End If

            Me.mn_prirustek = -Me.mn_krok
            Me.mn_cas = 5

            'COMMENT: Nastaveni Enabled, ktere zajisti postupne zvetsovani
            Me.tmrUpDown.Enabled = True

            Me.txtCislo.Select()
        End If
    End Sub

    Private Sub imgDown_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgDown.MouseUp
        If Me.Enabled Then
            Me.mn_DoluImageIndex = 6
            Me.imgDown.Refresh()

            Me.mn_prirustek = 0
            Me.tmrUpDown.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' After a MouseDown, ticks one to five only count mn_cas down from 5 to 0; from tick six on,
    ''' each tick adds mn_prirustek through the setter, which also applies the negative clamp.
    ''' </summary>
    Private Sub tmrUpDown_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrUpDown.Tick
        If Me.mn_cas > 0 Then
            Me.mn_cas = Me.mn_cas - 1
            'COMMENT: Pritaz se nedeje vubec nic
        Else
            If Me.mn_prirustek <> 0 Then
                Me.CisloFloat = Me.CisloFloat + Me.mn_prirustek
            End If
        End If
    End Sub
    '--- Konec zpracovani aplikace ---

    Private Sub txtCislo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCislo.KeyDown
        ' Only the arrow keys raise these events; the value itself is not changed here.
        If e.KeyCode = Keys.Down Then
            RaiseEvent CisloKeyDown()
        ElseIf e.KeyCode = Keys.Up Then
            RaiseEvent CisloKeyUp()
        End If
    End Sub

    ''' <summary>
    ''' Validates each edit against mc_cislo. With negatives off and "12" accepted, typing a leading
    ''' '-' gives "-12", which is negative, so it beeps and restores "12". Writing the restored text
    ''' re-enters this handler, which accepts it, so events fire for both passes.
    ''' </summary>
    Private Sub txtCislo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCislo.TextChanged
        'DEKLARACE
        Dim ln_zaloha As Double
        Dim ll_Checks As Boolean

        'PREVOD NA ZAKLADNI HODNOTU
        If Me.txtCislo.Text = "" Then
            Me.mc_cislo = ""
            'PREVOD NA ZAKLADNI HODNOTU
        ElseIf Me.ml_zaporne And Me.txtCislo.Text = "-" Then
            Me.mc_cislo = ""

        Else
            If IsNumeric(Me.txtCislo.Text) Then
                Try
                    ln_zaloha = Convert.ToDouble(Me.txtCislo.Text)
                    If ln_zaloha < 0 And Not Me.ml_zaporne Then
                        ll_Checks = False
                    Else
                        ll_Checks = True
                    End If
                Catch
                    ll_Checks = False
                End Try
            Else
                ll_Checks = False
            End If

            If ll_Checks Then
                Me.mc_cislo = Me.txtCislo.Text
            Else
                Beep()
                Me.txtCislo.Text = Me.mc_cislo
            End If
        End If

        RaiseEvent TextChanged()
        RaiseEvent TextChangedWithSender(Me)
    End Sub

    Private Sub txtCislo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCislo.Enter
        ' Selects the whole contents on entry so typing replaces the old value.
        Me.SelectAll()
    End Sub

    Private Sub CisloTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        ' Passes focus from the user control to the inner text box when it is not already there.
        If Me.txtCislo.Enabled And Me.ActiveControl IsNot Me.txtCislo Then
            Me.txtCislo.Select()
        End If
    End Sub

    ''' <summary>
    ''' Starts the text with one character and puts the caret after it. The text still goes through
    ''' validation, so a non-numeric character is replaced by the last accepted text.
    ''' </summary>
    Public Sub InitChar(ByVal fc_char As Char)
        Me.txtCislo.Text = fc_char
        Me.txtCislo.SelectionStart = 1
        Me.txtCislo.SelectionLength = 0
    End Sub

    Private Sub txtCislo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCislo.Leave
        If Me.txtCislo.Text <> "" Then
            ' Reformats with the mask on leaving. With mask "0.00" in a culture using a comma,
            ' "3,5" becomes "3,50".
            Me.txtCislo.Text = Me.CisloFormat()
        End If
    End Sub

    Public Sub SelectAll()
        Me.txtCislo.SelectionStart = 0
        Me.txtCislo.SelectionLength = Me.txtCislo.Text.Length
    End Sub

    Private Sub CisloTextBox_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged
        Me.SuspendLayout()
        ' Swaps every image index between the normal set (0, 0, 4) and the disabled set (3, 3, 7)
        ' and changes the text box background to match.
        If Me.Enabled Then
            Me.mn_KalkImageIndex = 0
            Me.mn_NahoruImageIndex = 0
            Me.mn_DoluImageIndex = 4
            Me.txtCislo.BackColor = TeldalinLNG.Skinovani.Barva("SystemColors.Window", False, False)
        Else
            Me.mn_KalkImageIndex = 3
            Me.mn_NahoruImageIndex = 3
            Me.mn_DoluImageIndex = 7
            Me.txtCislo.BackColor = TeldalinLNG.Skinovani.Barva("SystemColors.ButtonFace", False, False)
        End If

        Me.ResumeLayout()
    End Sub

    Public Sub ClearZero()
        ' Blanks the box when the value is within 0.001 of zero, for example 0.0004. Empty text
        ' already reads as 0 and stays empty.
        If System.Math.Abs(Me.CisloFloat) < 0.001 Then
            Me.txtCislo.Text = ""
        End If
    End Sub

    Private Sub txtCislo_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtCislo.MouseWheel
        If Me.ml_ignoreMouseWheel Then Exit Sub

        ' One wheel notch is a delta of 120, so -240 runs two down steps. Convert.ToInt32 rounds
        ' half to even, so a delta of 60 gives no step and 180 gives two.
        If e.Delta < 0 Then
            For i As Integer = 1 To Convert.ToInt32(-e.Delta / 120)
                Me.imgDown_MouseDown(Nothing, Nothing)
            Next
            ' MouseUp stops the timer that each simulated MouseDown started, and MouseLeave
            ' returns the arrow to its normal image.
            imgDown_MouseUp(Nothing, Nothing)
            imgDown_MouseLeave(Nothing, Nothing)
        Else
            For i As Integer = 1 To Convert.ToInt32(e.Delta / 120)
                Me.imgUp_MouseDown(Nothing, Nothing)
            Next
            imgUp_MouseUp(Nothing, Nothing)
            imgUp_MouseLeave(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtCislo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCislo.KeyPress
        ' Either ',' or '.' becomes the culture's decimal separator, so both keys enter a decimal
        ' point.
        If e.KeyChar = "," Or e.KeyChar = "." Then
            e.KeyChar = Me.mc_oddelovac
        End If
        ' The key is not marked handled here, so it still reaches the text box and its validation
        ' after the event.
        If e.KeyChar < "0"c Or e.KeyChar > "9"c Then
            RaiseEvent NeciselnyZnak(e.KeyChar)
        End If
    End Sub

    Public Sub SetTextBoxBackColor(ByVal fo_color As System.Drawing.Color)
        ' Sets only the inner text box's background; EnabledChanged overwrites it whenever the
        ' enabled state changes.
        Me.txtCislo.BackColor = fo_color
    End Sub
End Class
