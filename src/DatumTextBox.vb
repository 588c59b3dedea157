' Implements a date entry control built from three digit-only text boxes, plus a calendar picture
' that opens a calendar form. The typed text is read back through Den, Mesic and Rok. Ok checks it
' by round-tripping through DateSerial, and Datum combines it into a Date. SetForeColor turns the
' boxes red whenever Ok fails. The Datum setter fills the boxes with ml_setText raised, so the
' per-box TextChanged handlers skip focus jumps and events; the setter then raises TextChanged and
' TextChangedWithSender once. A nonzero PevnyRok fixes the year, hides txtRok and makes Rok return
' that value.
Imports TeldalinLNG
Partial Public Class DatumTextBox

    ''' <summary>
    ''' Raised together with TextChangedWithSender after each user edit of a box and after each
    ''' Datum assignment.
    ''' </summary>
    Public Event TextChanged()
    Public Event TextChangedWithSender(ByVal sender As Object)
    ''' <summary>
    ''' Raised when the calendar form raises DatumVybrano, relayed through the private DatumVybrano
    ''' method.
    ''' </summary>
    Public Event ButtonClicked()


    ''' <summary>
    ''' When True, the calendar form is shown modally over the parent form and disposed afterwards;
    ''' when False, it is shown modelessly.
    ''' </summary>
    Public ModalniKalendar As Boolean = False
    ''' <summary>
    ''' Fixed year; 0 means the year is typed into txtRok, any other value is used as the year
    ''' directly.
    ''' </summary>
    Dim mn_rok As Integer
    Dim ml_forGrid As Boolean = False
    ''' <summary>
    ''' Index into imlCalen drawn by imgCalen_Paint: 0 normal, 1 mouse down, 2 hover, 3 disabled.
    ''' </summary>
    Dim mn_CalenImageIndex As Integer

    ''' <summary>
    ''' True only while the Datum setter writes the boxes, so their TextChanged handlers skip focus
    ''' moves and event raising.
    ''' </summary>
    Dim ml_setText As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.Enabled = True

        'Add any initialization after the InitializeComponent() call
        mn_rok = 0
        mn_CalenImageIndex = 0
        ml_setText = False
    End Sub

#Region " Skinovani "
    Public Sub PrepareToGridEdit(ByVal fl_hideborder As Boolean)
        'nesmi se volat nazev Prepare =)) , provede se protoze Prepare pri nastaveni dataSource v gridu
        If fl_hideborder Then Me.txtPodklad.BorderStyle = BorderStyle.None
        Me.BackColor = Skinovani.Barva("SystemColors.Window")
        ml_forGrid = True
    End Sub
    Private Sub DatumTextBox_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged

        Me.SuspendLayout()

        Dim lo_Barva As System.Drawing.Color

        ' Enabled state picks both the calendar image and the background colour shared by
        ' txtPodklad and the two labels.
        If Me.Enabled Then
            mn_CalenImageIndex = 0
            'Stav enabled
            lo_Barva = Skinovani.Barva("SystemColors.Window", True)
        Else
            mn_CalenImageIndex = 3
            lo_Barva = Skinovani.Barva("SystemColors.ButtonFace", True)
        End If

        ' Refresh forces imgCalen_Paint to redraw with the new image index.
        imgCalen.Refresh()
        Me.txtPodklad.BackColor = lo_Barva
        lblDen.BackColor = lo_Barva
        lblMesic.BackColor = lo_Barva

        Me.ResumeLayout()

    End Sub
#End Region
#Region " Properties "
    'Property PevnyRok
    Property PevnyRok() As Integer
        Get
            Return mn_rok
        End Get
        Set(ByVal Value As Integer)
            mn_rok = Value
            ' Zero brings back the typed year. Otherwise the year is shown as label text, so 2024
            ' makes lblMesic read ".2024".
            If mn_rok = 0 Then
                txtRok.Visible = True
                lblMesic.Text = "."
            Else
                txtRok.Visible = False
                lblMesic.Text = "." & mn_rok.ToString
            End If
        End Set
    End Property

    'Den
    ReadOnly Property Den() As Integer

        Get
            ' An empty box counts as 0. Text that Convert.ToInt32 rejects falls out of the Try and
            ' the property returns the Integer default, also 0.
            If txtDen.Text.Length = 0 Then Return 0

            Try
                Return Convert.ToInt32(txtDen.Text)
            Catch ex As Exception
            End Try

        End Get
    End Property
    'Mesic
    ReadOnly Property Mesic() As Integer
        Get
            If txtMesic.Text.Length = 0 Then Return 0

            Try
                Return Convert.ToInt32(txtMesic.Text)
            Catch ex As Exception
            End Try

        End Get
    End Property
    'Rok
    ReadOnly Property Rok() As Integer
        Get
            ' A fixed year wins over whatever txtRok holds.
            If mn_rok <> 0 Then Return mn_rok

            ' Only 4- or 2-digit text is accepted: "2024" gives 2024, "07" gives 2007, while "7"
            ' or "202" give 0.
            If txtRok.Text.Length = 4 Then
                Try
                    Return Convert.ToInt32(txtRok.Text)
                Catch ex As Exception
                End Try
            ElseIf txtRok.Text.Length = 2 Then
                Try    '00 se pouzije jako 2000
                    Return 2000 + Convert.ToInt32(txtRok.Text)
                Catch ex As Exception
                End Try
            End If


            Return 0
        End Get
    End Property
    'OK
    ReadOnly Property Ok() As Boolean
        Get
            ' All boxes empty (year box ignored when the year is fixed) counts as valid, so a
            ' blank date is not shown in red.
            If txtDen.Text.Length = 0 And txtMesic.Text.Length = 0 And (txtRok.Text.Length = 0 Or mn_rok <> 0) Then Return True
            ' A half-filled date is invalid: a missing day or month, or a typed year that is
            ' neither 2 nor 4 digits long.
            If txtDen.Text.Length = 0 Or txtMesic.Text.Length = 0 Or (mn_rok = 0 And (txtRok.Text.Length <> 4 And txtRok.Text.Length <> 2)) Then Return False

            'overeni, zda datum existuje
            'SerialDate normalizuje datumovou serii - 29.2.2000 vrati 1.3.2000
            Try
                Dim ld_pst As Date = DateSerial(Rok, Mesic, Den)
                ' DateSerial rolls overflow into the next month, so 31.4.2023 becomes 1.5.2023;
                ' the day mismatch rejects it. Values DateSerial cannot build land in the Catch.
                If ld_pst.Day = Den And ld_pst.Month = Mesic And ld_pst.Year = Rok Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try


        End Get
    End Property
    'Datum
    Property Datum() As Date
        Get
            ' Uses the same tests as Ok but returns Date.MinValue for both the blank and the
            ' invalid case, so callers cannot tell them apart by this value.
            If txtDen.Text.Length = 0 And txtMesic.Text.Length = 0 And (txtRok.Text.Length = 0 Or mn_rok <> 0) Then Return Date.MinValue
            If txtDen.Text.Length = 0 Or txtMesic.Text.Length = 0 Or (mn_rok = 0 And (txtRok.Text.Length <> 4 And txtRok.Text.Length <> 2)) Then Return Date.MinValue

            'overeni, zda datum existuje
            'SerialDate normalizuje datumovou serii - 29.2.2000 vrati 1.3.2000
            Try
                Dim ld_pst As Date = DateSerial(Rok, Mesic, Den)
                If ld_pst.Day = Den And ld_pst.Month = Mesic And ld_pst.Year = Rok Then
                    Return ld_pst
                Else
                    Return Date.MinValue
                End If
            Catch ex As Exception
                Return Date.MinValue
            End Try

        End Get
        Set(ByVal Value As Date)
            ml_setText = True
            Try
                ' Any year up to and including 1990, Date.MinValue among them, clears all three
                ' boxes instead of showing the date.
                If Value.Year <= 1990 Then
                    txtDen.Text = ""
                    txtMesic.Text = ""
                    txtRok.Text = ""
                Else
                    ' No zero padding: 5.3.2024 writes "5", "3" and "2024". With a fixed year,
                    ' txtRok is left untouched.
                    txtDen.Text = Value.Day.ToString
                    txtMesic.Text = Value.Month.ToString

                    If mn_rok = 0 Then
                        txtRok.Text = Value.Year.ToString
                    End If
                End If

            Finally
                ml_setText = False
            End Try

            ' Recolours once with all boxes updated, since the per-box handlers coloured the
            ' intermediate states.
            SetForeColor()

            RaiseEvent TextChanged()
            RaiseEvent TextChangedWithSender(Me)
        End Set
    End Property
    ''' <summary>
    ''' Raw box texts joined without separators, so "5", "3", "2024" give "532024". The fixed year
    ''' is never included.
    ''' </summary>
    Function DatumString() As String
        If mn_rok = 0 Then
            Return txtDen.Text & txtMesic.Text & txtRok.Text
        Else
            Return txtDen.Text & txtMesic.Text
        End If
    End Function

    'SirkaPlus
    ReadOnly Property SirkaPlus() As Integer
        Get
            Return imgCalen.Width
        End Get
    End Property
#End Region

    Private Sub imgCalen_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles imgCalen.Paint
        ' The vertical offset centres a 16-pixel-high image; a control 22 pixels high draws it at
        ' y = 3.
        imlCalen.Draw(e.Graphics, 2, (Me.Height - 16) \ 2, mn_CalenImageIndex)
    End Sub
#Region " Mouse events "
    Private Sub imgCalen_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgCalen.MouseEnter
        If Me.Enabled Then
            mn_CalenImageIndex = 2
            imgCalen.Refresh()
        End If

    End Sub
    Private Sub imgCalen_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgCalen.MouseLeave
        If Me.Enabled Then
            mn_CalenImageIndex = 0
            imgCalen.Refresh()
        End If

    End Sub

    Private Sub imgCalen_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgCalen.MouseDown
        If Me.Enabled Then
            mn_CalenImageIndex = 1
            imgCalen.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Releasing the mouse button, not pressing it, opens the calendar. The form receives this
    ''' control and is placed against the screen point of the control's bottom-right corner.
    ''' </summary>
    Private Sub imgCalen_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgCalen.MouseUp
        If Me.Enabled Then
            mn_CalenImageIndex = 2
            imgCalen.Refresh()

            Try
                Dim lfrm_frm As New frmDatumComboBox(Me)

                PracCest.UmistitDialog(lfrm_frm, PracCest.eUmistitDialogRezim.PravyHorniRoh, Me.PointToScreen(New Point(Me.Width, Me.Height)), 0, 0, False, False)

                ' The handler is attached in both modes, so a selection in the form raises
                ' ButtonClicked here.
                AddHandler lfrm_frm.DatumVybrano, AddressOf DatumVybrano
                If ModalniKalendar Then
                    lfrm_frm.ShowDialog(Me.ParentForm)
                    ' A form shown modally is hidden, not disposed, when it closes.
                    lfrm_frm.Dispose()
                Else
                    lfrm_frm.Show()
                End If
            Catch ex As Exception
                ' Any failure while creating or showing the form is reported in a message box
                ' instead of propagating.
                MessageBox.Show(ex.Message, Lang.Text(5282, "Chyba"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub
#End Region

    Private Sub DatumVybrano()
        RaiseEvent ButtonClicked()
    End Sub
    Private Sub txtDen_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDen.TextChanged
        SetForeColor()

        ' Colouring still runs during a programmatic set; only the focus jump and the events are
        ' skipped.
        If ml_setText Then Exit Sub
        ' Typing a second digit moves straight on to the month box.
        If txtDen.Text.Length = 2 Then txtMesic.Focus()

        RaiseEvent TextChanged()
        RaiseEvent TextChangedWithSender(Me)
    End Sub

    Private Sub txtMesic_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMesic.TextChanged
        SetForeColor()

        If ml_setText Then Exit Sub
        ' Auto-advance to the year only happens when the year box is visible, that is, when there
        ' is no fixed year.
        If txtMesic.Text.Length = 2 And mn_rok = 0 Then txtRok.Focus()

        RaiseEvent TextChanged()
        RaiseEvent TextChangedWithSender(Me)
    End Sub

    '-------------------------------------------------
    'Pohyby v datu
    '-------------------------------------------------
#Region " KeyDown "
    Private Sub txtDen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDen.KeyDown
        ' Right arrow at the end of the text, or Delete in an empty box, moves to the next box.
        ' End jumps to the last visible box.
        If e.KeyCode = Keys.Right And txtDen.SelectionStart = txtDen.Text.Length Then
            txtMesic.Focus()
            txtMesic.SelectionStart = 0
        ElseIf e.KeyCode = Keys.Delete And txtDen.Text.Length = 0 Then
            txtMesic.Focus()
            txtMesic.SelectionStart = 0
        ElseIf e.KeyCode = Keys.End And mn_rok = 0 Then
            txtRok.Focus()
            txtRok.SelectionStart = txtRok.Text.Length
        ElseIf e.KeyCode = Keys.End And mn_rok <> 0 Then
            txtMesic.Focus()
            txtMesic.SelectionStart = txtMesic.Text.Length
        End If
    End Sub
    Private Sub txtMesic_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMesic.KeyDown
        If e.KeyCode = Keys.Right And txtMesic.SelectionStart = txtMesic.Text.Length Then
            txtRok.Focus()
            txtRok.SelectionStart = 0
        ElseIf e.KeyCode = Keys.Delete And txtMesic.Text.Length = 0 Then
            txtRok.Focus()
            txtRok.SelectionStart = 0

        ElseIf e.KeyCode = Keys.Left And txtMesic.SelectionStart = 0 Then
            txtDen.Focus()
            txtDen.SelectionStart = txtDen.Text.Length
        ElseIf e.KeyCode = Keys.Back And txtMesic.Text.Length = 0 Then
            txtDen.Focus()
            txtDen.SelectionStart = txtDen.Text.Length

        ElseIf e.KeyCode = Keys.Home Then
            txtDen.Focus()
            txtDen.SelectionStart = 0
        ElseIf e.KeyCode = Keys.End And mn_rok = 0 Then
            txtRok.Focus()
            txtRok.SelectionStart = txtRok.Text.Length
        End If
    End Sub


    Private Sub txtRok_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRok.KeyDown
        ' Caret movement mirrors txtMesic_KeyDown: stepping back from the year lands at the end of
        ' the month text.
        If e.KeyCode = Keys.Left And txtRok.SelectionStart = 0 Then
            txtMesic.Focus()
            txtMesic.SelectionStart = txtMesic.Text.Length

        ElseIf e.KeyCode = Keys.Back And txtRok.Text.Length = 0 Then
            txtMesic.Focus()
            txtMesic.SelectionStart = txtMesic.Text.Length

        ElseIf e.KeyCode = Keys.Home Then
            txtDen.Focus()
            txtDen.SelectionStart = 0
        End If
    End Sub
#End Region
    'key press
    Private Sub txtDen_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDen.KeyPress, txtMesic.KeyPress, txtRok.KeyPress
        ' Shared by all three boxes: only digits and Backspace (Chr(8)) reach the text; every
        ' other typed character is swallowed.
        Select Case e.KeyChar
            Case "0"c To "9"c
                e.Handled = False
            Case Chr(8)
                e.Handled = False
            Case Else
                e.Handled = True
        End Select

    End Sub

    Private Sub txtRok_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRok.TextChanged
        SetForeColor()

        If ml_setText Then Exit Sub
        RaiseEvent TextChanged()
        RaiseEvent TextChangedWithSender(Me)
    End Sub
#Region " Enter "
    Private Sub txtMesic_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMesic.Enter
        txtMesic.SelectionStart = 0
        txtMesic.SelectionLength = txtMesic.Text.Length
    End Sub
    Private Sub txtDen_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDen.Enter
        txtDen.SelectionStart = 0
        txtDen.SelectionLength = txtDen.Text.Length
    End Sub
    Private Sub txtRok_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRok.Enter
        txtRok.SelectionStart = 0
        txtRok.SelectionLength = txtRok.Text.Length
    End Sub
    Private Sub DatumTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        ' When focus enters the control from outside, it is routed to the day box unless that box
        ' already has it.
        If txtDen.Enabled And Me.ActiveControl IsNot txtDen Then txtDen.Select()
    End Sub
#End Region
    Private Sub txtRok_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRok.Leave
        'zakladam, ze uzivatel, vlozi-li namisto 2007 pouze 07 myslel tim 2007
        'Jestlice vlozi 2003, pak tak nejakou myslel =))
        If txtRok.Text.Length = 2 Then txtRok.Text = "20" & txtRok.Text
    End Sub
    Private Sub SetForeColor()
        'nastaveni cervene barvy, jeli datum neplatne
        If Ok Then
            txtDen.ForeColor = Skinovani.Barva("SystemColors.WindowText")
            txtMesic.ForeColor = Skinovani.Barva("SystemColors.WindowText")
            txtRok.ForeColor = Skinovani.Barva("SystemColors.WindowText")
        Else
            txtDen.ForeColor = Color.Red
            txtMesic.ForeColor = Color.Red
            txtRok.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' The background box must never keep focus; clearing ActiveControl hands it back to the form.
    ''' </summary>
    Private Sub txtPodklad_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPodklad.Enter
        'rusi fokus
        Me.ActiveControl = Nothing
    End Sub
End Class
