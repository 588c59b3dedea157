' Builds one button-style radio button per skin, each showing its preview and name, and applies
' the checked skin when UlozVyber is called.
Imports TeldalinLNG.Skinovani

Public Class CCtrlSkin2

    Public Shared Nahled As String = "KJ"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AplikujSkin(Me)

        For Each skin As CSkin In SlovnikVsechSkinu.Values

            Dim volba As New RadioButton
            volba.Tag = skin
            volba.Appearance = Appearance.Button
            volba.AutoSize = False
            ' Each button spans the panel width minus its margins and 25 more.
            volba.Width = flSkiny.Width - flSkiny.Margin.Left - flSkiny.Margin.Right - 25
            volba.Height = 250
            volba.TextAlign = ContentAlignment.BottomCenter
            volba.Image = skin.Nahled(Nahled)
            volba.Text = skin.Nazev
            Me.flSkiny.Controls.Add(volba)
        Next
    End Sub

    Public Sub UlozVyber()

        ' Only radio buttons are added to flSkiny, and radio buttons in one container exclude each
        ' other, so at most one skin is applied.
        For Each volba As RadioButton In Me.flSkiny.Controls
            If volba.Checked Then
                NastavSkin(volba.Tag)
            End If
        Next
    End Sub

End Class
