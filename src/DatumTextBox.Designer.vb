Partial Public Class DatumTextBox
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer
    Friend WithEvents txtPodklad As System.Windows.Forms.TextBox
    Friend WithEvents txtDen As System.Windows.Forms.TextBox
    Friend WithEvents imgCalen As System.Windows.Forms.PictureBox
    Friend WithEvents imlCalen As System.Windows.Forms.ImageList
    Friend WithEvents txtMesic As System.Windows.Forms.TextBox
    Friend WithEvents txtRok As System.Windows.Forms.TextBox
    Friend WithEvents lblDen As System.Windows.Forms.Label
    Friend WithEvents lblMesic As System.Windows.Forms.Label

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        '
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DatumTextBox))
        Me.imgCalen = New System.Windows.Forms.PictureBox
        Me.imlCalen = New System.Windows.Forms.ImageList(Me.components)
        Me.txtDen = New System.Windows.Forms.TextBox
        Me.lblDen = New System.Windows.Forms.Label
        Me.lblMesic = New System.Windows.Forms.Label
        Me.txtMesic = New System.Windows.Forms.TextBox
        Me.txtRok = New System.Windows.Forms.TextBox
        Me.txtPodklad = New System.Windows.Forms.TextBox
        CType(Me.imgCalen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgCalen
        '
        Me.imgCalen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgCalen.Location = New System.Drawing.Point(110, 0)
        Me.imgCalen.Name = "imgCalen"
        Me.imgCalen.Size = New System.Drawing.Size(20, 20)
        Me.imgCalen.TabIndex = 6
        Me.imgCalen.TabStop = False
        '
        'imlCalen
        '
        Try
            'if al->TRUE, AlternativniNacteniImageListu() already assigned ImageStream and ImageList Tags
            If Not PracCest.AlternativniNacteniImageListu(Me.imlCalen, "imlCalen@DatumTextBox.vb") Then
                Me.imlCalen.ImageStream = CType(resources.GetObject("imlCalen.ImageStream"), System.Windows.Forms.ImageListStreamer)
                Me.imlCalen.TransparentColor = System.Drawing.Color.Magenta
                Me.imlCalen.Images.SetKeyName(0, "")
                Me.imlCalen.Images.SetKeyName(1, "")
                Me.imlCalen.Images.SetKeyName(2, "")
                Me.imlCalen.Images.SetKeyName(3, "")
                PracCest.ImageListNacten(Me.imlCalen, "imlCalen@DatumTextBox.vb")
            End If
        Catch
            PracCest.ChybaNacteniImageListu(Me.imlCalen, Nothing)
        End Try

        '
        'txtDen
        '
        Me.txtDen.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDen.Location = New System.Drawing.Point(2, 4)
        Me.txtDen.MaxLength = 2
        Me.txtDen.Name = "txtDen"
        Me.txtDen.Size = New System.Drawing.Size(15, 13)
        Me.txtDen.TabIndex = 9
        Me.txtDen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDen
        '
        Me.lblDen.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblDen.Location = New System.Drawing.Point(18, 4)
        Me.lblDen.Name = "lblDen"
        Me.lblDen.Size = New System.Drawing.Size(3, 14)
        Me.lblDen.TabIndex = 10
        Me.lblDen.Text = "."
        '
        'lblMesic
        '
        Me.lblMesic.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMesic.BackColor = System.Drawing.SystemColors.Window
        Me.lblMesic.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblMesic.Location = New System.Drawing.Point(37, 4)
        Me.lblMesic.Name = "lblMesic"
        Me.lblMesic.Size = New System.Drawing.Size(70, 14)
        Me.lblMesic.TabIndex = 12
        Me.lblMesic.Text = "."
        '
        'txtMesic
        '
        Me.txtMesic.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMesic.Location = New System.Drawing.Point(21, 4)
        Me.txtMesic.MaxLength = 2
        Me.txtMesic.Name = "txtMesic"
        Me.txtMesic.Size = New System.Drawing.Size(15, 13)
        Me.txtMesic.TabIndex = 11
        Me.txtMesic.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRok
        '
        Me.txtRok.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRok.Location = New System.Drawing.Point(41, 4)
        Me.txtRok.MaxLength = 4
        Me.txtRok.Name = "txtRok"
        Me.txtRok.Size = New System.Drawing.Size(27, 13)
        Me.txtRok.TabIndex = 13
        Me.txtRok.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPodklad
        '
        Me.txtPodklad.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPodklad.BackColor = System.Drawing.SystemColors.Window
        Me.txtPodklad.ForeColor = System.Drawing.SystemColors.Window
        Me.txtPodklad.Location = New System.Drawing.Point(0, 0)
        Me.txtPodklad.Name = "txtPodklad"
        Me.txtPodklad.ReadOnly = True
        Me.txtPodklad.Size = New System.Drawing.Size(110, 20)
        Me.txtPodklad.TabIndex = 14
        Me.txtPodklad.TabStop = False
        Me.txtPodklad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DatumTextBox
        '
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.imgCalen)
        Me.Controls.Add(Me.txtRok)
        Me.Controls.Add(Me.lblMesic)
        Me.Controls.Add(Me.txtMesic)
        Me.Controls.Add(Me.lblDen)
        Me.Controls.Add(Me.txtDen)
        Me.Controls.Add(Me.txtPodklad)
        Me.Name = "DatumTextBox"
        Me.Size = New System.Drawing.Size(130, 21)
        CType(Me.imgCalen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
