' Implements a composite time-entry control: hour, minute and optional second text boxes, plus a
' clock icon that opens a picker dialog. Typed or assigned text lives only in the three boxes. The
' getters (Ok, Cas, CelkemMinut, CelkemVterin) rebuild a time from them with TimeSerial and reject
' any combination that rolls over. Setters raise the shared ml_setText flag while they write the
' boxes, so the per-box TextChanged handlers skip focus hopping and event raising; the setter then
' raises one TextChanged pair itself. Whether seconds take part is decided on each call by
' EditovatVteriny.
Option Explicit On 

Imports System.ComponentModel

Public Class CasTextBox

    ''' <summary>
    ''' Class-wide default for second editing, read by EditovatVteriny only when neither
    ''' per-instance override has been called.
    ''' </summary>
    Public Shared ObecneEditovatVteriny As Boolean
    ''' <summary>
    ''' When True, Ok accepts hours above 23 by letting TimeSerial roll them into following days;
    ''' the Cas and Celkem getters apply that rolled-day check whatever this flag holds.
    ''' </summary>
    Dim ml_Doba As Boolean
    Dim ml_forGrid As Boolean = False
    Dim ml_combo As Boolean = True
    ''' <summary>
    ''' Index into imlCas of the icon state: 0 ready, 1 pressed, 2 hover, 3 disabled; imgCas_Paint
    ''' adds 4 when the control is paired with a first time.
    ''' </summary>
    Dim mn_CasImageIndex As Integer
    ''' <summary>
    ''' Set while code writes the boxes, so their TextChanged handlers neither move focus nor raise
    ''' events mid-update.
    ''' </summary>
    Dim ml_setText As Boolean
    ''' <summary>
    ''' Non-Nothing marks this control as the second of a pair: it switches the icon set and makes
    ''' the icon open the interval dialog instead of the single-time picker.
    ''' </summary>
    Dim mo_PrvniCas As CasTextBox = Nothing
    Dim ml_zobrazitNulovyCas As Boolean = False
    Dim ml_vypnoutEditaciVterin As Boolean = False
    Dim ml_zapnoutEditaciVterin As Boolean = False

    Public Event TextChanged()
    Public Event TextChangedWithSender(ByVal sender As Object)
    Public Event EditCompleted()
    Public Event HodinaKeyDown()
    Public Event HodinaKeyUp()
    Public Event MinutaKeyDown()
    Public Event MinutaKeyUp()
    Public Event VterinaKeyDown()
    Public Event VterinaKeyUp()

    ''' <summary>
    ''' The distance and the two speeds are only stored here and handed to frmCasIntervalBox when
    ''' the icon is released in paired mode.
    ''' </summary>
    Dim mn_km As Double = 0
    Dim mn_rychlost1 As Double = 0
    Dim mn_rychlost2 As Double = 0

    Public Sub New()
        InitializeComponent()
        ml_Doba = False
        mn_CasImageIndex = 0 '"CasReady.bmp"
        ml_setText = False
        ' Visibility is decided once here; a later change to ObecneEditovatVteriny alters what
        ' EditovatVteriny returns but not whether txtVterina is shown.
        If EditovatVteriny() Then
            Me.txtVterina.Visible = True
            Me.lblMinuty.Text = ":"
        Else
            Me.txtVterina.Visible = False
            Me.lblMinuty.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Swaps the icon to the disabled image and recolours the background box and separator labels,
    ''' so the whole control looks disabled and not just the inner text boxes.
    ''' </summary>
    Private Sub CasTextBox_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        Dim lo_color As Color

        Me.SuspendLayout()
        If Me.Enabled Then
            mn_CasImageIndex = 0 '"CasReady.bmp"
            lo_color = TeldalinLNG.Skinovani.Barva("SystemColors.Window", True, False)
        Else
            mn_CasImageIndex = 3 '"CasDisabled.bmp"
            lo_color = TeldalinLNG.Skinovani.Barva("SystemColors.ButtonFace", True, False)
        End If
        ' Refresh forces imgCas_Paint to redraw with the new index right away.
        Me.imgCas.Refresh()
        Me.txtPodklad.BackColor = lo_color
        Me.lblHodiny.BackColor = lo_color
        Me.lblMinuty.BackColor = lo_color
        Me.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Makes the value setters show "00" fields instead of blanks when they are given zero or a
    ''' Date equal to Nothing.
    ''' </summary>
    Public Sub ZobrazovatNulovyCas()
        ml_zobrazitNulovyCas = True
    End Sub
    ''' <summary>
    ''' The per-instance off flag is checked first in EditovatVteriny, so once this has been called
    ''' seconds stay off even if ZapnoutEditaciVterin is called later.
    ''' </summary>
    Public Sub VypnoutEditaciVterin()
        ml_vypnoutEditaciVterin = True
        Me.txtVterina.Visible = False
        Me.lblMinuty.Text = ""
    End Sub
    Public Sub ZapnoutEditaciVterin()
        ml_zapnoutEditaciVterin = True
        Me.txtVterina.Visible = True
        Me.lblMinuty.Text = ":"
    End Sub
    ''' <summary>
    ''' Precedence is instance off, then instance on, then the shared default; every reader and
    ''' writer below calls this rather than testing txtVterina.Visible.
    ''' </summary>
    Public Function EditovatVteriny() As Boolean
        If ml_vypnoutEditaciVterin Then Return False
        If ml_zapnoutEditaciVterin Then Return True
        Return ObecneEditovatVteriny
    End Function
    Public Property Combo() As Boolean
        Get
            Return ml_combo
        End Get
        Set(ByVal Value As Boolean)
            ' Re-runs the layout so the icon is shown or hidden and the text area widened or
            ' narrowed to match.
            ml_combo = Value
            ResizeControls(Nothing, Nothing)
        End Set
    End Property
    Public Property PrvniCasComboBox() As CasTextBox
        Get
            Return mo_PrvniCas
        End Get
        Set(ByVal Value As CasTextBox)
            mo_PrvniCas = Value
        End Set
    End Property
    Public Property IntervalKm() As Double
        Get
            Return mn_km
        End Get
        Set(ByVal Value As Double)
            mn_km = Value
        End Set
    End Property
    Public Property Rychlost1() As Double
        Get
            Return mn_rychlost1
        End Get
        Set(ByVal Value As Double)
            mn_rychlost1 = Value
        End Set
    End Property
    Public Property Rychlost2() As Double
        Get
            Return mn_rychlost2
        End Get
        Set(ByVal Value As Double)
            mn_rychlost2 = Value
        End Set
    End Property
    ''' <summary>
    ''' Grid mode makes ResizeControls centre the boxes and labels vertically in whatever height the
    ''' host cell gives.
    ''' </summary>
    Public Sub PrepareToGridEdit(ByVal fl_hideborder As Boolean)
        If fl_hideborder Then Me.txtPodklad.BorderStyle = BorderStyle.None
        Me.BackColor = TeldalinLNG.Skinovani.Barva("SystemColors.Window", False, False)
        ml_forGrid = True
    End Sub
    ''' <summary>
    ''' Seeds the hour box with one typed character and clears the rest while ml_setText is up, so
    ''' the two-digit auto-advance does not fire; the caret is left after the character so typing
    ''' continues in the hour box.
    ''' </summary>
    Public Sub InitText(ByVal fc_char As Char)
        ml_setText = True
        txtHodina.Text = fc_char
        txtHodina.SelectionStart = 1
        txtHodina.SelectionLength = 0
        txtMinuta.Text = ""
        txtVterina.Text = ""
        ml_setText = False
        RaiseEvent TextChanged()
        RaiseEvent TextChangedWithSender(Me)
    End Sub

#Region "Vlastnosti (properties) objektu"
    Public Property Doba() As Boolean
        Get
            Return ml_Doba
        End Get
        Set(ByVal Value As Boolean)
            ml_Doba = Value
        End Set
    End Property
    ''' <summary>
    ''' Blank or non-integer text counts as 0; this getter does no range check, which is left to Ok
    ''' and TimeSerial.
    ''' </summary>
    Public ReadOnly Property Hodin() As Integer
        Get
            If txtHodina.Text.Length = 0 Then Return 0
            Try
                Return Convert.ToInt32(txtHodina.Text)
            Catch e As Exception
                Return 0
            End Try
        End Get
    End Property
    Public ReadOnly Property Minut() As Integer
        Get
            If txtMinuta.Text.Length = 0 Then Return 0
            Try
                Return Convert.ToInt32(txtMinuta.Text)
            Catch e As Exception
                Return 0
            End Try
        End Get
    End Property
    Public ReadOnly Property Vterin() As Integer
        Get
            ' With seconds off, any leftover text in the hidden box is ignored and 0 is used.
            If EditovatVteriny Then
                If txtVterina.Text.Length = 0 Then Return 0
                Try
                    Return Convert.ToInt32(txtVterina.Text)
                Catch e As Exception
                    Return 0
                End Try
            Else
                Return 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' All boxes blank counts as valid, meaning no time entered. A partly filled time is invalid;
    ''' And binds tighter than Or, so an empty seconds box matters only when seconds are edited.
    ''' Otherwise the value is valid only if TimeSerial did not roll over. Example 10:75 becomes
    ''' 11:15, Hour 11 is not 10, so it fails. Minutes need no direct check because any overflow
    ''' moves the hour.
    ''' </summary>
    Public ReadOnly Property Ok() As Boolean
        Get
            Dim ld_datumCas As DateTime
            If txtHodina.Text.Length = 0 And _
                        txtMinuta.Text.Length = 0 And _
                        (txtVterina.Text.Length = 0 Or Not EditovatVteriny) Then
                Return True
            ElseIf txtHodina.Text.Length = 0 Or _
                        txtMinuta.Text.Length = 0 Or _
                        txtVterina.Text.Length = 0 And EditovatVteriny Then
                Return False
            Else
                Try
                    ld_datumCas = TimeSerial(Hodin, Minut, Vterin)
                    ' Example with Doba: 30:15 gives day 2 at 06:15; DayOfYear-1 = 1 = 30\24 and
                    ' Hour 6 = 30 Mod 24, so it passes. Without Doba the same input fails the
                    ' DayOfYear = 1 test, and SetForeColor turns it red.
                    If ml_Doba Then
                        Return ((ld_datumCas.DayOfYear - 1) = Hodin \ 24) And (ld_datumCas.Hour = Hodin Mod 24) And (ld_datumCas.Second = Vterin)
                    Else
                        Return (ld_datumCas.DayOfYear = 1) And (ld_datumCas.Hour = Hodin) And (ld_datumCas.Second = Vterin)
                    End If
                Catch e As Exception
                    Return False
                End Try
            End If
        End Get
    End Property
    ''' <summary>
    ''' Returns Nothing for blank, partial or rolled-over input. Nothing is also the value of a
    ''' valid 00:00 or 00:00:00, so a caller cannot tell those apart from empty. The day part can
    ''' exceed 1 for hours of 24 and above.
    ''' </summary>
    Public Property Cas() As Date
        Get
            Dim ld_datumCas As DateTime
            If txtHodina.Text.Length = 0 And _
                    txtMinuta.Text.Length = 0 And _
                    (txtVterina.Text.Length = 0 Or Not EditovatVteriny) Then
                Return Nothing
            ElseIf txtHodina.Text.Length = 0 Or _
                        txtMinuta.Text.Length = 0 Or _
                        txtVterina.Text.Length = 0 And EditovatVteriny Then
                Return Nothing
            Else
                Try
                    ld_datumCas = TimeSerial(Hodin, Minut, Vterin)
                    If ((ld_datumCas.DayOfYear - 1) = Hodin \ 24) And (ld_datumCas.Hour = Hodin Mod 24) And (ld_datumCas.Second = Vterin) Then
                        Return ld_datumCas
                    Else
                        Return Nothing
                    End If
                Catch e As Exception
                    Return Nothing
                End Try
            End If
        End Get
        Set(ByVal Value As Date)
            ml_setText = True
            Try
                ' A Date equal to Nothing is midnight on the default date, so assigning a real
                ' 00:00:00 also lands here and shows blanks unless ZobrazovatNulovyCas was called.
                If Value = Nothing Then
                    If ml_zobrazitNulovyCas Then
                        txtHodina.Text = "00"
                        txtMinuta.Text = "00"
                        If EditovatVteriny() Then txtVterina.Text = "00"
                    Else
                        txtHodina.Text = ""
                        txtMinuta.Text = ""
                        txtVterina.Text = ""
                    End If
                Else
                    ' Only Hour is read, so a day carried in Value is dropped: a day-2 06:15 from
                    ' the getter shows as 6:15. Hours stay unpadded while minutes and seconds are
                    ' padded to two digits.
                    txtHodina.Text = Value.Hour.ToString
                    If Value.Minute < 10 Then
                        txtMinuta.Text = "0" & Value.Minute.ToString
                    Else
                        txtMinuta.Text = Value.Minute.ToString
                    End If
                    If EditovatVteriny() Then
                        If Value.Second < 10 Then
                            txtVterina.Text = "0" & Value.Second.ToString
                        Else
                            txtVterina.Text = Value.Second.ToString
                        End If
                    End If
                End If
            Finally
                ml_setText = False
            End Try
            ' Colour and events are handled once here, after all boxes hold their final text,
            ' rather than per box.
            Me.SetForeColor()
            RaiseEvent TextChanged()
            RaiseEvent TextChangedWithSender(Me)
        End Set
    End Property
    ''' <summary>
    ''' Returns whole minutes with any seconds dropped, for example 1:30:45 gives 90; blank, partial
    ''' or rolled-over input gives 0.
    ''' </summary>
    Public Property CelkemMinut() As Integer
        Get
            Dim ld_datumCas As DateTime
            If txtHodina.Text.Length = 0 And _
                    txtMinuta.Text.Length = 0 And _
                    (txtVterina.Text.Length = 0 Or Not EditovatVteriny) Then
                Return 0
            ElseIf txtHodina.Text.Length = 0 Or _
                        txtMinuta.Text.Length = 0 Or _
                        txtVterina.Text.Length = 0 And EditovatVteriny Then
                Return 0
            Else
                Try
                    ld_datumCas = TimeSerial(Hodin, Minut, Vterin)
                    If ((ld_datumCas.DayOfYear - 1) = Hodin \ 24) And (ld_datumCas.Hour = Hodin Mod 24) And (ld_datumCas.Second = Vterin) Then
                        Return Hodin * 60 + Minut
                    Else
                        Return 0
                    End If
                Catch e As Exception
                    Return 0
                End Try
            End If
        End Get
        Set(ByVal Value As Integer)
            ml_setText = True
            Try
                If Value = 0 Then
                    If ml_zobrazitNulovyCas Then
                        txtHodina.Text = "00"
                        txtMinuta.Text = "00"
                        If EditovatVteriny() Then txtVterina.Text = "00"
                    Else
                        txtHodina.Text = ""
                        txtMinuta.Text = ""
                        txtVterina.Text = ""
                    End If
                Else
                    ' Example 125 minutes: hours "2", minutes "05", and seconds "00" when shown.
                    ' Hours are not capped at 23.
                    txtHodina.Text = (Value \ 60).ToString
                    If Value Mod 60 < 10 Then
                        txtMinuta.Text = "0" & (Value Mod 60).ToString
                    Else
                        txtMinuta.Text = (Value Mod 60).ToString
                    End If
                    If EditovatVteriny() Then txtVterina.Text = "00"
                End If
            Finally
                ml_setText = False
            End Try
            Me.SetForeColor()
            RaiseEvent TextChanged()
            RaiseEvent TextChangedWithSender(Me)
        End Set
    End Property
    ''' <summary>
    ''' Same validation as Cas, returning the full count; for example 1:02:05 gives 3725.
    ''' </summary>
    Public Property CelkemVterin() As Integer
        Get
            Dim ld_datumCas As DateTime
            If txtHodina.Text.Length = 0 And _
                    txtMinuta.Text.Length = 0 And _
                    (txtVterina.Text.Length = 0 Or Not EditovatVteriny) Then
                Return 0
            ElseIf txtHodina.Text.Length = 0 Or _
                        txtMinuta.Text.Length = 0 Or _
                        txtVterina.Text.Length = 0 And EditovatVteriny Then
                Return 0
            Else
                Try
                    ld_datumCas = TimeSerial(Hodin, Minut, Vterin)
                    If ((ld_datumCas.DayOfYear - 1) = Hodin \ 24) And (ld_datumCas.Hour = Hodin Mod 24) And (ld_datumCas.Second = Vterin) Then
                        Return Hodin * 3600 + Minut * 60 + Vterin
                    Else
                        Return 0
                    End If
                Catch e As Exception
                    Return 0
                End Try
            End If
        End Get
        Set(ByVal Value As Integer)
            ml_setText = True
            Try
                If Value = 0 Then
                    If ml_zobrazitNulovyCas Then
                        txtHodina.Text = "00"
                        txtMinuta.Text = "00"
                        If EditovatVteriny() Then txtVterina.Text = "00"
                    Else
                        txtHodina.Text = ""
                        txtMinuta.Text = ""
                        txtVterina.Text = ""
                    End If
                Else
                    ' Splits from the smallest unit upward. Example 3725: seconds 3725 Mod 60 = 5
                    ' ("05"), then 62 remains, so minutes are "02" and hours are 62\60 = "1".
                    If EditovatVteriny() Then
                        If Value Mod 60 < 10 Then
                            txtVterina.Text = "0" & (Value Mod 60).ToString
                        Else
                            txtVterina.Text = (Value Mod 60).ToString
                        End If
                    End If
                    Value = Value \ 60
                    If Value Mod 60 < 10 Then
                        txtMinuta.Text = "0" & (Value Mod 60).ToString
                    Else
                        txtMinuta.Text = (Value Mod 60).ToString
                    End If
                    Value = Value \ 60
                    txtHodina.Text = (Value).ToString
                End If
            Finally
                ml_setText = False
            End Try
            Me.SetForeColor()
            RaiseEvent TextChanged()
            RaiseEvent TextChangedWithSender(Me)
        End Set
    End Property
    ''' <summary>
    ''' Concatenates the raw box texts without separators or validation, so blank fields simply
    ''' vanish from the result.
    ''' </summary>
    Public Function CasString() As String
        If EditovatVteriny() Then
            Return txtHodina.Text & txtMinuta.Text & txtVterina.Text
        Else
            Return txtHodina.Text & txtMinuta.Text
        End If
    End Function
    Public Property CasAsString() As String
        Get
            If EditovatVteriny() Then
                Return txtHodina.Text & ":" & txtMinuta.Text & ":" & txtVterina.Text
            Else
                Return txtHodina.Text & ":" & txtMinuta.Text
            End If
        End Get
        Set(ByVal Value As String)
            Dim ln_cast() As String
            Dim ln_cislo As Integer
            ml_setText = True
            Try
                ' Calling Split on a Nothing Value throws; the Finally below still resets
                ' ml_setText.
                ln_cast = Value.Split(":")
                txtHodina.Text = ""
                If ln_cast.Length > 0 Then
                    Try
                        ln_cislo = Convert.ToInt32(ln_cast(0))
                    Catch e As Exception
                        ln_cislo = -1
                    End Try
                    If ln_cislo >= 0 And _
                                ln_cislo <= 24 Then
                        txtHodina.Text = ln_cislo.ToString
                    End If
                End If
                txtMinuta.Text = ""
                If ln_cast.Length > 1 Then
                    Try
                        ln_cislo = Convert.ToInt32(ln_cast(1))
                    Catch e As Exception
                        ln_cislo = -1
                    End Try
                    If ln_cislo >= 0 And _
                                ln_cislo <= 9 Then
                        txtMinuta.Text = "0" & ln_cislo.ToString
                    ElseIf ln_cislo >= 10 And _
                                ln_cislo <= 59 Then
                        txtMinuta.Text = ln_cislo.ToString
                    End If
                End If
                txtVterina.Text = ""
                ' Extra parts beyond the third are ignored, and a seconds part is discarded when
                ' seconds are off.
                If ln_cast.Length > 2 And EditovatVteriny() Then
                    Try
                        ln_cislo = Convert.ToInt32(ln_cast(2))
                    Catch e As Exception
                        ln_cislo = -1
                    End Try
                    If ln_cislo >= 0 And _
                                ln_cislo <= 9 Then
                        txtVterina.Text = "0" & ln_cislo.ToString
                    ElseIf ln_cislo >= 10 And _
                                ln_cislo <= 59 Then
                        txtVterina.Text = ln_cislo.ToString
                    End If
                End If
            Finally
                ml_setText = False
            End Try
            RaiseEvent TextChanged()
            RaiseEvent TextChangedWithSender(Me)
            ' Events are raised before the colour update here, unlike the other setters, so
            ' handlers see the old ForeColor.
            Me.SetForeColor()
        End Set
    End Property
    ''' <summary>
    ''' Lets a host add the icon width when sizing a cell or column around the control.
    ''' </summary>
    Public ReadOnly Property SirkaPlus() As Integer
        Get
            Return imgCas.Width
        End Get
    End Property
#End Region

#Region "Vizualni efekty controlu"
    Private Sub imgCas_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles imgCas.Paint
        Dim ln_imgIndex As Integer
        If mo_PrvniCas Is Nothing Then
            ln_imgIndex = mn_CasImageIndex
        Else
            ln_imgIndex = mn_CasImageIndex + 4
        End If
        ' Draws at x 2 and centres a 16-pixel-high image vertically; for example a height of 20
        ' gives y = 2.
        imlCas.Draw(e.Graphics, 2, (imgCas.Height - 16) \ 2, ln_imgIndex)
    End Sub
    Private Sub imgCas_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgCas.MouseEnter
        If Me.Enabled Then
            mn_CasImageIndex = 2 '"CasUp.bmp"
            imgCas.Refresh()
        End If
    End Sub
    Private Sub imgCas_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgCas.MouseLeave
        If Me.Enabled Then
            mn_CasImageIndex = 0 '"CasReady.bmp"
            imgCas.Refresh()
        End If
    End Sub
    Private Sub imgCas_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgCas.MouseDown
        If Me.Enabled Then
            mn_CasImageIndex = 1 '"CasDown.bmp"
            imgCas.Refresh()
        End If
    End Sub
    Private Sub imgCas_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgCas.MouseUp
        ' On release, opens the matching dialog without waiting for it, anchored at the control's
        ' lower-right corner in screen coordinates; paired mode passes the first time, this
        ' control and the stored distance and speeds.
        Dim lo_CasComboBox As frmCasComboBox, lo_CasIntervalBox As frmCasIntervalBox
        If Me.Enabled Then
            mn_CasImageIndex = 2 '"CasUp.bmp"
            imgCas.Refresh()
            If mo_PrvniCas Is Nothing Then
                lo_CasComboBox = New frmCasComboBox(Me)
                PracCest.UmistitDialog(lo_CasComboBox, PracCest.eUmistitDialogRezim.PravyHorniRoh, Me.PointToScreen(New Point(Me.Width, Me.Height)), 0, 0, False, False)
                lo_CasComboBox.Show()
            Else
                lo_CasIntervalBox = New frmCasIntervalBox(mo_PrvniCas, Me, mn_km, mn_rychlost1, mn_rychlost2)
                PracCest.UmistitDialog(lo_CasIntervalBox, PracCest.eUmistitDialogRezim.PravyHorniRoh, Me.PointToScreen(New Point(Me.Width, Me.Height)), 0, 0, False, False)
                lo_CasIntervalBox.Show()
            End If
        End If
    End Sub
#End Region

#Region "Vyvolání události"
    ''' <summary>
    ''' SetForeColor runs before the ml_setText check, so the red or normal colour tracks every
    ''' change, including programmatic ones.
    ''' </summary>
    Private Sub txtHodina_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHodina.TextChanged
        Me.SetForeColor()
        If ml_setText Then Return
        ' Two hour digits move focus to minutes automatically, so "0830" typed straight through
        ' fills both boxes.
        If txtHodina.Text.Length = 2 Then
            txtMinuta.Select()
        End If
        RaiseEvent TextChanged()
        RaiseEvent TextChangedWithSender(Me)
    End Sub

    ''' <summary>
    ''' Pads a lone minute digit on leave; the write is not shielded by ml_setText, so it raises the
    ''' change events and, when seconds are off, EditCompleted through the handler below.
    ''' </summary>
    Private Sub txtMinuta_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMinuta.Leave
        If txtMinuta.Text.Length = 1 Then
            txtMinuta.Text = "0" & txtMinuta.Text
        End If
    End Sub
    Private Sub txtMinuta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMinuta.TextChanged
        Me.SetForeColor()
        If ml_setText Then Return
        ' Advances to seconds only when they are edited; otherwise two minute digits finish the
        ' entry and EditCompleted is raised after the change events.
        If txtMinuta.Text.Length = 2 And EditovatVteriny() Then
            txtVterina.Select()
        End If
        RaiseEvent TextChanged()
        RaiseEvent TextChangedWithSender(Me)
        If txtMinuta.Text.Length = 2 And Not EditovatVteriny() Then
            RaiseEvent EditCompleted()
        End If
    End Sub

    ''' <summary>
    ''' Left, Right, Delete, Home and End move the caret across the boxes as if they were one field;
    ''' Up and Down are not handled here and are only reported through events.
    ''' </summary>
    Private Sub txtHodina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHodina.KeyDown
        If e.KeyCode = Keys.Right And txtHodina.SelectionStart = txtHodina.Text.Length Then
            txtMinuta.Select()
            txtMinuta.SelectionStart = 0
            txtMinuta.SelectionLength = 0
        ElseIf e.KeyCode = Keys.Delete And txtHodina.Text.Length = 0 Then
            txtMinuta.Select()
            txtMinuta.SelectionStart = 0
            txtMinuta.SelectionLength = 0
        ElseIf e.KeyCode = Keys.End And EditovatVteriny() Then
            txtVterina.Select()
            txtVterina.SelectionStart = txtVterina.Text.Length
            txtVterina.SelectionLength = 0
        ElseIf e.KeyCode = Keys.End And (Not EditovatVteriny()) Then
            txtMinuta.Select()
            txtMinuta.SelectionStart = txtMinuta.Text.Length
            txtMinuta.SelectionLength = 0
        ElseIf e.KeyCode = Keys.Down Then
            RaiseEvent HodinaKeyDown()
        ElseIf e.KeyCode = Keys.Up Then
            RaiseEvent HodinaKeyUp()
        End If
    End Sub

    Private Sub txtMinuta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMinuta.KeyDown
        If e.KeyCode = Keys.Right And txtMinuta.SelectionStart = txtMinuta.Text.Length And EditovatVteriny Then
            txtVterina.Select()
            txtVterina.SelectionStart = 0
            txtVterina.SelectionLength = 0
        ElseIf e.KeyCode = Keys.Delete And txtMinuta.Text.Length = 0 And EditovatVteriny Then
            txtVterina.Select()
            txtVterina.SelectionStart = 0
            txtVterina.SelectionLength = 0
        ElseIf e.KeyCode = Keys.Left And txtMinuta.SelectionStart = 0 Then
            txtHodina.Select()
            txtHodina.SelectionStart = txtHodina.Text.Length
            txtHodina.SelectionLength = 0
        ElseIf e.KeyCode = Keys.Back And txtMinuta.Text.Length = 0 Then
            txtHodina.Select()
            txtHodina.SelectionStart = txtHodina.Text.Length
            txtHodina.SelectionLength = 0
        ElseIf e.KeyCode = Keys.Home Then
            txtHodina.Select()
            txtHodina.SelectionStart = 0
            txtHodina.SelectionLength = 0
        ElseIf e.KeyCode = Keys.End And EditovatVteriny() Then
            txtVterina.Select()
            txtVterina.SelectionStart = txtVterina.Text.Length
            txtVterina.SelectionLength = 0
        ElseIf e.KeyCode = Keys.Down Then
            RaiseEvent MinutaKeyDown()
        ElseIf e.KeyCode = Keys.Up Then
            RaiseEvent MinutaKeyUp()
        End If
    End Sub

    Private Sub txtVterina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVterina.KeyDown
        If e.KeyCode = Keys.Left And txtVterina.SelectionStart = 0 Then
            txtMinuta.Select()
            txtMinuta.SelectionStart = txtMinuta.Text.Length
            txtMinuta.SelectionLength = 0
        ElseIf e.KeyCode = Keys.Back And txtVterina.Text.Length = 0 Then
            txtMinuta.Select()
            txtMinuta.SelectionStart = txtMinuta.Text.Length
            txtMinuta.SelectionLength = 0
        ElseIf e.KeyCode = Keys.Home Then
            txtHodina.Select()
            txtHodina.SelectionStart = 0
            txtHodina.SelectionLength = 0
        ElseIf e.KeyCode = Keys.Down Then
            RaiseEvent VterinaKeyDown()
        ElseIf e.KeyCode = Keys.Up Then
            RaiseEvent VterinaKeyUp()
        End If
    End Sub

    ''' <summary>
    ''' Shared by all three boxes: only digits and Backspace reach the text, everything else
    ''' including ':' is swallowed. Delete and arrow keys produce no KeyPress, so they are
    ''' unaffected.
    ''' </summary>
    Private Sub txtHodina_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHodina.KeyPress, txtMinuta.KeyPress, txtVterina.KeyPress
        Dim lc_char As Char
        lc_char = e.KeyChar
        If lc_char >= "0"c And lc_char <= "9"c Then
            e.Handled = False
        ElseIf lc_char = ControlChars.Back Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
#End Region

#Region "Vyvolání události"
    Private Sub txtVterina_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVterina.TextChanged
        Me.SetForeColor()
        If ml_setText Then Return

        RaiseEvent TextChanged()
        RaiseEvent TextChangedWithSender(Me)
        ' Two second digits finish the entry; there is no further box to advance to.
        If txtVterina.Text.Length = 2 Then
            RaiseEvent EditCompleted()
        End If
    End Sub
#End Region

#Region "Editace textu"
    ''' <summary>
    ''' Selecting the whole text on entry lets the next keystroke replace the field instead of
    ''' appending to it.
    ''' </summary>
    Private Sub txtMinuta_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMinuta.Enter
        txtMinuta.SelectionStart = 0
        txtMinuta.SelectionLength = txtMinuta.Text.Length
    End Sub
    Private Sub txtHodina_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHodina.Enter
        txtHodina.SelectionStart = 0
        txtHodina.SelectionLength = txtHodina.Text.Length
    End Sub
    Private Sub txtVterina_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVterina.Enter
        Me.txtVterina.SelectionStart = 0
        Me.txtVterina.SelectionLength = Me.txtVterina.Text.Length
    End Sub
    ''' <summary>
    ''' Entering the control by any route lands focus in the hour box, unless it is disabled or
    ''' already focused.
    ''' </summary>
    Private Sub CasTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        If txtHodina.Enabled And Me.ActiveControl IsNot txtHodina Then
            txtHodina.Select()
        End If
    End Sub
#End Region

#Region "Rozmer"
    ''' <summary>
    ''' Lays out from the right: the icon takes its own width at full height when Combo is on, and
    ''' the background box fills the rest, centred vertically. Example: width 80 with a 20-wide icon
    ''' leaves 60. lblMinuty stretches to stop 3 pixels short of that edge.
    ''' </summary>
    Private Sub ResizeControls(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize, _
                txtMinuta.Resize, txtVterina.Resize, txtHodina.Resize, lblMinuty.Resize, lblHodiny.Resize, imgCas.Resize
        Dim ln_SirkaAktivnichPrvku As Integer
        Me.SuspendLayout()
        ln_SirkaAktivnichPrvku = Me.Width
        If ml_combo Then
            imgCas.SetBounds(ln_SirkaAktivnichPrvku - imgCas.Width, 0, imgCas.Width, Me.Height)
            imgCas.Visible = True
            ln_SirkaAktivnichPrvku = ln_SirkaAktivnichPrvku - imgCas.Width
        Else
            imgCas.Visible = False
        End If
        txtPodklad.SetBounds(0, (Me.Height - txtPodklad.Height) \ 2, ln_SirkaAktivnichPrvku, txtPodklad.Height)
        lblMinuty.Width = ln_SirkaAktivnichPrvku - 3 - lblMinuty.Left
        ' Only in grid mode are the boxes and labels re-centred vertically; otherwise their
        ' designer positions are kept.
        If ml_forGrid Then
            txtHodina.Top = (Me.Height - txtHodina.Height) \ 2
            txtMinuta.Top = txtHodina.Top
            txtVterina.Top = txtHodina.Top
            lblHodiny.Top = txtHodina.Top
            lblMinuty.Top = txtHodina.Top
        End If
        Me.ResumeLayout()
    End Sub
#End Region

#Region "Formát"
    Private Sub txtVterina_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVterina.Leave
        ' Same padding as for minutes; the resulting two-character text raises EditCompleted
        ' through txtVterina_TextChanged.
        If txtVterina.Text.Length = 1 Then
            txtVterina.Text = "0" & txtVterina.Text
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Red marks blank-but-partial or rolled-over input as judged by Ok; a fully blank control
    ''' counts as valid and keeps the normal text colour.
    ''' </summary>
    Private Sub SetForeColor()
        Dim lo_color As Color
        lo_color = TeldalinLNG.Skinovani.Barva("SystemColors.WindowText", False, False)
        If Me.Ok Then
            txtHodina.ForeColor = lo_color
            txtMinuta.ForeColor = lo_color
            txtVterina.ForeColor = lo_color
        Else
            txtHodina.ForeColor = Color.Red
            txtMinuta.ForeColor = Color.Red
            txtVterina.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' The background box only frames the fields, so focus is not left on it.
    ''' </summary>
    Private Sub txtPodklad_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPodklad.Enter
        Me.ActiveControl = Nothing
    End Sub
End Class
