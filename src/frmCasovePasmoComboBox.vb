' Lets the user attach a time zone to a CasovePasmoTextBox and shows that control's local date and
' time in the application's own zone. The constructor fills the combo from
' TeldaLiaModule.CasovaPasma, restores the selection and summer-time box from the parent's
' PasmoInfo, then calls Prepocti. Prepocti works out the offset from the chosen zone and writes
' PosunFloat and PasmoInfo back to the parent, but only once ml_updateParentControl is set at the
' end of the constructor. Every change of the combo or either checkbox runs Prepocti again.
Imports TeldalinLNG

Public Class frmCasovePasmoComboBox
    Private ParentControl As CasovePasmoTextBox
    ''' <summary>
    ''' Stays False while the constructor sets up the controls. Events raised by assigning the combo
    ''' value or the checkbox states during loading then only refresh the display and do not
    ''' overwrite the parent's stored zone and offset.
    ''' </summary>
    Private ml_updateParentControl As Boolean = False
    Public Sub New(ByVal fo_control As CasovePasmoTextBox)

        InitializeComponent()
        lblSECLetni.Text = Lang.Text(12423, "letní čas")
        chkPasmoLetniCasJizni.Text = Lang.Text(12424, "letní čas (jižní polokoule!)")
        Label3.Text = Lang.Text(12425, "Místní čas:")
        Label6.Text = Lang.Text(12284, "SEČ:")
        chkPasmoLetniCasSever.Text = Lang.Text(12423, "letní čas")
        Label2.Text = Lang.Text(12426, "Posun:")
        Label4.Text = Lang.Text(12286, "proti SEČ")
        Me.Text = Lang.Text(12427, "Časové pásmo")
        Skinovani.AplikujSkin(Me, "")

        ParentControl = fo_control
        For Each lo_pasmo As CCasovePasmo In TeldaLiaModule.CasovaPasma.Values
            cmbCasovaPasma.AddItem(lo_pasmo.Nazev, lo_pasmo.ID)
        Next

        'Datum:
        If ParentControl.PlatnyLokalDatumCas Then
            lblLokalDatum.Text = ParentControl.LokalDatumCas.ToString("d/M/yyyy")
            lblLokalCas.Text = ParentControl.LokalDatumCas.ToString("H:mm")
        Else
            lblLokalDatum.Text = ""
            lblLokalCas.Text = ""
        End If

        ' An empty PasmoInfo means no zone has been chosen. The northern summer box then just
        ' follows whether the parent's date falls in daylight saving time under the machine's time
        ' zone rules.
        If ParentControl.PasmoInfo.Length = 0 Then
            cmbCasovaPasma.Value = Nothing
            If ParentControl.PlatnyLokalDatumCas Then
                chkPasmoLetniCasSever.Checked = ParentControl.LokalDatumCas.IsDaylightSavingTime()
            Else
                chkPasmoLetniCasSever.Checked = False
            End If
        Else
            Dim ls_pasmo As String = ParentControl.PasmoInfo
            Dim lb_letni As Boolean = False

            ' PasmoInfo is a zone ID with an optional trailing "L" for summer time. The "L" is
            ' removed so the rest can be used as a dictionary key.
            If ParentControl.PasmoInfo.EndsWith("L") Then
                lb_letni = True
                ls_pasmo = ls_pasmo.Substring(0, ls_pasmo.Length - 1)
            End If

            Dim lo_pasmo As CCasovePasmo = Nothing
            If TeldaLiaModule.CasovaPasma.ContainsKey(ls_pasmo) Then
                lo_pasmo = TeldaLiaModule.CasovaPasma(ls_pasmo)
            End If

            ' An ID that is not in the dictionary leaves the combo without a value, so Prepocti
            ' then clears the offset and date labels.
            If Not lo_pasmo Is Nothing Then
                cmbCasovaPasma.Value = lo_pasmo.ID
                ' Only the checkbox for the zone's hemisphere takes the flag. For any other
                ' summer-time type the "L" is ignored.
                If lo_pasmo.LetniCas = CCasovePasmo.TypLetniCas.SeverniPolokoule Then
                    chkPasmoLetniCasSever.Checked = lb_letni
                ElseIf lo_pasmo.LetniCas = CCasovePasmo.TypLetniCas.JizniPolokoule Then
                    chkPasmoLetniCasJizni.Checked = lb_letni
                End If
            End If

        End If

        ' Fills the labels and sets checkbox visibility once before write-back is enabled, so
        ' opening the form alone leaves the parent unchanged.
        Me.Prepocti()
        ml_updateParentControl = True
    End Sub

    Private Sub Prepocti()
        If ParentControl.PlatnyLokalDatumCas Then
            Dim ld_MojePasmoUTC As Double
            ' The application's own offset gains an hour when the parent's date is in daylight
            ' saving time, so the comparison uses the offset in force on that date.
            If ParentControl.LokalDatumCas.IsDaylightSavingTime() Then
                lblSECLetni.Text = TELDALINDefine.MojePasmo & ": " & TELDALINDefine.LetniCas
                ld_MojePasmoUTC = TELDALINDefine.MojePasmoUTC + 1
            Else
                lblSECLetni.Text = TELDALINDefine.MojePasmo & ": " & TELDALINDefine.ZimniCas
                ld_MojePasmoUTC = TELDALINDefine.MojePasmoUTC
            End If


            Dim ld_posun As Double = 0
            Dim ls_pasmo_info As String = ""

            If Not cmbCasovaPasma.Value Is Nothing _
                AndAlso TeldaLiaModule.CasovaPasma.ContainsKey(cmbCasovaPasma.Value.ToString) Then
                Dim lo_pasmo As CCasovePasmo = TeldaLiaModule.CasovaPasma(cmbCasovaPasma.Value.ToString)
                ls_pasmo_info = lo_pasmo.ID
                ld_posun = lo_pasmo.UTCPosun

                If lo_pasmo.LetniCas = CCasovePasmo.TypLetniCas.SeverniPolokoule Then
                    chkPasmoLetniCasSever.Visible = True
                    chkPasmoLetniCasJizni.Visible = False
                    If chkPasmoLetniCasSever.Checked Then
                        ld_posun += 1
                        ' The rebuilt PasmoInfo follows the format parsed in the constructor: the
                        ' zone ID, plus "L" when the visible summer box is checked.
                        ls_pasmo_info &= "L"
                    End If
                ElseIf lo_pasmo.LetniCas = CCasovePasmo.TypLetniCas.JizniPolokoule Then
                    chkPasmoLetniCasSever.Visible = False
                    chkPasmoLetniCasJizni.Visible = True
                    If chkPasmoLetniCasJizni.Checked Then
                        ld_posun += 1
                        ls_pasmo_info &= "L"
                    End If
                Else
                    chkPasmoLetniCasSever.Visible = False
                    chkPasmoLetniCasJizni.Visible = False
                End If

                ' Example: a zone with UTCPosun 3 and northern summer checked gives 4. If
                ' MojePasmoUTC is 1 and the date is not in summer time, the difference is 3, so
                ' 14:00 local is shown as 11:00 in the own zone.
                Dim ld_posun_od_SEC As Double = ld_posun - ld_MojePasmoUTC
                lblPosun.Text = CasovePasmoTextBox.CasovyPosunDoubleNaString(ld_posun_od_SEC)
                lblSECDatum.Text = ParentControl.LokalDatumCas.AddHours(-ld_posun_od_SEC).ToString("d/M/yyyy")
                lblSECCas.Text = ParentControl.LokalDatumCas.AddHours(-ld_posun_od_SEC).ToString("H:mm")

                If ml_updateParentControl Then
                    ParentControl.PosunFloat = ld_posun_od_SEC
                    ParentControl.PasmoInfo = ls_pasmo_info
                End If
            Else
                chkPasmoLetniCasSever.Visible = False
                chkPasmoLetniCasJizni.Visible = False
                lblPosun.Text = ""
                lblSECDatum.Text = ""
                lblSECCas.Text = ""
            End If
        Else
            chkPasmoLetniCasSever.Visible = False
            chkPasmoLetniCasJizni.Visible = False
            lblPosun.Text = ""
            lblSECDatum.Text = ""
            lblSECCas.Text = ""
        End If
    End Sub


    Private Sub cmbCasovaPasma_ValueOrTextChanged() Handles cmbCasovaPasma.ValueOrTextChanged
        Me.Prepocti()
    End Sub

    Private Sub chkPasmoLetniCasJizni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPasmoLetniCasJizni.CheckedChanged
        Me.Prepocti()
    End Sub

    Private Sub chkPasmoLetniCasSever_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPasmoLetniCasSever.CheckedChanged
        Me.Prepocti()
    End Sub

    Private Sub lblPosun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPosun.Click

    End Sub
End Class
