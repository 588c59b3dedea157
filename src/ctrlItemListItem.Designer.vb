<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrlItemListItem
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

    Friend WithEvents iml1 As System.Windows.Forms.ImageList
    Friend WithEvents lblIkona As System.Windows.Forms.Label
    Friend WithEvents lblPopis As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctrlItemListItem))
        Me.iml1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblIkona = New System.Windows.Forms.Label
        Me.lblPopis = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'iml1
        '
        Try
            If Not PracCest.AlternativniNacteniImageListu(iml1, "iml1@ctrlItemListItem.Designer.vb") Then
                Me.iml1.ImageStream = CType(resources.GetObject("iml1.ImageStream"), System.Windows.Forms.ImageListStreamer)
                Me.iml1.TransparentColor = System.Drawing.Color.Empty
                Me.iml1.Images.SetKeyName(0, "remove_gray_light_13x13.png")
                Me.iml1.Images.SetKeyName(1, "remove_gray_normal.png")
                PracCest.ImageListNacten(iml1, "iml1@ctrlItemListItem.Designer.vb")
            End If
        Catch
            PracCest.ChybaNacteniImageListu(iml1, Nothing)
        End Try
        '
        'lblIkona
        '
        Me.lblIkona.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblIkona.ImageIndex = 0
        Me.lblIkona.ImageList = Me.iml1
        Me.lblIkona.Location = New System.Drawing.Point(2, 0)
        Me.lblIkona.Name = "lblIkona"
        Me.lblIkona.Size = New System.Drawing.Size(13, 13)
        Me.lblIkona.TabIndex = 0
        '
        'lblPopis
        '
        Me.lblPopis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPopis.AutoSize = True
        Me.lblPopis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPopis.Location = New System.Drawing.Point(15, 0)
        Me.lblPopis.Name = "lblPopis"
        Me.lblPopis.Size = New System.Drawing.Size(0, 13)
        Me.lblPopis.TabIndex = 1
        Me.lblPopis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ctrlItemListItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.Controls.Add(Me.lblPopis)
        Me.Controls.Add(Me.lblIkona)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ctrlItemListItem"
        Me.Size = New System.Drawing.Size(400, 13)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
