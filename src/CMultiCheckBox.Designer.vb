<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CMultiCheckBox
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CMultiCheckBox))
    Me.txtText = New System.Windows.Forms.TextBox
    Me.imgCheck = New System.Windows.Forms.PictureBox
    Me.imlCheck = New System.Windows.Forms.ImageList(Me.components)
    CType(Me.imgCheck, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'txtText
    '
    Me.txtText.BackColor = System.Drawing.SystemColors.Window
    Me.txtText.Location = New System.Drawing.Point(0, 0)
    Me.txtText.Name = "txtText"
    Me.txtText.Size = New System.Drawing.Size(208, 20)
    Me.txtText.TabIndex = 0
    '
    'imgCheck
    '
    Me.imgCheck.Location = New System.Drawing.Point(208, 0)
    Me.imgCheck.Name = "imgCheck"
    Me.imgCheck.Size = New System.Drawing.Size(20, 20)
    Me.imgCheck.TabIndex = 5
    Me.imgCheck.TabStop = False
    '
    'imlCheck
    '
    Try
      If Not PracCest.AlternativniNacteniImageListu(Me.imlCheck, "imlCheck@CMultiCheckBox.Designer.vb") Then
        Me.imlCheck.ImageStream = CType(resources.GetObject("imlCheck.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlCheck.TransparentColor = System.Drawing.Color.Magenta
        Me.imlCheck.Images.SetKeyName(0, "CheckReady.bmp")
        Me.imlCheck.Images.SetKeyName(1, "CheckDown.bmp")
        Me.imlCheck.Images.SetKeyName(2, "CheckUp.bmp")
        Me.imlCheck.Images.SetKeyName(3, "CheckDisabled.bmp")
        Me.imlCheck.Images.SetKeyName(4, "TreeVIewReady.bmp")
        Me.imlCheck.Images.SetKeyName(5, "TreeViewDown.bmp")
        Me.imlCheck.Images.SetKeyName(6, "TreeViewUp.bmp")
        Me.imlCheck.Images.SetKeyName(7, "TreeViewDisabled.bmp")
        PracCest.ImageListNacten(Me.imlCheck, "imlCheck@CMultiCheckBox.Designer.vb")
      End If
    Catch ex As Exception
      PracCest.ChybaNacteniImageListu(Me.imlCheck, Nothing)
    End Try
    '
    'CMultiCheckBox
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.txtText)
    Me.Controls.Add(Me.imgCheck)
    Me.Name = "CMultiCheckBox"
    Me.Size = New System.Drawing.Size(228, 20)
    CType(Me.imgCheck, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents txtText As System.Windows.Forms.TextBox
  Friend WithEvents imgCheck As System.Windows.Forms.PictureBox
  Friend WithEvents imlCheck As System.Windows.Forms.ImageList
End Class
