<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CasovePasmoTextBox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CasovePasmoTextBox))
        Me.txtPosun = New System.Windows.Forms.TextBox
        Me.imlSipky = New System.Windows.Forms.ImageList(Me.components)
        Me.imgDown = New System.Windows.Forms.PictureBox
        Me.tmrUpDown = New System.Windows.Forms.Timer(Me.components)
        Me.imgUp = New System.Windows.Forms.PictureBox
        Me.imgZeme = New System.Windows.Forms.PictureBox
        Me.imlZeme = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.imgDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgZeme, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtPosun
        '
        Me.txtPosun.BackColor = System.Drawing.SystemColors.Window
        Me.txtPosun.Location = New System.Drawing.Point(0, 0)
        Me.txtPosun.Name = "txtPosun"
        Me.txtPosun.Size = New System.Drawing.Size(36, 20)
        Me.txtPosun.TabIndex = 8
        Me.txtPosun.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'imlSipky
        '
        Try
            If Not PracCest.AlternativniNacteniImageListu(Me.imlSipky, "imlSipky@CasovePasmoTextBox.Designer.vb") Then
                Me.imlSipky.ImageStream = CType(resources.GetObject("imlSipky.ImageStream"), System.Windows.Forms.ImageListStreamer)
                Me.imlSipky.TransparentColor = System.Drawing.Color.Magenta
                Me.imlSipky.Images.SetKeyName(0, "")
                Me.imlSipky.Images.SetKeyName(1, "")
                Me.imlSipky.Images.SetKeyName(2, "")
                Me.imlSipky.Images.SetKeyName(3, "")
                Me.imlSipky.Images.SetKeyName(4, "")
                Me.imlSipky.Images.SetKeyName(5, "")
                Me.imlSipky.Images.SetKeyName(6, "")
                Me.imlSipky.Images.SetKeyName(7, "")
                PracCest.ImageListNacten(Me.imlSipky, "imlSipky@CasovePasmoTextBox.Designer.vb")
            End If
        Catch
            PracCest.ChybaNacteniImageListu(Me.imlSipky, Nothing)
        End Try
        '
        'imgDown
        '
        Me.imgDown.Location = New System.Drawing.Point(36, 10)
        Me.imgDown.Name = "imgDown"
        Me.imgDown.Size = New System.Drawing.Size(10, 10)
        Me.imgDown.TabIndex = 7
        Me.imgDown.TabStop = False
        '
        'tmrUpDown
        '
        '
        'imgUp
        '
        Me.imgUp.Location = New System.Drawing.Point(36, 0)
        Me.imgUp.Name = "imgUp"
        Me.imgUp.Size = New System.Drawing.Size(10, 10)
        Me.imgUp.TabIndex = 6
        Me.imgUp.TabStop = False
        '
        'imgZeme
        '
        Me.imgZeme.Location = New System.Drawing.Point(46, 0)
        Me.imgZeme.Name = "imgZeme"
        Me.imgZeme.Size = New System.Drawing.Size(20, 20)
        Me.imgZeme.TabIndex = 5
        Me.imgZeme.TabStop = False
        '
        'imlZeme
        '
        Try
            If Not PracCest.AlternativniNacteniImageListu(Me.imlZeme, "imlZeme@CasovePasmoTextBox.Designer.vb") Then
                Me.imlZeme.ImageStream = CType(resources.GetObject("imlZeme.ImageStream"), System.Windows.Forms.ImageListStreamer)
                Me.imlZeme.TransparentColor = System.Drawing.Color.Magenta
                Me.imlZeme.Images.SetKeyName(0, "PasmaReady.bmp")
                Me.imlZeme.Images.SetKeyName(1, "PasmaDown.bmp")
                Me.imlZeme.Images.SetKeyName(2, "PasmaUp.bmp")
                Me.imlZeme.Images.SetKeyName(3, "pasmaDisabled.bmp")
                PracCest.ImageListNacten(Me.imlZeme, "imlZeme@CasovePasmoTextBox.Designer.vb")
            End If
        Catch
            PracCest.ChybaNacteniImageListu(Me.imlZeme, Nothing)
        End Try
        '
        'CasovePasmoTextBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtPosun)
        Me.Controls.Add(Me.imgDown)
        Me.Controls.Add(Me.imgUp)
        Me.Controls.Add(Me.imgZeme)
        Me.Name = "CasovePasmoTextBox"
        Me.Size = New System.Drawing.Size(66, 20)
        CType(Me.imgDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgZeme, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPosun As System.Windows.Forms.TextBox
    Friend WithEvents imlSipky As System.Windows.Forms.ImageList
    Friend WithEvents imgDown As System.Windows.Forms.PictureBox
    Friend WithEvents tmrUpDown As System.Windows.Forms.Timer
    Friend WithEvents imgUp As System.Windows.Forms.PictureBox
    Friend WithEvents imgZeme As System.Windows.Forms.PictureBox
    Friend WithEvents imlZeme As System.Windows.Forms.ImageList

End Class
