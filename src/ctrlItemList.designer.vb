<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrlItemList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctrlItemList))
        Me.pnlPridat = New System.Windows.Forms.Panel
        Me.lblIkonaPlus = New System.Windows.Forms.Label
        Me.iml1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmbNovaPolozka = New TELDALINComboBox
        Me.txtRamecek = New System.Windows.Forms.TextBox
        Me.pnlItems = New System.Windows.Forms.Panel
        Me.pnlPridat.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlPridat
        '
        Me.pnlPridat.BackColor = System.Drawing.SystemColors.Window
        Me.pnlPridat.Controls.Add(Me.lblIkonaPlus)
        Me.pnlPridat.Controls.Add(Me.cmbNovaPolozka)
        Me.pnlPridat.Location = New System.Drawing.Point(2, 99)
        Me.pnlPridat.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlPridat.Name = "pnlPridat"
        Me.pnlPridat.Size = New System.Drawing.Size(196, 19)
        Me.pnlPridat.TabIndex = 0
        '
        'lblIkonaPlus
        '
        Me.lblIkonaPlus.BackColor = System.Drawing.SystemColors.Window
        Me.lblIkonaPlus.ImageIndex = 0
        Me.lblIkonaPlus.ImageList = Me.iml1
        Me.lblIkonaPlus.Location = New System.Drawing.Point(0, 0)
        Me.lblIkonaPlus.Name = "lblIkonaPlus"
        Me.lblIkonaPlus.Size = New System.Drawing.Size(18, 19)
        Me.lblIkonaPlus.TabIndex = 1
        Try
            If Not PracCest.AlternativniNacteniImageListu(Me.iml1, "iml1@ctrlItemList.Designer.vb") Then

                Me.iml1.ImageStream = CType(resources.GetObject("iml1.ImageStream"), System.Windows.Forms.ImageListStreamer)
                Me.iml1.TransparentColor = System.Drawing.Color.Empty
                Me.iml1.Images.SetKeyName(0, "add_gray_normal_13x13.png")
                Me.iml1.Images.SetKeyName(1, "add_gray_light_13x13.png")

                PracCest.ImageListNacten(Me.iml1, "iml1@ctrlItemList.Designer.vb")

            End If
        Catch
            PracCest.ChybaNacteniImageListu(Me.iml1, Nothing)
        End Try
        '
        'cmbNovaPolozka
        '
        Me.cmbNovaPolozka.FormattingEnabled = True
        Me.cmbNovaPolozka.IgnoreMouseWheel = False
        Me.cmbNovaPolozka.Location = New System.Drawing.Point(17, -1)
        Me.cmbNovaPolozka.Margin = New System.Windows.Forms.Padding(0)
        Me.cmbNovaPolozka.Name = "cmbNovaPolozka"
        Me.cmbNovaPolozka.OnlyItems = True
        Me.cmbNovaPolozka.Size = New System.Drawing.Size(180, 21)
        Me.cmbNovaPolozka.TabIndex = 0
        Me.cmbNovaPolozka.Value = Nothing
        '
        'txtRamecek
        '
        Me.txtRamecek.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtRamecek.Location = New System.Drawing.Point(0, 0)
        Me.txtRamecek.Margin = New System.Windows.Forms.Padding(0)
        Me.txtRamecek.Multiline = True
        Me.txtRamecek.Name = "txtRamecek"
        Me.txtRamecek.Size = New System.Drawing.Size(200, 120)
        Me.txtRamecek.TabIndex = 3
        Me.txtRamecek.TabStop = False
        '
        'pnlItems
        '
        Me.pnlItems.Location = New System.Drawing.Point(2, 2)
        Me.pnlItems.Name = "pnlItems"
        Me.pnlItems.Size = New System.Drawing.Size(196, 93)
        Me.pnlItems.TabIndex = 4
        '
        'ctrlItemList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.pnlItems)
        Me.Controls.Add(Me.pnlPridat)
        Me.Controls.Add(Me.txtRamecek)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "ctrlItemList"
        Me.Size = New System.Drawing.Size(200, 120)
        Me.pnlPridat.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlPridat As System.Windows.Forms.Panel
    Friend WithEvents iml1 As System.Windows.Forms.ImageList
    Friend WithEvents lblIkonaPlus As System.Windows.Forms.Label
    Public WithEvents cmbNovaPolozka As TELDALINComboBox
    Friend WithEvents txtRamecek As System.Windows.Forms.TextBox
    Friend WithEvents pnlItems As System.Windows.Forms.Panel

End Class
