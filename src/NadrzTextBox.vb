' Lets the user enter a number between 0 and a capacity in several ways: typing into a text box,
' turning the mouse wheel, holding repeating arrow buttons, or clicking and dragging on a gauge
' scale marked 0, 1/4, 1/2, 3/4 and F. The text box text is the only stored value; StavFloat
' parses it, and the wheel, arrow and gauge paths write back through StavFloat. The gauge is drawn
' in two layers. PalivomerPodkladRepaint renders the scale into a cached bitmap and records its
' pixel geometry in the mn_x/mn_y fields. PalivomerPaint then combines that bitmap with the
' indicator line and copies the result to the panel. The scale must be rebuilt after a resize, a
' capacity change or an Enabled change, because XDleStav and StavDleX read that geometry.
Imports TeldalinLNG

Public Class NadrzTextBox
    Inherits UserControl

    ''' <summary>
    ''' Raised with this control as sender by txtStav_TextChanged and by the StavString and
    ''' StavFloat setters, so one setter call that changes the text can raise it twice.
    ''' </summary>
    Public Event TextChanged(ByVal sender As Object)

    '******************************************************************************
    'Instance Proměnné
    '******************************************************************************
    Private mc_maska As String = "0"
    ''' <summary>
    ''' Upper bound of the value; below 0.01 the gauge shows a message instead of a scale.
    ''' </summary>
    Private mn_kapacita As Double = 0
    ''' <summary>
    ''' Cached width of one "0" in the text box font; 0 means not yet measured.
    ''' </summary>
    Private mn_znakWidth As Integer = 0
    Private mn_jednotkyMinWidth As Integer = 0
    Private ml_ignoreMouseWheel As Boolean = False
    ''' <summary>
    ''' Decimal separator of the current culture, substituted for any typed comma or period.
    ''' </summary>
    Private mc_oddelovac As Char
    ''' <summary>
    ''' Step used by the arrow buttons; the mouse wheel always steps by 1.
    ''' </summary>
    Private mn_krok As Double = 1
    Private mn_NahoruImageIndex As Integer
    Private mn_DoluImageIndex As Integer
    ''' <summary>
    ''' Amount the repeat timer adds per tick while an arrow is held; 0 stops the repeat.
    ''' </summary>
    Private mn_prirustek As Double
    ''' <summary>
    ''' Timer ticks left before auto-repeat starts.
    ''' </summary>
    Private mn_cas As Integer
    ''' <summary>
    ''' Last text that parsed as a number, restored when an edit produces invalid text.
    ''' </summary>
    Private mc_poslStav As String = ""
    ''' <summary>
    ''' Cached scale drawing; rebuilt only by PalivomerPodkladRepaint.
    ''' </summary>
    Private mo_palivomerPodklad As Bitmap = Nothing
    ''' <summary>
    ''' Off-screen frame holding scale plus indicator, copied to the panel in one draw so the panel
    ''' does not flicker.
    ''' </summary>
    Private mo_palivomer As Bitmap = Nothing
    ''' <summary>
    ''' Gauge geometry in panel pixels: x of the 0 and F ticks, top of the long ticks, middle for
    ''' the short ticks, and bottom. Written by PalivomerPodkladRepaint, read by the mapping and
    ''' paint methods.
    ''' </summary>
    Private mn_x0 As Integer = 0
    Private mn_x100 As Integer = 0
    Private mn_y0 As Integer = 0
    Private mn_y50 As Integer = 0
    Private mn_y100 As Integer = 0
    ''' <summary>
    ''' True between a gauge MouseDown that accepted the click and the following MouseUp.
    ''' </summary>
    Private ml_drag As Boolean = False
    Private mo_penSilver As New Pen(Color.Silver, 1)
    Private mo_grayBrush As New SolidBrush(Color.Gray)
    Private mo_grayPen As New Pen(Color.Gray, 1)
    Private mo_stavPen As New Pen(Skinovani.Barva("SystemColors.Highlight", False, False), 1)

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' lblPodkladPismo supplies the font for measuring and drawing the gauge labels.
        lblPodkladPismo.Text = Lang.Text(228, "A")

        ' Načtení aktuálního skinu
        TeldalinLNG.Skinovani.AplikujSkin(Me, "")

        ' Formatting 0 with "0.0" yields "0.0" or "0,0" depending on culture, so index 1 is the
        ' separator character.
        mc_oddelovac = 0.0#.ToString("0.0")(1)

        ' Initial arrow images: 0 is the normal up arrow and 4 the normal down arrow; hover and
        ' pressed variants are set in the mouse handlers.
        mn_NahoruImageIndex = 0
        mn_DoluImageIndex = 4
    End Sub

    '******************************************************************************
    'Vlastnosti
    '******************************************************************************
    Public Property BorderStyle() As BorderStyle
        Get
            ' The visible frame comes from lstPodklad, which sits behind the other children and is
            ' colored with them in NadrzTextBox_EnabledChanged.
            Return lstPodklad.BorderStyle
        End Get
        Set(ByVal Value As BorderStyle)
            lstPodklad.BorderStyle = Value
        End Set
    End Property

    Public Property Jednotky() As String
        Get
            Return lblJednotky.Text
        End Get
        Set(ByVal Value As String)
            lblJednotky.Text = Value
            ' Re-runs the right-to-left layout so the value panel and gauge move to match the
            ' label.
            NadrzTextBox_Resize(Nothing, Nothing)
        End Set
    End Property

    Public Property Format() As String
        Get
            Return mc_maska
        End Get
        Set(ByVal Value As String)
            ' Change in digit count, ignoring the decimal point. Going from "0" to "0.00" compares
            ' "000" with "0", giving +2, so the text box and its panel widen by two character
            ' widths.
            Dim ln_kratiSirku As Integer = Value.Replace(".", "").Length - mc_maska.Replace(".", "").Length
            mc_maska = Value

            If ln_kratiSirku <> 0 Then
                txtStav.Width = txtStav.Width + ln_kratiSirku * ZnakWidth()
                pnlStav.Width = pnlStav.Width + ln_kratiSirku * ZnakWidth()
                NadrzTextBox_Resize(Nothing, Nothing)
            End If
            ' Reformats any existing text so it matches the new mask at once.
            If txtStav.Text.Length > 0 Then txtStav.Text = StavFormat()
        End Set
    End Property

    Public Property StavString() As String
        Get
            Return txtStav.Text
        End Get
        Set(ByVal Value As String)
            ' Invalid text is reverted by txtStav_TextChanged before this event is raised.
            txtStav.Text = Value
            RaiseEvent TextChanged(Me)
        End Set
    End Property

    Public Property StavFloat() As Double
        Get
            Dim ln_cislo As Double
            ' IsNumeric screens the text first, and the conversion is still guarded. NaN stands
            ' for an empty or unparsable value, and all callers test for it.
            If IsNumeric(txtStav.Text) Then
                Try
                    ln_cislo = Convert.ToDouble(txtStav.Text)
                Catch
                    Return Double.NaN
                End Try
                Return ln_cislo
            Else
                Return Double.NaN
            End If
        End Get
        Set(ByVal Value As Double)
            If Double.IsNaN(Value) Then
                txtStav.Text = ""
            Else
                ' Setting the text runs txtStav_TextChanged when the text differs, which also
                ' repaints and raises the event.
                txtStav.Text = Value.ToString(mc_maska)
            End If
            PalivomerPaint()
            RaiseEvent TextChanged(Me)
        End Set
    End Property

    Public Property Kapacita() As Double
        Get
            Return mn_kapacita
        End Get
        Set(ByVal Value As Double)
            ' The value is not re-clamped; the rebuild switches between scale and message and
            ' redraws the indicator for the new range.
            mn_kapacita = Value
            PalivomerPodkladRepaint()
        End Set
    End Property

    '******************************************************************************
    'Funkce
    '******************************************************************************
    Private Function StavFormat() As String
        ' Round-trips the parsed value through the mask, e.g. mask "0.0" turns "3" into "3.0" with
        ' the culture separator.
        If Double.IsNaN(StavFloat) Then
            Return ""
        Else
            Return StavFloat.ToString(mc_maska)
        End If
    End Function

    Private Sub txtStav_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStav.TextChanged
        ' Empty text is accepted and also clears the remembered valid state.
        If txtStav.Text = "" Then
            mc_poslStav = ""
        Else
            Dim lb_OK As Boolean
            If IsNumeric(txtStav.Text) Then
                Dim x As Double
                Try
                    x = Convert.ToDouble(txtStav.Text)
                    lb_OK = True
                Catch
                    lb_OK = False
                End Try
            Else
                lb_OK = False
            End If
            If lb_OK Then
                mc_poslStav = txtStav.Text
            Else
                ' Assigning the remembered text re-enters this handler with valid input, so the
                ' beep sounds only once.
                Beep()
                txtStav.Text = mc_poslStav
            End If
        End If
        PalivomerPaint()
        RaiseEvent TextChanged(Me)
    End Sub

    Private Sub txtStav_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStav.Enter
        SelectAll()
    End Sub

    Private Sub NadrzTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        ' Passes focus to the text box when the control itself gains focus, unless it already
        ' holds it.
        If txtStav.Enabled And Me.ActiveControl IsNot txtStav Then txtStav.Select()
    End Sub

    Public Sub InitChar(ByVal fc_char As Char)
        ' Seeds the value with one typed character and puts the caret after it so typing
        ' continues. A non-numeric character is reverted by txtStav_TextChanged.
        txtStav.Text = fc_char
        txtStav.SelectionStart = 1
        txtStav.SelectionLength = 0
    End Sub

    Private Sub txtStav_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStav.Leave
        If txtStav.Text <> "" Then
            ' Normalizes the typed text to the mask on leaving; an empty value stays empty.
            txtStav.Text = StavFormat()
        End If
    End Sub

    Public Sub SelectAll()
        txtStav.SelectionStart = 0
        txtStav.SelectionLength = txtStav.Text.Length
    End Sub

    Private Sub StavZmena(ByVal fn_zmena As Double)
        ' From empty, a positive step sets the value to the step and a negative step counts down
        ' from full. With capacity 50, -1 gives 49. Steps larger than the capacity are ignored.
        If txtStav.Text = "" Then
            If fn_zmena > 0 AndAlso fn_zmena <= Kapacita Then
                StavFloat = fn_zmena
            ElseIf fn_zmena < 0 AndAlso -fn_zmena <= Kapacita Then
                StavFloat = Kapacita + fn_zmena
            End If
        Else
            ' Clamps to 0..Kapacita: with capacity 50, 49.5 plus 1 gives 50.
            StavFloat = Math.Max(0, Math.Min(Kapacita, StavFloat + fn_zmena))
        End If
    End Sub

    ''' <summary>
    ''' txtStav is not listed: its parent pnlStav gets each of its notches passed on, and handling
    ''' both stepped twice per notch.
    ''' </summary>
    Private Sub Stav_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlPalivomer.MouseWheel, pnlStav.MouseWheel, lblJednotky.MouseWheel
        If ml_ignoreMouseWheel Then Return
        If e.Delta < 0 Then
            ' Each wheel notch reports 120, so a Delta of -240 gives two steps of -1. The quotient
            ' is rounded by Convert.ToInt32, so a small partial delta can give no step.
            For i As Integer = 1 To Convert.ToInt32((0 - e.Delta) / 120)
                StavZmena(-1)
            Next i
        Else
            For i As Integer = 1 To Convert.ToInt32(e.Delta / 120)
                StavZmena(+1)
            Next i
        End If
    End Sub

    Private Sub txtStav_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStav.KeyPress
        ' Either separator key is accepted, so typing works in any culture.
        If e.KeyChar.ToString = "," OrElse e.KeyChar.ToString = "." Then e.KeyChar = mc_oddelovac
    End Sub

    Private Function ZnakWidth() As Integer
        ' Measured once and cached, because the Format setter calls this for each width change.
        If mn_znakWidth = 0 Then mn_znakWidth = CreateGraphics.MeasureString("0", txtStav.Font).ToSize.Width
        Return mn_znakWidth
    End Function

    Private Function JednotkyMinWidth() As Integer
        ' Minimum units label width: the measured text plus 2 pixels, computed once.
        If mn_jednotkyMinWidth = 0 Then mn_jednotkyMinWidth = CreateGraphics.MeasureString(Lang.Text(1502, "litrů"), lblJednotky.Font).ToSize.Width + 2
        Return mn_jednotkyMinWidth
    End Function

    Private Sub NadrzTextBox_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        SuspendLayout()
        Try
            If Me.Enabled Then
                ' Enabled uses the window color and disabled uses the control color on the control
                ' and every visible child, so the whole box looks uniform.
                BackColor = Skinovani.Barva("SystemColors.Window", False, False)
                lstPodklad.BackColor = Skinovani.Barva("SystemColors.Window", False, False)
                txtStav.BackColor = Skinovani.Barva("SystemColors.Window", False, False)
                pnlStav.BackColor = Skinovani.Barva("SystemColors.Window", False, False)
                pnlPalivomer.BackColor = Skinovani.Barva("SystemColors.Window", False, False)
            Else
                BackColor = Skinovani.Barva("SystemColors.Control", False, False)
                lstPodklad.BackColor = Skinovani.Barva("SystemColors.Control", False, False)
                txtStav.BackColor = Skinovani.Barva("SystemColors.Control", False, False)
                pnlStav.BackColor = Skinovani.Barva("SystemColors.Control", False, False)
                pnlPalivomer.BackColor = Skinovani.Barva("SystemColors.Control", False, False)
            End If
            ' The scale bitmap is filled with pnlPalivomer.BackColor, and the indicator pen
            ' depends on Enabled, so both layers must be redrawn.
            PalivomerPodkladRepaint()
        Finally
            ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Also run on Layout: Resize comes before the children are scaled for the font, which would
    ''' then move them a second time, past the right edge.
    ''' </summary>
    Private Sub NadrzTextBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize, MyBase.Layout
        SuspendLayout()
        Try
            ' Layout runs from the right edge: units label 5 px in from the edge and at least its
            ' minimum width, value panel directly left of it, and gauge filling the rest.
            lblJednotky.Left = ClientSize.Width - Math.Max(JednotkyMinWidth(), lblJednotky.Width) - 5
            pnlStav.Left = lblJednotky.Left - pnlStav.Width
            ' Clamped to at least 1 because the gauge bitmaps are created at the panel size, and a
            ' Bitmap cannot have zero width or height.
            pnlPalivomer.SetBounds(2, 2, Math.Max(1, pnlStav.Left - 3), Math.Max(1, ClientSize.Height - 4))
            ' Arrow images sit 2 px inside the right edge of the value panel, stacked at the same
            ' x.
            imgUp.Left = pnlStav.Width - imgUp.Width - 2
            imgDown.Left = imgUp.Left
        Finally
            ResumeLayout()
        End Try
    End Sub

    Private Function XDleStav() As Integer
        Dim ln_stav As Double = StavFloat
        ' -1 means "draw no indicator": no value, no usable capacity (below 1), or no scale width
        ' yet.
        If Double.IsNaN(ln_stav) OrElse Double.IsNaN(Kapacita) OrElse Kapacita < 1 OrElse mn_x0 = mn_x100 Then Return -1
        ' Values within 0.01 of an end snap exactly to that tick, so rounding cannot shift them a
        ' pixel.
        If Math.Abs(ln_stav) < 0.01 Then Return mn_x0
        If Math.Abs(Kapacita - ln_stav) < 0.01 Then Return mn_x100
        If ln_stav < 0 OrElse ln_stav > Kapacita Then Return -1

        ' Linear map. With x0=20, x100=180 and capacity 50, a value of 25 gives 20 + 0.5*160 =
        ' 100.
        Return mn_x0 + Convert.ToInt32((ln_stav / Kapacita) * Convert.ToDouble(mn_x100 - mn_x0))
    End Function

    Private Function StavDleX(ByVal fn_x As Integer) As Double
        If mn_x100 - mn_x0 = 0 Then Return Double.NaN
        ' Clicks left of 0 or right of F clamp to the ends of the range.
        If fn_x < mn_x0 Then Return 0
        If fn_x > mn_x100 Then Return Kapacita
        Dim ln_stav As Double = (Kapacita * Convert.ToDouble(fn_x - mn_x0)) / Convert.ToDouble(mn_x100 - mn_x0)
        ' Formatting with the mask and parsing back rounds to the displayed precision. With x0=20,
        ' x100=180 and capacity 50, x=57 gives 11.5625, which mask "0" turns into 12.
        Return Convert.ToDouble(ln_stav.ToString(mc_maska))
    End Function

    Private Sub pnlStav_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlStav.Paint
        ' Draws a one-pixel silver frame around the value panel.
        e.Graphics.DrawRectangle(mo_penSilver, 0, 0, pnlStav.Width - 1, pnlStav.Height - 1)
    End Sub

    Private Sub PalivomerPodkladRepaint()
        'Pokud podklad neexistuje nebo Jeho velikost se MUSÍ ZMĚNIT 
        If mo_palivomerPodklad Is Nothing OrElse mo_palivomerPodklad.Width <> pnlPalivomer.Width OrElse mo_palivomerPodklad.Height <> pnlPalivomer.Height Then
            'Kreslící plátno
            If mo_palivomerPodklad IsNot Nothing Then mo_palivomerPodklad.Dispose()
            ' 24-bit RGB is enough because the background is filled opaque below.
            mo_palivomerPodklad = New Bitmap(pnlPalivomer.Width, pnlPalivomer.Height, Imaging.PixelFormat.Format24bppRgb)
        End If

        'Namalování podkladu
        Dim lo_gr As Graphics = Graphics.FromImage(mo_palivomerPodklad)

        Using lo_brush As New SolidBrush(pnlPalivomer.BackColor)
            lo_gr.FillRectangle(lo_brush, 0, 0, mo_palivomerPodklad.Width, mo_palivomerPodklad.Height)
        End Using

        Dim lo_velikostPismena As Size = lo_gr.MeasureString("A", lblPodkladPismo.Font).ToSize
        ' Leaves room for half a label at each end and splits the rest into 8 segments. Width 200
        ' and letter width 10 give (200-20)\8 = 22.
        Dim ln_aktDelka As Integer = (mo_palivomerPodklad.Width - 2 * lo_velikostPismena.Width) \ 8

        ' Centers the scale: with the numbers above, x0 = 100 - 88 = 12 and x100 = 12 + 176 = 188.
        mn_x0 = mo_palivomerPodklad.Width \ 2 - 4 * ln_aktDelka
        mn_x100 = mn_x0 + 8 * ln_aktDelka
        ' Long ticks start below one letter height, leaving the top row for the labels.
        mn_y0 = lo_velikostPismena.Height
        mn_y100 = mo_palivomerPodklad.Height
        mn_y50 = mn_y0 + (mn_y100 - mn_y0) \ 2

        ' Below 0.01 no scale is drawn; the message is centered in the area between x0 and x100.
        If Me.Kapacita < 0.01 Then
            Dim lc_text As String = Lang.Text(19828, "není nastavena kapacita nádrže")
            Dim lo_fo As New Font(Me.lblJednotky.Font(), FontStyle.Italic)
            Dim lo_velikostText As Size = lo_gr.MeasureString(lc_text, lo_fo).ToSize
            lo_gr.DrawString(lc_text, lo_fo, mo_grayBrush, CType(mn_x0 + (mn_x100 - mn_x0 - lo_velikostText.Width) \ 2, Single), CType((mn_y100 - lo_velikostText.Height) \ 2, Single))
            lo_fo.Dispose()
        Else
            Dim ln_x As Integer
            ln_x = mn_x0
            ' Nine ticks at steps of ln_aktDelka: even ticks are full height and carry the labels
            ' 0, 1/4, 1/2, 3/4 and F, centered on the tick. Odd ticks run only from the middle
            ' down.
            For ln_pom As Integer = 0 To 8
                Select Case ln_pom
                    Case 0
                        lo_gr.DrawString("0", lblPodkladPismo.Font, mo_grayBrush, ln_x - lo_gr.MeasureString("0", lblPodkladPismo.Font).ToSize.Width \ 2, 0)
                    Case 2
                        lo_gr.DrawString("1/4", lblPodkladPismo.Font, mo_grayBrush, ln_x - lo_gr.MeasureString("1/4", lblPodkladPismo.Font).ToSize.Width \ 2, 0)
                    Case 4
                        lo_gr.DrawString("1/2", lblPodkladPismo.Font, mo_grayBrush, ln_x - lo_gr.MeasureString("1/2", lblPodkladPismo.Font).ToSize.Width \ 2, 0)
                    Case 6
                        lo_gr.DrawString("3/4", lblPodkladPismo.Font, mo_grayBrush, ln_x - lo_gr.MeasureString("3/4", lblPodkladPismo.Font).ToSize.Width \ 2, 0)
                    Case 8
                        lo_gr.DrawString("F", lblPodkladPismo.Font, mo_grayBrush, ln_x - lo_gr.MeasureString("F", lblPodkladPismo.Font).ToSize.Width \ 2, 0)
                End Select
                If ln_pom Mod 2 = 0 Then
                    lo_gr.DrawLine(mo_grayPen, ln_x, mn_y0, ln_x, mn_y100)
                Else
                    lo_gr.DrawLine(mo_grayPen, ln_x, mn_y50, ln_x, mn_y100)
                End If
                ln_x = ln_x + ln_aktDelka
            Next
        End If
        lo_gr.Dispose()

        'Vykreslení doopravdického palivomeru
        PalivomerPaint()
    End Sub

    ''' <summary>
    ''' Draws the gauge on the panel at once, outside Paint. Disposing the panel's Graphics flushes
    ''' it; under Mono nothing shows before that.
    ''' </summary>
    Private Sub PalivomerPaint()
        Using lo_grPanel As Graphics = pnlPalivomer.CreateGraphics
            ' Hands the panel's Graphics to the overload below.
            PalivomerPaint(lo_grPanel)
        End Using
    End Sub

    Private Sub PalivomerPaint(ByVal fo_gr As Graphics)
        ' The frame bitmap follows the panel size just as the scale bitmap does, so the copy
        ' covers the whole panel.
        If mo_palivomer Is Nothing OrElse mo_palivomer.Width <> pnlPalivomer.Width OrElse mo_palivomer.Height <> pnlPalivomer.Height Then
            'Kreslící plátno
            If mo_palivomer IsNot Nothing Then mo_palivomer.Dispose()
            mo_palivomer = New Bitmap(pnlPalivomer.Width, pnlPalivomer.Height, Imaging.PixelFormat.Format24bppRgb)
        End If
        Dim lo_gr As Graphics = Graphics.FromImage(mo_palivomer)

        'Vykreslení ukazatele
        If Not mo_palivomerPodklad Is Nothing Then
            ' Each frame starts from a fresh copy of the scale, which erases the previous
            ' indicator.
            lo_gr.DrawImage(mo_palivomerPodklad, 0, 0)
            Dim ln_x As Integer = XDleStav()
            If ln_x <> -1 Then
                Dim lo_pen As Pen
                ' Highlight color when enabled and gray when disabled, matching the background
                ' colors.
                If Me.Enabled Then lo_pen = mo_stavPen Else lo_pen = mo_grayPen
                lo_gr.DrawLine(lo_pen, ln_x - 2, mn_y0 + 2, ln_x - 2, mn_y100)
                lo_gr.DrawLine(lo_pen, ln_x - 1, mn_y0 + 1, ln_x - 1, mn_y100)
                lo_gr.DrawLine(lo_pen, ln_x, mn_y0, ln_x, mn_y100)
                lo_gr.DrawLine(lo_pen, ln_x + 1, mn_y0 + 1, ln_x + 1, mn_y100)
                lo_gr.DrawLine(lo_pen, ln_x + 2, mn_y0 + 2, ln_x + 2, mn_y100)
            End If
        End If
        lo_gr.Dispose()

        'Převzeti nakreslené grafiky z pozadí
        fo_gr.DrawImage(mo_palivomer, 0, 0)
    End Sub

    Private Sub pnlPalivomer_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlPalivomer.MouseDown
        If Not Me.Enabled Then Return
        Dim ln_x As Integer = XDleStav()
        ' When no indicator is shown (empty value or no capacity), the press starts no drag.
        If ln_x = -1 Then Return

        ' The value jumps to the clicked position at once, wherever the click lands on the scale.
        StavFloat = StavDleX(e.X)
        ml_drag = True
    End Sub

    Private Sub pnlPalivomer_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlPalivomer.MouseMove
        If Not Me.Enabled Then Return
        If ml_drag Then
            StavFloat = StavDleX(e.X)
            ' During a drag the value follows the pointer even outside the scale, clamped by
            ' StavDleX.
            pnlPalivomer.Cursor = Cursors.VSplit
            Return
        End If

        Dim ln_x As Integer = XDleStav()
        ' When not dragging, the split cursor appears within 2 px of the indicator as a hint that
        ' it can be dragged.
        If ln_x <> -1 AndAlso Math.Abs(e.X - ln_x) < 3 Then
            pnlPalivomer.Cursor = Cursors.VSplit
        Else
            pnlPalivomer.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub pnlPalivomer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlPalivomer.MouseUp
        If ml_drag Then
            ml_drag = False
        Else
            ' A release that did not end a drag, for instance after MouseDown returned early,
            ' still sets the value at the pointer.
            StavFloat = StavDleX(e.X)
        End If
    End Sub

    Private Sub pnlPalivomer_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlPalivomer.Paint
        PalivomerPaint(e.Graphics)
    End Sub

    Private Sub pnlPalivomer_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlPalivomer.Resize
        ' New panel size means new geometry, so the scale and indicator are rebuilt.
        PalivomerPodkladRepaint()
    End Sub

    Private Sub imgUp_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles imgUp.Paint
        ' Draws the arrow vertically centered for an 8-pixel-high image, 2 px from the left.
        imlSipky.Draw(e.Graphics, 2, (imgUp.Height - 8) \ 2, mn_NahoruImageIndex)
    End Sub

    Private Sub imgUp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgUp.MouseEnter
        If Me.Enabled Then
            ' Up arrow images: 0 normal, 2 hover, 1 pressed.
            mn_NahoruImageIndex = 2
            imgUp.Refresh()
        End If
    End Sub

    Private Sub imgUp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgUp.MouseLeave
        If Me.Enabled Then
            mn_NahoruImageIndex = 0
            imgUp.Refresh()
        End If
    End Sub

    Private Sub imgUp_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgUp.MouseDown
        If Me.Enabled Then
            mn_NahoruImageIndex = 1
            imgUp.Refresh()

            If txtStav.Text = "" Then
                ' From empty the value starts at one step; otherwise one step is added at once,
                ' before any repeat.
                StavFloat = mn_krok
            Else
                StavFloat = StavFloat + mn_krok
            End If

            mn_prirustek = mn_krok
            ' The first five timer ticks only count down, giving a delay before auto-repeat.
            mn_cas = 5
            tmrUpDown.Enabled = True

            ' Moves focus to the text box so the new value is selected by txtStav_Enter.
            txtStav.Select()
        End If
    End Sub

    Private Sub imgUp_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgUp.MouseUp
        If Me.Enabled Then
            ' The pointer is still over the arrow on release, so the hover image is shown again.
            mn_NahoruImageIndex = 2
            imgUp.Refresh()

            mn_prirustek = 0
            ' Stops the repeat; zeroing the increment also makes a pending tick a no-op.
            tmrUpDown.Enabled = False
        End If
    End Sub

    Private Sub imgDown_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles imgDown.Paint
        imlSipky.Draw(e.Graphics, 2, (imgDown.Height - 8) \ 2, mn_DoluImageIndex)
    End Sub

    Private Sub imgDown_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgDown.MouseEnter
        If Me.Enabled Then
            ' Down arrow images: 4 normal, 6 hover, 5 pressed.
            mn_DoluImageIndex = 6
            imgDown.Refresh()
        End If
    End Sub

    Private Sub imgDown_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgDown.MouseLeave
        If Me.Enabled Then
            mn_DoluImageIndex = 4
            imgDown.Refresh()
        End If
    End Sub

    Private Sub imgDown_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgDown.MouseDown
        If Me.Enabled Then
            mn_DoluImageIndex = 5
            imgDown.Refresh()

            If txtStav.Text = "" Then
                ' Mirrors the up arrow, starting from minus one step when empty.
                StavFloat = -mn_krok
            Else
                StavFloat = StavFloat - mn_krok
            End If

            ' Negative increment, so the same timer counts down while the arrow is held.
            mn_prirustek = -mn_krok
            mn_cas = 5
            tmrUpDown.Enabled = True

            txtStav.Select()
        End If
    End Sub

    Private Sub imgDown_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgDown.MouseUp
        If Me.Enabled Then
            mn_DoluImageIndex = 6
            imgDown.Refresh()

            mn_prirustek = 0
            tmrUpDown.Enabled = False
        End If
    End Sub

    Private Sub tmrUpDown_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrUpDown.Tick
        ' During the initial delay ticks are only counted; after it each tick applies the held
        ' arrow's increment until MouseUp clears it.
        If mn_cas > 0 Then
            mn_cas -= 1
        Else
            If mn_prirustek <> 0 Then StavFloat += mn_prirustek
        End If
    End Sub

End Class
