Partial Class CasTextBox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtPodklad As System.Windows.Forms.TextBox
    Friend WithEvents txtVterina As System.Windows.Forms.TextBox
    Friend WithEvents lblMinuty As System.Windows.Forms.Label
    Friend WithEvents imlCas As System.Windows.Forms.ImageList
    Friend WithEvents txtMinuta As System.Windows.Forms.TextBox
    Friend WithEvents lblHodiny As System.Windows.Forms.Label
    Friend WithEvents txtHodina As System.Windows.Forms.TextBox
    Friend WithEvents imgCas As System.Windows.Forms.PictureBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CasTextBox))
        Me.txtVterina = New System.Windows.Forms.TextBox
        Me.lblMinuty = New System.Windows.Forms.Label
        Me.imlCas = New System.Windows.Forms.ImageList(Me.components)
        Me.txtMinuta = New System.Windows.Forms.TextBox
        Me.lblHodiny = New System.Windows.Forms.Label
        Me.txtHodina = New System.Windows.Forms.TextBox
        Me.imgCas = New System.Windows.Forms.PictureBox
        Me.txtPodklad = New System.Windows.Forms.TextBox
        CType(Me.imgCas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtVterina
        '
        Me.txtVterina.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVterina.Location = New System.Drawing.Point(41, 4)
        Me.txtVterina.MaxLength = 2
        Me.txtVterina.Name = "txtVterina"
        Me.txtVterina.Size = New System.Drawing.Size(15, 13)
        Me.txtVterina.TabIndex = 20
        Me.txtVterina.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMinuty
        '
        Me.lblMinuty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMinuty.BackColor = System.Drawing.SystemColors.Window
        Me.lblMinuty.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblMinuty.Location = New System.Drawing.Point(37, 4)
        Me.lblMinuty.Name = "lblMinuty"
        Me.lblMinuty.Size = New System.Drawing.Size(49, 14)
        Me.lblMinuty.TabIndex = 19
        Me.lblMinuty.Text = ":"
        Try
            If Not PracCest.AlternativniNacteniImageListu(Me.imlCas, "imlCas@CasTextBox.vb") Then
                Me.imlCas.ImageStream = CType(resources.GetObject("imlCas.ImageStream"), System.Windows.Forms.ImageListStreamer)
                Me.imlCas.TransparentColor = System.Drawing.Color.Magenta
                Me.imlCas.Images.SetKeyName(0, "CasReady.bmp")
                Me.imlCas.Images.SetKeyName(1, "CasDown.bmp")
                Me.imlCas.Images.SetKeyName(2, "CasUp.bmp")
                Me.imlCas.Images.SetKeyName(3, "CasDisabled.bmp")
                Me.imlCas.Images.SetKeyName(4, "IntervalReady.bmp")
                Me.imlCas.Images.SetKeyName(5, "IntervalDown.bmp")
                Me.imlCas.Images.SetKeyName(6, "IntervalUp.bmp")
                Me.imlCas.Images.SetKeyName(7, "IntervalDisabled.bmp")
                PracCest.ImageListNacten(Me.imlCas, "imlCas@CasTextBox.vb")
            End If
        Catch
            PracCest.ChybaNacteniImageListu(Me.imlCas, Nothing)
        End Try
        '
        'txtMinuta
        '
        Me.txtMinuta.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMinuta.Location = New System.Drawing.Point(21, 4)
        Me.txtMinuta.MaxLength = 2
        Me.txtMinuta.Name = "txtMinuta"
        Me.txtMinuta.Size = New System.Drawing.Size(15, 13)
        Me.txtMinuta.TabIndex = 18
        Me.txtMinuta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHodiny
        '
        Me.lblHodiny.BackColor = System.Drawing.SystemColors.Window
        Me.lblHodiny.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblHodiny.Location = New System.Drawing.Point(18, 4)
        Me.lblHodiny.Name = "lblHodiny"
        Me.lblHodiny.Size = New System.Drawing.Size(3, 14)
        Me.lblHodiny.TabIndex = 17
        Me.lblHodiny.Text = ":"
        '
        'txtHodina
        '
        Me.txtHodina.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHodina.Location = New System.Drawing.Point(2, 4)
        Me.txtHodina.MaxLength = 2
        Me.txtHodina.Name = "txtHodina"
        Me.txtHodina.Size = New System.Drawing.Size(15, 13)
        Me.txtHodina.TabIndex = 16
        Me.txtHodina.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'imgCas
        '
        Me.imgCas.Location = New System.Drawing.Point(96, 0)
        Me.imgCas.Name = "imgCas"
        Me.imgCas.Size = New System.Drawing.Size(20, 20)
        Me.imgCas.TabIndex = 15
        Me.imgCas.TabStop = False
        '
        'txtPodklad
        '
        Me.txtPodklad.BackColor = System.Drawing.SystemColors.Window
        Me.txtPodklad.ForeColor = System.Drawing.SystemColors.Window
        Me.txtPodklad.Location = New System.Drawing.Point(0, 0)
        Me.txtPodklad.Name = "txtPodklad"
        Me.txtPodklad.Size = New System.Drawing.Size(96, 20)
        Me.txtPodklad.TabIndex = 21
        Me.txtPodklad.TabStop = False
        Me.txtPodklad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CasTextBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtMinuta)
        Me.Controls.Add(Me.lblHodiny)
        Me.Controls.Add(Me.txtHodina)
        Me.Controls.Add(Me.imgCas)
        Me.Controls.Add(Me.txtVterina)
        Me.Controls.Add(Me.lblMinuty)
        Me.Controls.Add(Me.txtPodklad)
        Me.Name = "CasTextBox"
        Me.Size = New System.Drawing.Size(117, 20)
        CType(Me.imgCas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
