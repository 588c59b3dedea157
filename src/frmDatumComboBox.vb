' Shows a one-month calendar popup for a DatumTextBox and writes the clicked day back to that
' control's Datum. The constructor takes the starting month and year from the parent and draws the
' grid through ZobrazMesic. The arrow images step the month through ZmenaMesice, and a held arrow
' keeps stepping through the timer. ZobrazMesic refills the Tag-numbered day labels in picKalendar
' after every change. A click on a filled day sets the parent date, raises DatumVybrano and closes
' the form.
Imports TeldalinLNG

Friend Class frmDatumComboBox
    Inherits System.Windows.Forms.Form

    Public Event DatumVybrano()

    ''' <summary>
    ''' Source of the initial month and year, of any fixed year, and of the date marked in red; a
    ''' chosen day is written back to it.
    ''' </summary>
    Private ParentControl As DatumTextBox
    Private mn_mesic As Integer
    Private mn_rok As Integer

    ''' <summary>
    ''' Image-list indices for the arrows: the minus arrow uses 0 for normal, 1 for pressed and 2
    ''' for hover, and the plus arrow uses 3, 4 and 5 in the same roles.
    ''' </summary>
    Private mn_minusImageIndex As Integer
    Private mn_plusImageIndex As Integer

    ''' <summary>
    ''' Month step repeated by the timer while an arrow is held: -1, 1, or 0 for none.
    ''' </summary>
    Private mn_prirustek As Short
    ''' <summary>
    ''' Timer ticks left before auto-repeat begins, so a short click moves exactly one month.
    ''' </summary>
    Private mn_cas As Short

    Public Sub New(ByVal fo_control As DatumTextBox)
        MyBase.New()
        InitializeComponent()
        ' Each weekday header shows the upper-cased first letter of the localized day name, with
        ' Monday in lblPopis0 to match the Monday-first grid.
        lblPopis6.Text = Lang.Text(3451, "neděle").Substring(0, 1).ToUpper
        lblPopis5.Text = Lang.Text(3452, "sobota").Substring(0, 1).ToUpper
        lblPopis4.Text = Lang.Text(3453, "pátek").Substring(0, 1).ToUpper
        lblPopis3.Text = Lang.Text(3454, "čtvrtek").Substring(0, 1).ToUpper
        lblPopis2.Text = Lang.Text(3455, "středa").Substring(0, 1).ToUpper
        lblPopis1.Text = Lang.Text(3456, "úterý").Substring(0, 1).ToUpper
        lblPopis0.Text = Lang.Text(3457, "pondělí").Substring(0, 1).ToUpper
        Me.Text = Lang.Text(1840, "Kalendář")
        Skinovani.AplikujSkin(Me, "")

        mn_minusImageIndex = 0
        mn_plusImageIndex = 3
        mn_prirustek = 0
        mn_cas = 0

        ParentControl = fo_control
        mn_mesic = ParentControl.Mesic
        ' A positive PevnyRok pins the year, and ZmenaMesice keeps it pinned when the user pages
        ' months.
        If ParentControl.PevnyRok > 0 Then
            mn_rok = ParentControl.PevnyRok
        Else
            mn_rok = ParentControl.Rok
        End If

        ' A zero year or month from the parent falls back to today's year or month, so the grid
        ' always has a valid month to draw.
        If mn_rok = 0 Then mn_rok = Now.Year
        If mn_mesic = 0 Then mn_mesic = Now.Month

        ZobrazMesic()
    End Sub

    ''' <summary>
    ''' Steps back one month at once, then arms the timer with a delay of 5 ticks before repeating.
    ''' </summary>
    Private Sub imgMinus_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMinus.MouseDown
        mn_minusImageIndex = 1
        imgMinus.Refresh()
        ZmenaMesice(-1)
        mn_prirustek = -1
        mn_cas = 5
        tmrMinusPlus.Enabled = True
    End Sub

    ''' <summary>
    ''' Releasing the arrow stops the repeat and shows the hover image, since the pointer is still
    ''' over it.
    ''' </summary>
    Private Sub imgMinus_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgMinus.MouseUp
        mn_minusImageIndex = 2
        imgMinus.Refresh()
        mn_prirustek = 0
        tmrMinusPlus.Enabled = False
    End Sub

    Private Sub imgPlus_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgPlus.MouseDown
        mn_plusImageIndex = 4
        imgPlus.Refresh()
        ZmenaMesice(1)
        mn_prirustek = 1
        mn_cas = 5
        tmrMinusPlus.Enabled = True
    End Sub

    Private Sub imgPlus_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgPlus.MouseUp
        mn_plusImageIndex = 5
        imgPlus.Refresh()
        mn_prirustek = 0
        tmrMinusPlus.Enabled = False
    End Sub

    ''' <summary>
    ''' The picture box draws only the image-list entry chosen by the mouse handlers, so each of
    ''' them calls Refresh after changing the index.
    ''' </summary>
    Private Sub imgMinus_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles imgMinus.Paint
        imlSipky.Draw(e.Graphics, 0, 0, mn_minusImageIndex)
    End Sub

    Private Sub imgPlus_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles imgPlus.Paint
        imlSipky.Draw(e.Graphics, 0, 0, mn_plusImageIndex)
    End Sub

    Private Sub imgMinus_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgMinus.MouseEnter
        mn_minusImageIndex = 2
        imgMinus.Refresh()
    End Sub

    Private Sub imgMinus_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgMinus.MouseLeave
        mn_minusImageIndex = 0
        imgMinus.Refresh()
    End Sub

    Private Sub imgPlus_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgPlus.MouseEnter
        mn_plusImageIndex = 5
        imgPlus.Refresh()
    End Sub

    Private Sub imgPlus_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgPlus.MouseLeave
        mn_plusImageIndex = 3
        imgPlus.Refresh()
    End Sub

    ''' <summary>
    ''' Counts down the start delay first; only after 5 ticks does each further tick move one month
    ''' in the held direction.
    ''' </summary>
    Private Sub tmrMinusPlus_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrMinusPlus.Tick
        If mn_cas > 0 Then
            mn_cas -= 1
        ElseIf mn_prirustek <> 0 Then
            ZmenaMesice(mn_prirustek)
        End If
    End Sub

    Private Sub ZobrazMesic()

        Dim ln_den As Integer
        Dim ln_prazdnych As Integer
        Dim ln_pocetDni As Integer

        Try
            ' The text id is offset by the month number, with the month name in the "MMMM" format
            ' as the default; if this fails, the header falls back to the form "month.year".
            lblMesic.Text = Lang.Text(1267 + mn_mesic, DateSerial(mn_rok, mn_mesic, 1).ToString(Lang.Text(2982, "MMMM"))) & " " & mn_rok
        Catch ex As Exception
            lblMesic.Text = mn_mesic.ToString & "." & mn_rok
        End Try

        ' With Monday as the first day, Weekday returns 1 to 7, so the leading blanks number
        ' Weekday - 1. For example, a month starting on Wednesday gives 3, so there are 2 blanks
        ' and the cell tagged 3 shows day 1.
        ln_den = Weekday(DateSerial(mn_rok, mn_mesic, 1), FirstDayOfWeek.Monday)
        ln_prazdnych = ln_den - 1
        ln_pocetDni = DateTime.DaysInMonth(mn_rok, mn_mesic)

        For Each LO_oldo As Windows.Forms.Control In picKalendar.Controls
            ''zjistim index policka v mesici
            If LO_oldo.Tag IsNot Nothing Then
                Try
                    ' The Tag is the cell's 1-based position in the grid; a control whose Tag does
                    ' not convert becomes 0 and is left untouched.
                    ln_den = Convert.ToInt32(LO_oldo.Tag)
                Catch ex As Exception
                    ln_den = 0
                End Try

                If ln_den <> 0 Then
                    ''je-li mensi nez pocet prazdnych policek
                    If ln_den <= ln_prazdnych Then
                        LO_oldo.Text = ""
                        LO_oldo.ForeColor = Skinovani.Barva("SystemColors.WindowText", False, False)
                    ElseIf ln_den <= (ln_prazdnych + ln_pocetDni) Then
                        LO_oldo.Text = (ln_den - ln_prazdnych).ToString
                        ''je vybrany den ?
                        If DateDiff(DateInterval.Day, ParentControl.Datum, DateSerial(mn_rok, mn_mesic, ln_den - ln_prazdnych)) = 0 Then
                            LO_oldo.ForeColor = Color.Red
                        Else
                            LO_oldo.ForeColor = Skinovani.Barva("SystemColors.WindowText", False, False)
                        End If
                    Else
                        LO_oldo.Text = ""
                        LO_oldo.ForeColor = Skinovani.Barva("SystemColors.WindowText", False, False)
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Any value other than 1 steps backward, with wrap-around in both directions (December +1
    ''' gives January of the next year).
    ''' </summary>
    Private Sub ZmenaMesice(ByRef fn_zmena As Short)
        '''probehne zmena zobraziveho mesice
        If fn_zmena = 1 Then
            mn_mesic += 1
            If mn_mesic = 13 Then
                mn_mesic = 1
                mn_rok += 1
            End If
        Else
            mn_mesic -= 1
            If mn_mesic = 0 Then
                mn_mesic = 12
                mn_rok -= 1
            End If
        End If

        ' With a fixed year, the year change from the wrap is undone. For example, December plus 1
        ' becomes January of the same pinned year, so paging cycles within that year.
        If ParentControl IsNot Nothing Then
            If ParentControl.PevnyRok > 0 Then mn_rok = ParentControl.PevnyRok
        End If

        ZobrazMesic()
    End Sub

    Private Sub lblDen1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDen1.MouseEnter, _
       lblDen2.MouseEnter, lblDen3.MouseEnter, lblDen4.MouseEnter, lblDen5.MouseEnter, lblDen6.MouseEnter, _
       lblDen7.MouseEnter, lblDen8.MouseEnter, lblDen9.MouseEnter, lblDen10.MouseEnter, lblDen11.MouseEnter, _
       lblDen12.MouseEnter, lblDen13.MouseEnter, lblDen14.MouseEnter, lblDen15.MouseEnter, lblDen16.MouseEnter, _
       lblDen17.MouseEnter, lblDen18.MouseEnter, lblDen19.MouseEnter, lblDen20.MouseEnter, lblDen21.MouseEnter, _
       lblDen22.MouseEnter, lblDen23.MouseEnter, lblDen24.MouseEnter, lblDen25.MouseEnter, lblDen26.MouseEnter, _
       lblDen27.MouseEnter, lblDen28.MouseEnter, lblDen29.MouseEnter, lblDen30.MouseEnter, lblDen31.MouseEnter, _
       lblDen32.MouseEnter, lblDen33.MouseEnter, lblDen34.MouseEnter, lblDen35.MouseEnter, lblDen36.MouseEnter, _
       lblDen37.MouseEnter, lblDen38.MouseEnter, lblDen39.MouseEnter, lblDen40.MouseEnter, lblDen41.MouseEnter, _
       lblDen42.MouseEnter

        Dim lo_label As Label

        lo_label = CType(sender, Label)
        ' Bolds the hovered cell; only cells that show a day get the hand cursor.
        lo_label.Font = New Font(lo_label.Font, FontStyle.Bold)
        If lo_label.Text <> "" Then
            lo_label.Cursor = Cursors.Hand
        Else
            lo_label.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub lblDen1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDen1.MouseLeave, _
        lblDen2.MouseLeave, lblDen3.MouseLeave, lblDen4.MouseLeave, lblDen5.MouseLeave, lblDen6.MouseLeave, _
        lblDen7.MouseLeave, lblDen8.MouseLeave, lblDen9.MouseLeave, lblDen10.MouseLeave, lblDen11.MouseLeave, _
        lblDen12.MouseLeave, lblDen13.MouseLeave, lblDen14.MouseLeave, lblDen15.MouseLeave, lblDen16.MouseLeave, _
        lblDen17.MouseLeave, lblDen18.MouseLeave, lblDen19.MouseLeave, lblDen20.MouseLeave, lblDen21.MouseLeave, _
        lblDen22.MouseLeave, lblDen23.MouseLeave, lblDen24.MouseLeave, lblDen25.MouseLeave, lblDen26.MouseLeave, _
        lblDen27.MouseLeave, lblDen28.MouseLeave, lblDen29.MouseLeave, lblDen30.MouseLeave, lblDen31.MouseLeave, _
        lblDen32.MouseLeave, lblDen33.MouseLeave, lblDen34.MouseLeave, lblDen35.MouseLeave, lblDen36.MouseLeave, _
        lblDen37.MouseLeave, lblDen38.MouseLeave, lblDen39.MouseLeave, lblDen40.MouseLeave, lblDen41.MouseLeave, _
        lblDen42.MouseLeave

        Dim lo_label As Label

        lo_label = CType(sender, Label)
        lo_label.Font = New Font(lo_label.Font, FontStyle.Regular)
        lo_label.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Only cells that show a day number react. The date is built from the displayed month and
    ''' year, and the form closes with OK only after the event has been raised.
    ''' </summary>
    Private Sub lblDen1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblDen1.MouseDown, _
        lblDen2.MouseDown, lblDen3.MouseDown, lblDen4.MouseDown, lblDen5.MouseDown, lblDen6.MouseDown, _
        lblDen7.MouseDown, lblDen8.MouseDown, lblDen9.MouseDown, lblDen10.MouseDown, lblDen11.MouseDown, _
        lblDen12.MouseDown, lblDen13.MouseDown, lblDen14.MouseDown, lblDen15.MouseDown, lblDen16.MouseDown, _
        lblDen17.MouseDown, lblDen18.MouseDown, lblDen19.MouseDown, lblDen20.MouseDown, lblDen21.MouseDown, _
        lblDen22.MouseDown, lblDen23.MouseDown, lblDen24.MouseDown, lblDen25.MouseDown, lblDen26.MouseDown, _
        lblDen27.MouseDown, lblDen28.MouseDown, lblDen29.MouseDown, lblDen30.MouseDown, lblDen31.MouseDown, _
        lblDen32.MouseDown, lblDen33.MouseDown, lblDen34.MouseDown, lblDen35.MouseDown, lblDen36.MouseDown, _
        lblDen37.MouseDown, lblDen38.MouseDown, lblDen39.MouseDown, lblDen40.MouseDown, lblDen41.MouseDown, _
        lblDen42.MouseDown

        Dim lo_label As Label

        lo_label = CType(sender, Label)
        If lo_label.Text <> "" Then
            Try
                ' If building or assigning the date throws, the exception is caught and ignored,
                ' and the popup stays open without raising the event.
                ParentControl.Datum = DateSerial(mn_rok, mn_mesic, Convert.ToInt32(lo_label.Text))
                RaiseEvent DatumVybrano()
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub frmDatumComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape sets DialogResult to Cancel and leaves the parent's date unchanged.
        If e.KeyCode = Keys.Escape Then Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' The popup closes as soon as it loses activation, for example when the user clicks elsewhere.
    ''' </summary>
    Private Sub frmDatumComboBox_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Me.Close()
    End Sub
End Class
