' Implements a user control that shows an item name with an optional icon and, at the right edge,
' a button drawn from an image list. A click on any part, or the Space key, raises ButtonClicked,
' or ReadOnlyClicked when the control is read-only; a disabled control raises neither. The
' Enabled, read-only and focus states share two routines: SetButton picks the button's image
' offset and Barvicky picks the colours. SetReadOnly and EnabledChanged run both and then repaint.
' Resize places the button flush right and gives the background and label the remaining width.
Imports TeldalinLNG

Public Class CItemTextBox

#Region "Events"
    Public Event ButtonClicked()
    Public Event ReadOnlyClicked()
#End Region

    ''' <summary>
    ''' First image in imlButton for this control's button; the state offset in mn_ButtonImageIndex
    ''' is added to it when painting.
    ''' </summary>
    Private mn_BaseButton As Integer
    ''' <summary>
    ''' State offset: 0 normal, 1 pressed, 2 hover, 3 disabled or read-only. With base 4, a hovered
    ''' button draws image 6.
    ''' </summary>
    Private mn_ButtonImageIndex As Integer
    Private ml_hasFocus As Boolean = False
    Private ml_readonly As Boolean = False
    Private ml_hideButton As Boolean = False

    Public Sub New()
        InitializeComponent()
        Skinovani.AplikujSkin(Me, "")
        mn_BaseButton = 0
    End Sub

#Region "Properties"
    Public Property BaseImageIndex() As Integer
        Get
            Return mn_BaseButton
        End Get
        Set(ByVal Value As Integer)
            mn_BaseButton = Value
        End Set
    End Property

    Public Property IkonaImageList() As ImageList
        Get
            Return imgIkona.ImageList
        End Get
        Set(ByVal Value As ImageList)
            imgIkona.ImageList = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting -1 hides the icon and starts the label at 4 pixels; otherwise the label starts one
    ''' pixel right of the icon. For example, an icon at Left 2 with Width 16 gives a label Left of
    ''' 19, and a 200-pixel background then gives a label width of 200 - 19 - 2 = 179.
    ''' </summary>
    Public Property IkonaImageIndex() As Integer
        Get
            Return imgIkona.ImageIndex
        End Get
        Set(ByVal Value As Integer)
            imgIkona.ImageIndex = Value
            If Value = -1 Then
                imgIkona.Visible = False
                lblName.Left = 4
            Else
                imgIkona.Visible = True
                lblName.Left = imgIkona.Left + imgIkona.Width + 1
            End If
            lblName.Width = txtPodklad.Width - lblName.Left - 2
        End Set
    End Property

    Public Property IkonaImageKey() As String
        Get
            Return imgIkona.ImageKey
        End Get
        Set(ByVal Value As String)
            imgIkona.ImageKey = Value
        End Set
    End Property

    Public Property ItemName() As String
        Get
            Return lblName.Text
        End Get
        Set(ByVal Value As String)
            lblName.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' The id lives in the label's Tag, so an id that was never set reads back as 0 through
    ''' Convert.ToInt32.
    ''' </summary>
    Public Property ItemId() As Integer
        Get
            Return Convert.ToInt32(lblName.Tag)
        End Get
        Set(ByVal Value As Integer)
            lblName.Tag = Value
        End Set
    End Property

    ''' <summary>
    ''' Width the button strip takes beyond the text area.
    ''' </summary>
    Public ReadOnly Property SirkaPlus() As Integer
        Get
            Return imgButton.Width
        End Get
    End Property
#End Region

#Region "Methods"
    ''' <summary>
    ''' SetButton must run before Refresh so that the repaint uses the disabled or normal image.
    ''' </summary>
    Public Overloads Sub SetReadOnly(ByVal value As Boolean)
        ml_readonly = value
        SetButton()
        Barvicky()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' The flag makes every later resize give the background the full width, not only this
    ''' immediate relayout.
    ''' </summary>
    Public Overloads Sub HideButton()
        imgButton.Visible = False
        ml_hideButton = True
        ResizeControls(Nothing, Nothing)
    End Sub
#End Region

#Region "Events"

    Private Sub imgButton_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles imgButton.Paint
        'imlButton to vykresli napravo do imgButton
        imlButton.Draw(e.Graphics, 2, (Height - 16) \ 2, mn_BaseButton + mn_ButtonImageIndex)
    End Sub

    ''' <summary>
    ''' The hover, leave and press images change only when the button is usable, so a disabled or
    ''' read-only button keeps offset 3.
    ''' </summary>
    Private Sub imgButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgButton.MouseEnter
        If Me.Enabled = True AndAlso ml_readonly = False Then
            mn_ButtonImageIndex = 2
            imgButton.Refresh()
        End If
    End Sub

    Private Sub imgButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgButton.MouseLeave
        If Me.Enabled = True AndAlso ml_readonly = False Then
            mn_ButtonImageIndex = 0
            imgButton.Refresh()
        End If
    End Sub

    Private Sub imgButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgButton.MouseDown
        If Me.Enabled = True AndAlso ml_readonly = False Then
            mn_ButtonImageIndex = 1
            imgButton.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' After a normal release the image returns to hover, because the pointer is still over the
    ''' button. A read-only release leaves the image unchanged.
    ''' </summary>
    Private Sub imgButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgButton.MouseUp
        If Me.Enabled = True Then
            If ml_readonly Then
                RaiseEvent ReadOnlyClicked()
            Else
                mn_ButtonImageIndex = 2
                imgButton.Refresh()
                RaiseEvent ButtonClicked()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles clicks on both the icon and the background, so the whole area acts as the button.
    ''' </summary>
    Private Sub imgIkona_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgIkona.Click, txtPodklad.Click
        If Me.Enabled = True Then
            If ml_readonly Then
                RaiseEvent ReadOnlyClicked()
            Else
                RaiseEvent ButtonClicked()
            End If
        End If
    End Sub

    Private Sub lblName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblName.Click
        If Me.Enabled = True Then
            If ml_readonly Then
                RaiseEvent ReadOnlyClicked()
            Else
                RaiseEvent ButtonClicked()
            End If
        End If
    End Sub

    Private Sub SetButton()
        If Me.Enabled = True AndAlso ml_readonly = False Then
            mn_ButtonImageIndex = 0
        Else
            mn_ButtonImageIndex = 3
        End If
    End Sub

    ''' <summary>
    ''' The focus highlight applies only when the control is enabled and editable; otherwise every
    ''' part uses button-face colours whatever the focus is.
    ''' </summary>
    Private Sub Barvicky()
        If Me.Enabled = True AndAlso ml_readonly = False Then
            If ml_hasFocus Then
                txtPodklad.BackColor = Skinovani.Barva("SystemColors.Highlight", True, False)
                imgIkona.BackColor = Skinovani.Barva("SystemColors.Highlight", True, False)
                lblName.BackColor = Skinovani.Barva("SystemColors.Highlight", True, False)
                lblName.ForeColor = Skinovani.Barva("SystemColors.HighlightText", False, False)
            Else
                txtPodklad.BackColor = Skinovani.Barva("SystemColors.Window", True, False)
                imgIkona.BackColor = Skinovani.Barva("SystemColors.Window", True, False)
                lblName.BackColor = Skinovani.Barva("SystemColors.Window", True, False)
                lblName.ForeColor = Skinovani.Barva("SystemColors.WindowText", True, False)
            End If
        Else
            txtPodklad.BackColor = Skinovani.Barva("SystemColors.ButtonFace", True, False)
            imgIkona.BackColor = Skinovani.Barva("SystemColors.ButtonFace", True, False)
            lblName.BackColor = Skinovani.Barva("SystemColors.ButtonFace", True, False)
            lblName.ForeColor = Skinovani.Barva("SystemColors.ControlText", True, False)
        End If
    End Sub

    Private Sub Control_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        SetButton()
        Barvicky()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Only the colours depend on focus; the button image does not.
    ''' </summary>
    Private Sub CItemTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        ml_hasFocus = True
        Barvicky()
    End Sub

    Private Sub CItemTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        ml_hasFocus = False
        Barvicky()
    End Sub

    Private Sub CItemTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Space behaves like a click, so the control can be used from the keyboard.
        If e.KeyCode = Keys.Space Then
            If Me.Enabled = True Then
                If ml_readonly Then
                    RaiseEvent ReadOnlyClicked()
                Else
                    RaiseEvent ButtonClicked()
                End If
            End If
        End If
    End Sub

    Private Sub CItemTextBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        If Me.Enabled = True Then
            If ml_readonly Then
                RaiseEvent ReadOnlyClicked()
            Else
                RaiseEvent ButtonClicked()
            End If
        End If
    End Sub

    Private Sub ResizeControls(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' ResumeLayout sits in Finally so that layout is never left suspended if a size assignment
        ' throws.
        Me.SuspendLayout()
        Try
            If ml_hideButton Then
                txtPodklad.Width = Width
                txtPodklad.Height = Height
            Else
                imgButton.Top = 0
                imgButton.Height = Height
                ' With Width 150 and a 20-pixel button, the button sits at Left 130 and the
                ' background is 130 wide.
                imgButton.Left = Width - imgButton.Width
                txtPodklad.Width = imgButton.Left
                txtPodklad.Height = Height
            End If
            imgIkona.Height = Height - 6
            lblName.Height = Height - 7
            ' The label width uses the same formula as in IkonaImageIndex, so the label stays
            ' inside the background after either change.
            lblName.Width = txtPodklad.Width - lblName.Left - 2
        Finally
            Me.ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Reruns the layout without a Resize event, for example after changes made outside.
    ''' </summary>
    Public Sub RefreshControl()
        ResizeControls(Nothing, Nothing)
    End Sub

#End Region

End Class
