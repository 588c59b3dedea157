''' <summary>
''' A hyperlink-style user control made of an image label and a text label. Hovering over either
''' label sets ml_selected, and UpdateFont then recolours and underlines the text. Clicking either
''' label raises Click, but only while the control is enabled. The image is not kept by lblImage:
''' its Paint handler draws it from mo_imageList at mn_imageIndex. For that reason the ImageList and
''' ImageIndex setters only store the value and call Refresh.
''' </summary>
Public Class GraphicLink
    ' GraphicLink - Teldalin v NET verze - jeho ImageList + Label 
    ' Jeho inspirace Internetem

    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Carries no arguments, so handlers cannot tell whether the image or the text was clicked.
    ''' </summary>
    Public Event Click()

    ''' <summary>
    ''' UpdateFont reads both colour fields on every call, so the colour in use follows the enabled
    ''' and hover state rather than being fixed once.
    ''' </summary>
    Dim mo_normalColor As Color     ' normal (tusnej underline)
    Dim mo_selColor As Color        ' mouse over (normal underline)

    Dim mo_imageList As ImageList
    ''' <summary>
    ''' -1 means no image; lblImage_Paint draws only for an index from 0 to Images.Count - 1.
    ''' </summary>
    Dim mn_imageIndex As Integer

    Dim mc_tip As String

    ''' <summary>
    ''' True while the mouse is over either label; UpdateFont uses it to choose the hover look.
    ''' </summary>
    Dim ml_selected As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Default caption taken from TeldalinLNG.Lang.Text; callers normally replace it through
        ' Caption.
        lblText.Text = TeldalinLNG.Lang.Text(2983, "Odstranit vozidlo")

        ' The skin is applied before the colours below are set, so after construction the text
        ' colour is always mo_normalColor.
        TeldalinLNG.Skinovani.AplikujSkin(Me, "")

        ' Barvy by meli byt v resources, ale i v designeru
        mo_normalColor = Color.FromArgb(33, 93, 198)
        mo_selColor = Color.FromArgb(66, 142, 255)
        lblText.ForeColor = mo_normalColor
        mo_imageList = Nothing
        mn_imageIndex = -1
        mc_tip = ""
    End Sub

    ''' <summary>
    ''' Disabled takes precedence over hover: a disabled control stays silver and not underlined
    ''' even under the mouse. Each branch builds a new Font from the current one, which changes only
    ''' the style.
    ''' </summary>
    Private Sub UpdateFont()
        If Not Me.Enabled Then
            lblText.ForeColor = Color.Silver
            lblText.Font = New Font(lblText.Font, FontStyle.Regular)
        ElseIf ml_selected Then
            lblText.ForeColor = mo_selColor
            lblText.Font = New Font(lblText.Font, FontStyle.Underline)
        Else
            lblText.ForeColor = mo_normalColor
            lblText.Font = New Font(lblText.Font, FontStyle.Regular)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the look in step with Enabled, for example turning the text silver at once when the
    ''' control is disabled.
    ''' </summary>
    Private Sub Control_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged
        UpdateFont()
        Me.Refresh()
    End Sub

    Public Property Caption() As String
        Get
            Return lblText.Text
        End Get
        Set(ByVal Value As String)
            lblText.Text = Value
            Me.Refresh()
        End Set
    End Property

    Public Property NormalColor() As Color
        Get
            Return mo_normalColor
        End Get
        Set(ByVal Value As Color)
            mo_normalColor = Value
            ' Calls UpdateFont so the new colour shows at once, but only in the normal state;
            ' while hovered, the text keeps mo_selColor until the mouse leaves.
            UpdateFont()
            Me.Refresh()
        End Set
    End Property

    Public Property SelectColor() As Color
        Get
            Return mo_selColor
        End Get
        Set(ByVal Value As Color)
            mo_selColor = Value
            UpdateFont()
            Me.Refresh()
        End Set
    End Property

    Public Property ImageList() As ImageList
        Get
            Return mo_imageList
        End Get
        Set(ByVal Value As ImageList)
            mo_imageList = Value
            ' Refresh makes lblImage repaint, and its Paint handler reads the new list.
            Me.Refresh()
        End Set
    End Property

    Public Property ImageIndex() As Integer
        Get
            Return mn_imageIndex
        End Get
        Set(ByVal Value As Integer)
            ' No range check here; an index out of range simply draws nothing.
            mn_imageIndex = Value
            Me.Refresh()
        End Set
    End Property

    Public Property Tip() As String
        Get
            Return mc_tip
        End Get
        Set(ByVal Value As String)
            mc_tip = Value
            ' The same tip is set on both labels, so hovering over either one shows it.
            ShowTip.SetToolTip(lblImage, mc_tip)
            ShowTip.SetToolTip(lblText, mc_tip)
        End Set
    End Property


    ' pomocne zalezitosti pro formatovani fontu: neni enabled, kliknuto, ... viz. nize

    Private Sub lblText_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblText.MouseEnter
        ml_selected = True
        UpdateFont()
    End Sub

    Private Sub lblText_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblText.MouseLeave
        ml_selected = False
        UpdateFont()
    End Sub

    Private Sub lblImage_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblImage.MouseEnter
        ml_selected = True
        UpdateFont()
    End Sub

    Private Sub lblImage_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblImage.MouseLeave
        ml_selected = False
        UpdateFont()
    End Sub

    Private Sub lblImage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles lblImage.Paint
        ' Draws at the top-left corner of lblImage, and only when a list is set and the index is
        ' valid.
        If mo_imageList Is Nothing = False Then
            If mn_imageIndex >= 0 And mn_imageIndex < mo_imageList.Images.Count Then
                mo_imageList.Draw(e.Graphics, 0, 0, mn_imageIndex)
            End If
        End If
    End Sub

    Private Sub lblText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblText.Click
        ' The enabled check stops a disabled link from raising Click.
        If Me.Enabled Then
            RaiseEvent Click()
        End If
    End Sub

    Private Sub lblImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblImage.Click
        If Me.Enabled Then
            RaiseEvent Click()
        End If
    End Sub

    Public Sub RefreshSize()
        ' Sets the width to the right edge of the text label; for example, Left 20 and Width 80
        ' give a width of 100. Call it after changing Caption or the font so the control fits its
        ' text.
        Me.Width = lblText.Left + lblText.Width
    End Sub


    Private Sub GraphicLink_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.BackColorChanged
        ' Any exception from the assignment is swallowed, so lblText keeps its previous back
        ' colour; lblImage is not touched here.
        Try
            lblText.BackColor = Me.BackColor
        Catch
        End Try
    End Sub

End Class
