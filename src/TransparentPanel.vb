Public Class TransparentPanel
    Inherits System.Windows.Forms.UserControl

    '--- konstruktor
    Public Sub New()

        ' Toto volání je vyžadováno Návrhářem objektů
        InitializeComponent()

        ' Přidat libovolný kód inicializace do  InitializeComponent
    End Sub

    '--- nastaveni pruhlednosti
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            ' Bit 32 is added to the extended window style. CreateParams is read when the handle
            ' is created, so the style applies from creation.
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            cp.ExStyle = (cp.ExStyle Or 32)
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Left empty so no background colour is painted under the panel.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        'Voláno proto, aby se zabránilo načrtnutí v základní metodě,
        'který by mohl namalovat pozadí s barvou vlastního ovládacího prvku.
    End Sub

    Public Overrides Sub Refresh()
        ' Invalidates the parent's area under this panel, children included, so whatever shows
        ' through gets repainted. This needs a Parent.
        MyBase.Parent.Invalidate(New Rectangle(Me.Location, Me.Size), True)
    End Sub
End Class
