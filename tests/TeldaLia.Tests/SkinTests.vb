Imports TeldalinLNG.Skinovani

Public Class SkinTests
    <Fact>
    Public Sub J26_CtrlSkinListsShippedSkinsAndSavesChangedChoice()
        NaVlakne(
            Sub()
                ' The saved skin is put back in Finally, so the next start is unaffected.
                Dim ulozeny As CSkin = AktualniSkin
                Dim ctrl As New CCtrlSkin
                Dim form As Form = Formular(ctrl)
                Dim cmbSkin As ComboBox = Clen(ctrl, "cmbSkin")
                Dim nazvy As New List(Of String)
                ' Items are pairs whose Key is the displayed skin name; exactly two skins ship.
                For Each polozka As KeyValuePair(Of String, String) In cmbSkin.Items
                    nazvy.Add(polozka.Key)
                Next
                Assert.Contains("Tmavý", nazvy)
                Assert.Equal(2, nazvy.Count)
                Try
                    ' 1 - index switches between the two entries; a skin other than the starting
                    ' one makes UlozZmenu return True, and going back to the starting one returns
                    ' False.
                    cmbSkin.SelectedIndex = 1 - cmbSkin.SelectedIndex
                    Assert.True(ctrl.UlozZmenu())
                    cmbSkin.SelectedIndex = 1 - cmbSkin.SelectedIndex
                    Assert.False(ctrl.UlozZmenu())
                    ' The dark skin ships a preview, the default one has none.
                    cmbSkin.SelectedIndex = nazvy.IndexOf("Tmavý")
                    Assert.NotNull(CType(Clen(ctrl, "imgNahled"), PictureBox).BackgroundImage)
                    Assert.False(CType(Clen(ctrl, "lblNahledNeni"), Label).Visible)
                    cmbSkin.SelectedIndex = 1 - nazvy.IndexOf("Tmavý")
                    Assert.Null(CType(Clen(ctrl, "imgNahled"), PictureBox).BackgroundImage)
                Finally
                    NastavSkinProPriste(ulozeny)
                    form.Close()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub J26_CtrlSkin2AppliesTheCheckedSkinToOpenForms()
        NaVlakne(
            Sub()
                Dim puvodni As CSkin = AktualniSkin
                Dim ctrl As New CCtrlSkin2
                Dim form As Form = Formular(ctrl)
                Try
                    Dim tlacitka As Control.ControlCollection = CType(Clen(ctrl, "flSkiny"), FlowLayoutPanel).Controls
                    ' One radio button for each known skin.
                    Assert.Equal(SlovnikVsechSkinu.Count, tlacitka.Count)
                    ' With nothing changed, UlozVyber keeps the same skin object.
                    ctrl.UlozVyber()
                    Assert.Same(puvodni, AktualniSkin)
                    For Each tlacitko As RadioButton In tlacitka
                        ' Only the button labelled Tmavý ends up checked.
                        tlacitko.Checked = tlacitko.Text = "Tmavý"
                    Next
                    ctrl.UlozVyber()
                    Assert.Equal("Tmavý", AktualniSkin.Nazev)
                    ' The choice is also kept for the next start.
                    Using klic As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\TELDALIN software\AUTOPLAN")
                        ' Saving stores the skin's Cesta as the TeldalinLNG.Skin value of this
                        ' key.
                        Assert.Equal(AktualniSkin.Cesta, klic.GetValue("TeldalinLNG.Skin"))
                    End Using
                    ' The open form takes the dark skin's background color at once.
                    Assert.Equal(ColorTranslator.FromHtml("#3C3F41").ToArgb(), form.BackColor.ToArgb())
                Finally
                    ' NastavSkin restores the live skin that this test changed.
                    NastavSkin(puvodni)
                    form.Close()
                End Try
            End Sub)
    End Sub
End Class
