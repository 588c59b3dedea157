' A pop-up clock face for editing the time held by a CasTextBox. It paints a 60-division dial with
' an hour hand and a minute hand, centred at (64,64) in picHodiny. The user can drag either hand,
' or pick one of two radio buttons that move the time by 12 hours. Every edit is written straight
' to ParentControl.Cas and followed by ZmenaCasu, which repaints the dial and re-syncs the radio
' buttons and mn_poledne from the new hour. MouseDown chooses the grabbed hand, MouseMove edits
' the time and uses the previous division to spot a pass over 12 o'clock, and MouseUp ends the
' drag.
Option Explicit On

Imports TeldalinLNG

Public Class frmCasComboBox

    ''' <summary>
    ''' Dial geometry in pixels around (64,64): Puntiky is the radius of the dots, VelkaRuc and
    ''' MalaRuc are the minute and hour hand lengths and also their grab radii, KonecRuc is the tail
    ''' behind the centre, SirkaVelka and SirkaMala are half-widths, Tolerance is how many divisions
    ''' a click may miss a hand by, and Stin is the shadow offset.
    ''' </summary>
    Private Const Puntiky As Short = 55
    Private Const VelkaRuc As Short = 50
    Private Const MalaRuc As Short = 35
    Private Const KonecRuc As Short = 7
    Private Const SirkaVelka As Short = 1
    Private Const SirkaMala As Short = 2
    Private Const Tolerance As Short = 3
    Private Const Stin As Short = 2

    Private MinX, MinY, Sirka, Vyska As Short

    ''' <summary>
    ''' 0 when the hour is below 12, 1 otherwise; set from Hodin by UrciPoledne and flipped while
    ''' the hour hand is dragged past 12.
    ''' </summary>
    Private mn_poledne As Integer
    ''' <summary>
    ''' The hand being dragged: 0 for none, 1 for the hour hand, 2 for the minute hand; set on
    ''' MouseDown and cleared on MouseUp.
    ''' </summary>
    Private mn_posun As Integer
    ''' <summary>
    ''' The dragged hand's division (0–59) at the previous mouse event; comparing it with the
    ''' current division shows a crossing of 12 o'clock.
    ''' </summary>
    Private mn_drive As Double
    ''' <summary>
    ''' True while UrciPoledne sets the radio buttons, so PrvniRadio_Click ignores those changes and
    ''' does not shift the time.
    ''' </summary>
    Private ml_zmena As Boolean
    Private ParentControl As CasTextBox

    Public Sub New(ByVal fo_control As CasTextBox)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        PrvniRadio.Text = Lang.Text(2962, "Před polednem")
        DruhyRadio.Text = Lang.Text(2963, "Po poledni")
        CloseButton.Text = Lang.Text(6, "OK")
        Me.Text = Lang.Text(2964, "Hodiny")

        Skinovani.AplikujSkin(Me, "")

        ml_zmena = False

        ParentControl = fo_control

        ' Doba only picks labels for a duration instead of a time of day; the buttons act the same
        ' either way.
        If ParentControl.Doba Then
            PrvniRadio.Text = Lang.Text(2965, "méně než 12 hodin")
            DruhyRadio.Text = Lang.Text(2966, "více než 12 hodin")
        Else
            PrvniRadio.Text = Lang.Text(2967, "před polednem")
            DruhyRadio.Text = Lang.Text(2968, "po poledni")
        End If

        ZmenaCasu()
    End Sub

    ''' <summary>
    ''' Must follow every write to ParentControl.Cas: Refresh repaints the hands at once, and
    ''' UrciPoledne brings the radio buttons and mn_poledne back in line with the new hour.
    ''' </summary>
    Sub ZmenaCasu()
        picHodiny.Refresh()
        UrciPoledne()
    End Sub

    Private Sub UrciPoledne()
        ml_zmena = True
        If ParentControl.Hodin < 12 Then
            Me.PrvniRadio.Checked = True
            mn_poledne = 0
        Else
            Me.DruhyRadio.Checked = True
            mn_poledne = 1
        End If
        ml_zmena = False
    End Sub

    Private Function OdStredu(ByVal fn_x As Integer, ByVal fn_y As Integer) As Integer
        OdStredu = Convert.ToInt32(Math.Sqrt(fn_x * fn_x + fn_y * fn_y))
    End Function

    ''' <summary>
    ''' Turns an offset from the centre (x right, y down) into a clockwise dial division, with 0 at
    ''' 12 o'clock. The angle to the horizontal maps to 0–15 (plus 0.5), and the quadrant places it
    ''' around 15 (3 o'clock) or 45 (9 o'clock). Example: (-10,-10) gives π/4, then 7.5+0.5 = 8, and
    ''' since it is upper-left, 45+8 = 53.
    ''' </summary>
    Private Function Dilek(ByVal fn_x As Integer, ByVal fn_y As Integer) As Double
        Dim ln_posun, ln_dilek As Double
        If fn_x = 0 Then
            ln_posun = Math.PI / 2
        Else
            ln_posun = Math.Atan(Math.Abs(fn_y / fn_x))
        End If
        ln_dilek = 30 * ln_posun / Math.PI + 0.5
        If ln_dilek > 15 Then
            ln_dilek = 15
        ElseIf ln_dilek < 0 Then
            ln_dilek = 0
        End If
        If fn_x > 0 Then
            If fn_y > 0 Then
                ln_dilek = 15 + ln_dilek
            ElseIf fn_y < 0 Then
                ln_dilek = 15 - ln_dilek
            Else
                ln_dilek = 15
            End If
        ElseIf fn_x < 0 Then
            If fn_y > 0 Then
                ln_dilek = 45 - ln_dilek
            ElseIf fn_y < 0 Then
                ln_dilek = 45 + ln_dilek
            Else
                ln_dilek = 45
            End If
        Else
            ' On the vertical axis the computed angle is ignored: straight down is 30, and
            ' straight up or the centre itself is 0.
            If fn_y > 0 Then
                ln_dilek = 30
            ElseIf fn_y < 0 Then
                ln_dilek = 0
            Else
                ln_dilek = 0
            End If
        End If
        ' Just left of the top, (-1,-50) gives 15.3, clamped to 15, then 45+15 = 60, which becomes
        ' 59 here.
        If ln_dilek > 59 Then
            ln_dilek = 59
        ElseIf ln_dilek < 0 Then
            ln_dilek = 0
        End If
        Return ln_dilek
    End Function

    ''' <summary>
    ''' Matches divisions less than Tolerance apart, also across the 59/0 seam: 59 and 1 differ by
    ''' 58, and 60-58 = 2 &lt; 3, so they match; 58 and 1 do not.
    ''' </summary>
    Private Function JeNaDilku(ByVal fn_dilek1 As Double, ByVal fn_dilek2 As Double) As Boolean
        If Math.Abs(fn_dilek1 - fn_dilek2) < Tolerance Then
            Return True
        ElseIf Math.Abs(Math.Abs(fn_dilek1 - fn_dilek2) - 60) < Tolerance Then
            Return True
        End If
        Return False
    End Function

    Private Sub picHodiny_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picHodiny.Paint
        Dim ln_alfa As Double
        Dim ln_bod As Integer
        Dim ln_cyklus As Double
        Dim ln_minuty As Double
        Dim ln_rozdil As Double
        Dim ln_x, ln_y, ln_xa, ln_ya As Integer
        Dim po1, po2, po3, po4, to1, to2, to3, to4 As Point
        Dim p(3) As Point

        ln_alfa = 0
        ' Dots start at 3 o'clock (angle 0) and step 6° clockwise, because y grows downward; every
        ' fifth one, starting with the first, is a larger hour mark.
        For ln_bod = 0 To 59
            ln_x = Convert.ToInt32(Math.Cos(ln_alfa) * Puntiky + 64)
            ln_y = Convert.ToInt32(Math.Sin(ln_alfa) * Puntiky + 64)
            If ln_bod Mod 5 = 0 Then
                e.Graphics.FillRectangle(Skinovani.Stetec("SystemColors.Highlight", False, False), ln_x - 2, ln_y - 2, 4, 4)
            Else
                e.Graphics.FillRectangle(Skinovani.Stetec("SystemColors.ControlDark", False, False), ln_x - 1, ln_y - 1, 2, 2)
            End If
            ln_alfa += Math.PI / 30
        Next

        ' Angles count from 3 o'clock, hence minus 15 minutes; whole hours add multiples of 2π.
        ' Example 0:05: -10+60 = 50, and 50·π/30 = 300°, which points at 1 o'clock.
        ln_minuty = ParentControl.Hodin * 60 + ParentControl.Minut - 15
        If ln_minuty < 0 Then
            ln_minuty += 60
        End If
        ln_cyklus = ln_minuty * Math.PI / 30
        ' The hour hand moves smoothly with the minutes and is shifted 3 hours back to start from
        ' 3 o'clock: 4:30 gives 1.5, times π/6 = 45° below horizontal.
        ln_rozdil = (ParentControl.Hodin Mod 12) + ParentControl.Minut / 60 - 3
        If ln_rozdil < 0 Then
            ln_rozdil += 12
        End If
        ln_alfa = ln_rozdil * Math.PI / 6

        ' Each hand is a quadrilateral: a tip out from the centre and a tail KonecRuc behind it,
        ' both widened sideways along the perpendicular, for which ln_bod and ln_minuty are
        ' reused. All points carry the Stin offset, so this first pass is the shadow.
        ln_x = Convert.ToInt32(Math.Cos(ln_cyklus) * VelkaRuc)
        ln_y = Convert.ToInt32(Math.Sin(ln_cyklus) * VelkaRuc)
        ln_xa = Convert.ToInt32(-Math.Cos(ln_cyklus) * KonecRuc)
        ln_ya = Convert.ToInt32(-Math.Sin(ln_cyklus) * KonecRuc)
        ln_bod = Convert.ToInt32(Math.Cos(ln_cyklus + Math.PI / 2) * SirkaVelka)
        ln_minuty = Convert.ToInt32(Math.Sin(ln_cyklus + Math.PI / 2) * SirkaVelka)
        po1.X = ln_x + ln_bod + 64 + Stin
        po1.Y = ln_y + ln_minuty + 64 + Stin
        po2.X = ln_x - ln_bod + 64 + Stin
        po2.Y = ln_y - ln_minuty + 64 + Stin
        po3.X = ln_xa - ln_bod + 64 + Stin
        po3.Y = ln_ya - ln_minuty + 64 + Stin
        po4.X = ln_xa + ln_bod + 64 + Stin
        po4.Y = ln_ya + ln_minuty + 64 + Stin

        ln_x = Convert.ToInt32(Math.Cos(ln_alfa) * MalaRuc)
        ln_y = Convert.ToInt32(Math.Sin(ln_alfa) * MalaRuc)
        ln_xa = Convert.ToInt32(-Math.Cos(ln_alfa) * KonecRuc)
        ln_ya = Convert.ToInt32(-Math.Sin(ln_alfa) * KonecRuc)
        ln_bod = Convert.ToInt32(Math.Cos(ln_alfa + Math.PI / 2) * SirkaMala)
        ln_minuty = Convert.ToInt32(Math.Sin(ln_alfa + Math.PI / 2) * SirkaMala)
        to1.X = ln_x + ln_bod + 64 + Stin
        to1.Y = ln_y + ln_minuty + 64 + Stin
        to2.X = ln_x - ln_bod + 64 + Stin
        to2.Y = ln_y - ln_minuty + 64 + Stin
        to3.X = ln_xa - ln_bod + 64 + Stin
        to3.Y = ln_ya - ln_minuty + 64 + Stin
        to4.X = ln_xa + ln_bod + 64 + Stin
        to4.Y = ln_ya + ln_minuty + 64 + Stin

        p(0) = po1
        p(1) = po2
        p(2) = po3
        p(3) = po4
        e.Graphics.FillPolygon(Skinovani.Stetec("SystemColors.ControlDark", False, False), p)
        p(0) = to1
        p(1) = to2
        p(2) = to3
        p(3) = to4
        e.Graphics.FillPolygon(Skinovani.Stetec("SystemColors.ControlDark", False, False), p)

        ' Moving back by 2 cancels the Stin offset while Stin is 2, so the highlighted hands sit
        ' on the centre above their shadows.
        po1.X -= 2
        po1.Y -= 2
        po2.X -= 2
        po2.Y -= 2
        po3.X -= 2
        po3.Y -= 2
        po4.X -= 2
        po4.Y -= 2
        to1.X -= 2
        to1.Y -= 2
        to2.X -= 2
        to2.Y -= 2
        to3.X -= 2
        to3.Y -= 2
        to4.X -= 2
        to4.Y -= 2

        p(0) = po1
        p(1) = po2
        p(2) = po3
        p(3) = po4
        e.Graphics.FillPolygon(Skinovani.Stetec("SystemColors.Highlight", False, False), p)
        p(0) = to1
        p(1) = to2
        p(2) = to3
        p(3) = to4
        e.Graphics.FillPolygon(Skinovani.Stetec("SystemColors.Highlight", False, False), p)

    End Sub

    ''' <summary>
    ''' Handles both buttons. The time moves by 12 hours only when the checked button disagrees with
    ''' mn_poledne, so re-clicking the checked button does nothing.
    ''' </summary>
    Private Sub PrvniRadio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrvniRadio.Click, DruhyRadio.Click
        If ml_zmena Then Exit Sub
        If PrvniRadio.Checked = True And mn_poledne = 1 Then
            mn_poledne = 0
            ParentControl.Cas = ParentControl.Cas.AddHours(-12)
            ZmenaCasu()
        ElseIf DruhyRadio.Checked = True And mn_poledne = 0 Then
            mn_poledne = 1
            ParentControl.Cas = ParentControl.Cas.AddHours(12)
            ZmenaCasu()
        End If
    End Sub

    Private Sub picHodiny_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picHodiny.MouseDown
        Dim ln_dilek As Double = Dilek(e.X - 64, e.Y - 64)
        Dim ln_vzdalenost As Double = OdStredu(e.X - 64, e.Y - 64)
        ' The hour hand is tested first, so it wins where both hands are in reach. Its division is
        ' hours×5 plus the minute fraction; for example, 4:30 is 22.5.
        If ln_vzdalenost < MalaRuc And JeNaDilku((ParentControl.Hodin Mod 12 + ParentControl.Minut / 60) * 5, ln_dilek) Then
            mn_posun = 1
            mn_drive = ((Hour(ParentControl.Cas) Mod 12) + Minute(ParentControl.Cas) / 60) * 5
        ElseIf ln_vzdalenost < VelkaRuc And JeNaDilku(ParentControl.Minut, ln_dilek) Then
            mn_posun = 2
            mn_drive = ParentControl.Minut
        Else
            mn_posun = 0
        End If
    End Sub

    Private Sub picHodiny_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picHodiny.MouseMove
        Dim ln_dilek As Double = Dilek(e.X - 64, e.Y - 64)
        Dim ln_vzdalenost As Double = OdStredu(e.X - 64, e.Y - 64)
        Dim ln_hodiny, ln_minuty As Integer
        ' With no drag in progress, only the cursor changes, using the same hit tests as
        ' MouseDown.
        If mn_posun = 0 Then
            If ln_vzdalenost < MalaRuc And JeNaDilku((ParentControl.Hodin Mod 12 + ParentControl.Minut / 60) * 5, ln_dilek) Then
                picHodiny.Cursor = Cursors.Hand
            ElseIf ln_vzdalenost < VelkaRuc And JeNaDilku(ParentControl.Minut, ln_dilek) Then
                picHodiny.Cursor = Cursors.Hand
            Else
                picHodiny.Cursor = Cursors.Default
            End If
        ElseIf mn_posun = 1 Then
            picHodiny.Cursor = Cursors.Hand
            ' Moving between the top-left sector (>45) and the top-right sector (<15) means the
            ' hand passed 12, so the half of the day flips.
            If ln_dilek < 15 And mn_drive > 45 Or ln_dilek > 45 And mn_drive < 15 Then
                mn_poledne = 1 - mn_poledne
            End If
            ' The rounded division gives the hour at five divisions per hour: division 22 gives
            ' hour 4, or 16 in the second half.
            ln_hodiny = mn_poledne * 12 + Convert.ToInt32(ln_dilek) \ 5
            ln_minuty = Convert.ToInt32(ln_dilek)
            ' The leftover part of the division sets the minutes in 12-minute steps, rounded to 5:
            ' 22 leaves 2, giving 24, then 25. An exact multiple of 5 leaves 5, and 60 is reset to
            ' 0.
            Do While ln_minuty > 5
                ln_minuty -= 5
            Loop
            ln_minuty = Int(ln_minuty * 12)
            If ln_minuty > 59 Then
                ln_minuty = 0
            End If
            ln_minuty = ((ln_minuty + 2) \ 5) * 5
            ' Reaching 0:00 when the previous division was above 30 passes hour 24 instead of 0 to
            ' TimeSerial.
            If ln_hodiny = 0 And ln_minuty = 0 And mn_drive > 30 Then
                ln_hodiny = 24
            End If
            ParentControl.Cas = TimeSerial(ln_hodiny, ln_minuty, 0)
            ZmenaCasu()
            mn_drive = ln_dilek
        Else
            picHodiny.Cursor = Cursors.Hand
            ' The rounded division is the minute itself. The hour changes only when the hand
            ' crosses 12: clockwise adds one (23 wraps to 0), and counter-clockwise subtracts one
            ' (0 wraps to 23).
            ln_minuty = Convert.ToInt32(ln_dilek)
            If ParentControl.Minut <> ln_minuty Then
                ln_hodiny = Hour(ParentControl.Cas)
                If ln_dilek < 15 And mn_drive > 45 Then
                    ln_hodiny += 1
                    If ln_hodiny > 23 Then
                        ln_hodiny = 0
                    End If
                ElseIf ln_dilek > 45 And mn_drive < 15 Then
                    ln_hodiny -= 1
                    If ln_hodiny < 0 Then
                        ln_hodiny = 23
                    End If
                End If
                ln_minuty = Convert.ToInt32(ln_dilek)
                If ln_hodiny = 0 And ln_minuty = 0 And mn_drive > 30 Then
                    ln_hodiny = 24
                End If
                ParentControl.Cas = TimeSerial(ln_hodiny, ln_minuty, 0)
                ZmenaCasu()
            End If
            ' Updated even when the minute is unchanged, so the next crossing test uses the latest
            ' position.
            mn_drive = ln_dilek
        End If
    End Sub

    Private Sub picHodiny_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picHodiny.MouseUp
        mn_posun = 0
    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any click outside the form closes it; the time has already been written to the control.
    ''' </summary>
    Private Sub frmCasComboBox_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Me.Close()
    End Sub

End Class
