''' <summary>
''' A list entry showing a text and an icon, where the icon swaps image on hover and a click on it
''' asks the owner, through Odstanit, to remove this entry.
''' </summary>
Public Class ctrlItemListItem

#Region " UDÁLOSTI : OdstanitEvent "

    ''' <summary>
    ''' Passes the entry itself, so the handler knows which entry to remove.
    ''' </summary>
    Public Event Odstanit(ByVal sender As ctrlItemListItem)
#End Region

#Region " VÝLUHY UDÁLOSTI "

    Private Sub lblIkona_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblIkona.MouseEnter
        ' Image index 1 is the hover image; MouseLeave restores index 0.
        lblIkona.ImageIndex = 1
    End Sub
    Private Sub lblIkona_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblIkona.MouseLeave
        lblIkona.ImageIndex = 0
    End Sub
    Private Sub lblIkona_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblIkona.Click
        RaiseEvent Odstanit(Me)
    End Sub

#End Region

#Region " ATRIBUTOVÉ PROMMÉNNÉ "

    ''' <summary>
    ''' Starts at -1 until a caller assigns an Id.
    ''' </summary>
    Private _Id As Integer
    Private _Popis As String

#End Region

#Region " KONSTRUKTOR "

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _Id = -1
        _Popis = ""

    End Sub

#End Region

#Region " PROPERTIES "

    Public Property Id() As Integer
        Get
            Return _Id
        End Get
        Set(ByVal Value As Integer)
            _Id = Value
        End Set
    End Property
    Public Property Popis() As String
        Get
            Return _Popis
        End Get
        Set(ByVal Value As String)
            ' The setter also writes the text to lblPopis, so the label always shows the current
            ' Popis.
            _Popis = Value
            '
            lblPopis.Text = _Popis
        End Set
    End Property

#End Region

End Class
