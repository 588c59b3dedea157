Option Explicit On

Imports TeldalinLNG

Public Class frmCasIntervalBox

    Private ParentControl As CasTextBox

    ''' <summary>
    ''' Offers the arrival at each speed above 0: the first time plus km / speed hours, to the
    ''' minute. A line gets no offer when its speed or km is 0 or the first time is unset.
    ''' </summary>
    Public Sub New(ByVal fo_prvniCas As CasTextBox, ByVal fo_control As CasTextBox, ByVal fn_km As Double, ByVal fn_rychlost1 As Double, ByVal fn_rychlost2 As Double)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Text = Lang.Text(0, "Příjezd")
        lblPrvniCas.Text = Lang.Text(0, "Odjezd") & ": " & fo_prvniCas.CasAsString
        lblVzdalenost.Text = Lang.Text(0, "Vzdálenost") & ": " & fn_km.ToString & " km"

        Skinovani.AplikujSkin(Me, "")

        ParentControl = fo_control
        NabidniPrijezd(btnPrijezd1, fo_prvniCas, fn_km, fn_rychlost1)
        NabidniPrijezd(btnPrijezd2, fo_prvniCas, fn_km, fn_rychlost2)
    End Sub

    Private Sub NabidniPrijezd(ByVal fo_tlacitko As Button, ByVal fo_prvniCas As CasTextBox, ByVal fn_km As Double, ByVal fn_rychlost As Double)
        If fn_rychlost > 0 And fn_km > 0 And fo_prvniCas.CasString() <> "" And fo_prvniCas.Ok Then
            fo_tlacitko.Tag = fo_prvniCas.Cas.AddMinutes(Math.Round(fn_km / fn_rychlost * 60))
            fo_tlacitko.Text = fn_rychlost.ToString & " km/h: " & Format(fo_tlacitko.Tag, "H:mm")
        Else
            fo_tlacitko.Text = fn_rychlost.ToString & " km/h: -"
            fo_tlacitko.Enabled = False
        End If
    End Sub

    Private Sub btnPrijezd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrijezd1.Click, btnPrijezd2.Click
        ParentControl.Cas = CType(sender, Button).Tag
        Me.Close()
    End Sub

    Private Sub frmCasIntervalBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmCasIntervalBox_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Me.Close()
    End Sub

End Class
