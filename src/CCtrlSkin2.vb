Imports TeldalinLNG.Skinovani

Public Class CCtrlSkin2

    Public Shared Nahled As String = "KJ"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AplikujSkin(Me)

        For Each skin As CSkin In SlovnikVsechSkinu.Values

            Dim wid As New RadioButton
            wid.Tag = skin
            wid.Appearance = Appearance.Button
            wid.AutoSize = False
            ' Subtracting the margins and 25 more pixels keeps each button narrower than the
            ' panel, so every row holds exactly one skin.
            wid.Width = flSkiny.Width - flSkiny.Margin.Left - flSkiny.Margin.Right - 25
            wid.Height = 250
            wid.TextAlign = ContentAlignment.BottomCenter
            wid.Image = skin.Nahled(Nahled)
            wid.Text = skin.Nazev
            Me.flSkiny.Controls.Add(wid)
        Next
    End Sub

    Public Sub UlozVyber()

        ' Saves nothing when no button is checked.
        For Each wid As RadioButton In Me.flSkiny.Controls
            If wid.Checked Then
                NastavSkin(wid.Tag)
            End If
        Next
    End Sub

End Class
