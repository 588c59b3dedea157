<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CCtrlSkin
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
        Me.imgNahled = New System.Windows.Forms.PictureBox()
        Me.lblNahledNeni = New System.Windows.Forms.Label()
        Me.cmbSkin = New System.Windows.Forms.ComboBox()
        CType(Me.imgNahled, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgNahled
        '
        Me.imgNahled.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgNahled.BackColor = System.Drawing.Color.White
        Me.imgNahled.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.imgNahled.Location = New System.Drawing.Point(243, 2)
        Me.imgNahled.Name = "imgNahled"
        Me.imgNahled.Size = New System.Drawing.Size(206, 141)
        Me.imgNahled.TabIndex = 2
        Me.imgNahled.TabStop = False
        '
        'lblNahledNeni
        '
        Me.lblNahledNeni.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNahledNeni.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNahledNeni.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblNahledNeni.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblNahledNeni.Location = New System.Drawing.Point(244, 3)
        Me.lblNahledNeni.Name = "lblNahledNeni"
        Me.lblNahledNeni.Size = New System.Drawing.Size(204, 139)
        Me.lblNahledNeni.TabIndex = 1
        Me.lblNahledNeni.Text = "Náhled není" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "k dispozici"
        Me.lblNahledNeni.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNahledNeni.Visible = False
        '
        'cmbSkin
        '
        Me.cmbSkin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSkin.DisplayMember = "Key"
        Me.cmbSkin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSkin.FormattingEnabled = True
        Me.cmbSkin.Location = New System.Drawing.Point(4, 3)
        Me.cmbSkin.Name = "cmbSkin"
        Me.cmbSkin.Size = New System.Drawing.Size(234, 21)
        Me.cmbSkin.TabIndex = 0
        Me.cmbSkin.ValueMember = "Value"
        '
        'CCtrlSkin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmbSkin)
        Me.Controls.Add(Me.lblNahledNeni)
        Me.Controls.Add(Me.imgNahled)
        Me.Name = "CCtrlSkin"
        Me.Size = New System.Drawing.Size(453, 147)
        CType(Me.imgNahled, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imgNahled As System.Windows.Forms.PictureBox
    Friend WithEvents lblNahledNeni As System.Windows.Forms.Label
    Friend WithEvents cmbSkin As System.Windows.Forms.ComboBox

End Class
