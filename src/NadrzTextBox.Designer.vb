<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NadrzTextBox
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NadrzTextBox))
        Me.lblJednotky = New System.Windows.Forms.Label
        Me.txtStav = New System.Windows.Forms.TextBox
        Me.pnlPalivomer = New System.Windows.Forms.Panel
        Me.lblPodkladPismo = New System.Windows.Forms.Label
        Me.pnlStav = New System.Windows.Forms.Panel
        Me.imgDown = New System.Windows.Forms.PictureBox
        Me.imgUp = New System.Windows.Forms.PictureBox
        Me.lstPodklad = New System.Windows.Forms.ListBox
        Me.imlSipky = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrUpDown = New System.Windows.Forms.Timer(Me.components)
        Me.pnlPalivomer.SuspendLayout()
        Me.pnlStav.SuspendLayout()
        CType(Me.imgDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgUp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblJednotky
        '
        Me.lblJednotky.AutoSize = True
        Me.lblJednotky.Location = New System.Drawing.Point(221, 6)
        Me.lblJednotky.Name = "lblJednotky"
        Me.lblJednotky.Size = New System.Drawing.Size(25, 13)
        Me.lblJednotky.TabIndex = 1
        Me.lblJednotky.Text = "???"
        '
        'txtStav
        '
        Me.txtStav.BackColor = System.Drawing.SystemColors.Window
        Me.txtStav.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStav.Location = New System.Drawing.Point(5, 3)
        Me.txtStav.Name = "txtStav"
        Me.txtStav.Size = New System.Drawing.Size(23, 13)
        Me.txtStav.TabIndex = 2
        Me.txtStav.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlPalivomer
        '
        Me.pnlPalivomer.BackColor = System.Drawing.SystemColors.Window
        Me.pnlPalivomer.Controls.Add(Me.lblPodkladPismo)
        Me.pnlPalivomer.Location = New System.Drawing.Point(2, 2)
        Me.pnlPalivomer.Name = "pnlPalivomer"
        Me.pnlPalivomer.Size = New System.Drawing.Size(172, 20)
        Me.pnlPalivomer.TabIndex = 3
        '
        'lblPodkladPismo
        '
        Me.lblPodkladPismo.AutoSize = True
        Me.lblPodkladPismo.BackColor = System.Drawing.SystemColors.Window
        Me.lblPodkladPismo.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPodkladPismo.Location = New System.Drawing.Point(128, 4)
        Me.lblPodkladPismo.Name = "lblPodkladPismo"
        Me.lblPodkladPismo.Size = New System.Drawing.Size(12, 11)
        Me.lblPodkladPismo.TabIndex = 5
        Me.lblPodkladPismo.Text = "A"
        Me.lblPodkladPismo.Visible = False
        '
        'pnlStav
        '
        Me.pnlStav.BackColor = System.Drawing.SystemColors.Window
        Me.pnlStav.Controls.Add(Me.imgDown)
        Me.pnlStav.Controls.Add(Me.imgUp)
        Me.pnlStav.Controls.Add(Me.txtStav)
        Me.pnlStav.Location = New System.Drawing.Point(177, 2)
        Me.pnlStav.Name = "pnlStav"
        Me.pnlStav.Size = New System.Drawing.Size(42, 20)
        Me.pnlStav.TabIndex = 4
        '
        'imgDown
        '
        Me.imgDown.Location = New System.Drawing.Point(30, 10)
        Me.imgDown.Name = "imgDown"
        Me.imgDown.Size = New System.Drawing.Size(10, 9)
        Me.imgDown.TabIndex = 5
        Me.imgDown.TabStop = False
        '
        'imgUp
        '
        Me.imgUp.Location = New System.Drawing.Point(30, 1)
        Me.imgUp.Name = "imgUp"
        Me.imgUp.Size = New System.Drawing.Size(10, 9)
        Me.imgUp.TabIndex = 4
        Me.imgUp.TabStop = False
        '
        'lstPodklad
        '
        Me.lstPodklad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstPodklad.Enabled = False
        Me.lstPodklad.FormattingEnabled = True
        Me.lstPodklad.IntegralHeight = False
        Me.lstPodklad.Location = New System.Drawing.Point(0, 0)
        Me.lstPodklad.Name = "lstPodklad"
        Me.lstPodklad.Size = New System.Drawing.Size(238, 24)
        Me.lstPodklad.TabIndex = 5
        Me.lstPodklad.TabStop = False
        '
        'imlSipky
        '
        Try
            If Not PracCest.AlternativniNacteniImageListu(Me.imlSipky, "imlSipky@NadrzTextBox.Designer.vb") Then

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

                PracCest.ImageListNacten(Me.imlSipky, "imlSipky@NadrzTextBox.Designer.vb")
            End If
        Catch ex As Exception
            PracCest.ChybaNacteniImageListu(Me.imlSipky, Nothing)
        End Try
        '
        'NadrzTextBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.pnlStav)
        Me.Controls.Add(Me.pnlPalivomer)
        Me.Controls.Add(Me.lblJednotky)
        Me.Controls.Add(Me.lstPodklad)
        Me.Name = "NadrzTextBox"
        Me.Size = New System.Drawing.Size(238, 24)
        Me.pnlPalivomer.ResumeLayout(False)
        Me.pnlPalivomer.PerformLayout()
        Me.pnlStav.ResumeLayout(False)
        Me.pnlStav.PerformLayout()
        CType(Me.imgDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgUp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblJednotky As System.Windows.Forms.Label
    Friend WithEvents txtStav As System.Windows.Forms.TextBox
    Friend WithEvents pnlPalivomer As System.Windows.Forms.Panel
    Friend WithEvents pnlStav As System.Windows.Forms.Panel
    Friend WithEvents lblPodkladPismo As System.Windows.Forms.Label
    Friend WithEvents lstPodklad As System.Windows.Forms.ListBox
    Friend WithEvents imlSipky As System.Windows.Forms.ImageList
    Friend WithEvents tmrUpDown As System.Windows.Forms.Timer
    Friend WithEvents imgDown As System.Windows.Forms.PictureBox
    Friend WithEvents imgUp As System.Windows.Forms.PictureBox

End Class
