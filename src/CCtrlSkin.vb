' Lets the user pick a skin from a combo box of name/path pairs and shows a preview for the
' current Nahled value. Ctrl+click on the preview copies the skin's XML to the clipboard.
' UlozZmenu stores the chosen skin for next time and reports whether it differs from the active
' one.
Imports TeldalinLNG
Imports TeldalinLNG.Skinovani

Public Class CCtrlSkin

    Private _Nahled As String = ""

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        lblNahledNeni.Text = Lang.Text(9560, "Náhled není") & vbCrLf & Lang.Text(9561, "k dispozici")
        AplikujSkin(Me, "")

        ' The index is the position the active skin's entry will get. If no path matches, the
        ' first entry stays selected.
        Dim vybrany As Integer = 0
        For Each polozka As CSkin In SlovnikVsechSkinu.Values
            If polozka.Cesta = AktualniSkin.Cesta Then vybrany = cmbSkin.Items.Count
            cmbSkin.Items.Add(New KeyValuePair(Of String, String)(polozka.Nazev, polozka.Cesta))
        Next
        cmbSkin.SelectedIndex = vybrany
    End Sub

    Public Property Nahled() As String
        Get
            Return _Nahled
        End Get
        Set(ByVal value As String)
            _Nahled = value
            ' Calls the selection handler directly so a new preview name redraws the image at
            ' once.
            cmbSkin_SelectedValueChanged(Nothing, Nothing)
        End Set
    End Property

    Public Function UlozZmenu() As Boolean
        ' Returns False with nothing stored when no entry is selected.
        If cmbSkin.SelectedItem Is Nothing Then Return False

        Dim cesta As String = CType(cmbSkin.SelectedItem, KeyValuePair(Of String, String)).Value
        Dim zmena As Boolean = cesta <> AktualniSkin.Cesta
        ' The choice is stored even when it matches the active skin. The return value only tells
        ' the caller whether anything changed.
        NastavSkinProPriste(Skin(cesta))
        Return zmena
    End Function

    Private Sub Nahled_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgNahled.Click, lblNahledNeni.Click
        If Control.ModifierKeys = Keys.Control Then
            If cmbSkin.SelectedItem Is Nothing Then Return
            Dim cesta As String = CType(cmbSkin.SelectedItem, KeyValuePair(Of String, String)).Value
            Skin(cesta).XmlDoSchranky()
        End If
    End Sub

    Private Sub cmbSkin_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSkin.SelectedValueChanged
        If cmbSkin.SelectedItem Is Nothing Then Return

        Dim cesta As String = CType(cmbSkin.SelectedItem, KeyValuePair(Of String, String)).Value
        Dim obrazek As Image = Skin(cesta).Nahled(Nahled, -1, -1)
        imgNahled.BackgroundImage = obrazek
        ' A preview that is missing or larger than the box is zoomed to fit. A smaller one is
        ' centered so it keeps its size.
        If obrazek Is Nothing OrElse obrazek.Width > imgNahled.Width OrElse obrazek.Height > imgNahled.Height Then
            imgNahled.BackgroundImageLayout = ImageLayout.Zoom
        Else
            imgNahled.BackgroundImageLayout = ImageLayout.Center
        End If
        lblNahledNeni.Visible = obrazek Is Nothing
    End Sub

End Class
