<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CItemTextBox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CItemTextBox))
        Me.imgButton = New System.Windows.Forms.PictureBox
        Me.imgIkona = New System.Windows.Forms.Label
        Me.imlButton = New System.Windows.Forms.ImageList(Me.components)
        Me.lblName = New System.Windows.Forms.Label
        Me.txtPodklad = New System.Windows.Forms.TextBox
        CType(Me.imgButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgButton
        '
        Me.imgButton.Location = New System.Drawing.Point(130, 0)
        Me.imgButton.Name = "imgButton"
        Me.imgButton.Size = New System.Drawing.Size(20, 22)
        Me.imgButton.TabIndex = 8
        Me.imgButton.TabStop = False
        '
        'imgIkona
        '
        Me.imgIkona.BackColor = System.Drawing.SystemColors.Window
        Me.imgIkona.Location = New System.Drawing.Point(2, 2)
        Me.imgIkona.Name = "imgIkona"
        Me.imgIkona.Size = New System.Drawing.Size(18, 16)
        Me.imgIkona.TabIndex = 9
        '
        'imlButton
        '
        Try
            If PracCest.AlternativniNacteniImageListu(Me.imlButton, "imlButton@CItemTextBox.Designer.vb") = False Then
                Me.imlButton.ImageStream = CType(resources.GetObject("imlButton.ImageStream"), System.Windows.Forms.ImageListStreamer)
                Me.imlButton.TransparentColor = System.Drawing.Color.Magenta
                Me.imlButton.Images.SetKeyName(0, "AutaReady.bmp")
                Me.imlButton.Images.SetKeyName(1, "AutaDown.bmp")
                Me.imlButton.Images.SetKeyName(2, "AutaUp.bmp")
                Me.imlButton.Images.SetKeyName(3, "AutaDisabled.bmp")
                Me.imlButton.Images.SetKeyName(4, "LidiReady.bmp")
                Me.imlButton.Images.SetKeyName(5, "LidiDown.bmp")
                Me.imlButton.Images.SetKeyName(6, "LidiUp.bmp")
                Me.imlButton.Images.SetKeyName(7, "LidiDisabled.bmp")
                Me.imlButton.Images.SetKeyName(8, "KalenReady.bmp")
                Me.imlButton.Images.SetKeyName(9, "KalenDown.bmp")
                Me.imlButton.Images.SetKeyName(10, "KalenUp.bmp")
                Me.imlButton.Images.SetKeyName(11, "KalenDisabled.bmp")
                Me.imlButton.Images.SetKeyName(12, "CheckReady.bmp")
                Me.imlButton.Images.SetKeyName(13, "CheckDown.bmp")
                Me.imlButton.Images.SetKeyName(14, "CheckUp.bmp")
                Me.imlButton.Images.SetKeyName(15, "CheckDisabled.bmp")
                PracCest.ImageListNacten(Me.imlButton, "imlButton@CItemTextBox.Designer.vb")
            End If
        Catch
            PracCest.ChybaNacteniImageListu(Me.imlButton, Nothing)
        End Try
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.SystemColors.Window
        Me.lblName.Location = New System.Drawing.Point(21, 4)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(107, 15)
        Me.lblName.TabIndex = 10
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPodklad
        '
        Me.txtPodklad.Location = New System.Drawing.Point(0, 0)
        Me.txtPodklad.Multiline = True
        Me.txtPodklad.Name = "txtPodklad"
        Me.txtPodklad.Size = New System.Drawing.Size(130, 22)
        Me.txtPodklad.TabIndex = 11
        Me.txtPodklad.TabStop = False
        Me.txtPodklad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CItemTextBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.imgIkona)
        Me.Controls.Add(Me.imgButton)
        Me.Controls.Add(Me.txtPodklad)
        Me.Name = "CItemTextBox"
        Me.Size = New System.Drawing.Size(150, 22)
        CType(Me.imgButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents imgButton As System.Windows.Forms.PictureBox
    Friend WithEvents imgIkona As System.Windows.Forms.Label
    Friend WithEvents imlButton As System.Windows.Forms.ImageList
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtPodklad As System.Windows.Forms.TextBox

End Class
