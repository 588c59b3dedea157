<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrlFindText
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctrlFindText))
        Me.pnlFind = New System.Windows.Forms.Panel()
        Me.imgFindMode = New System.Windows.Forms.Label()
        Me.imlIkonyMini = New System.Windows.Forms.ImageList(Me.components)
        Me.lblFindModeDesc = New System.Windows.Forms.Label()
        Me.lblFindMode = New System.Windows.Forms.Label()
        Me.imlIkony = New System.Windows.Forms.ImageList(Me.components)
        Me.imgFind = New System.Windows.Forms.Label()
        Me.txtFind = New System.Windows.Forms.TextBox()
        Me.pnlResult = New System.Windows.Forms.Panel()
        Me.imgResultNext = New System.Windows.Forms.Label()
        Me.imgResultPrev = New System.Windows.Forms.Label()
        Me.lblResult5 = New System.Windows.Forms.Label()
        Me.lblResult4 = New System.Windows.Forms.Label()
        Me.lblResult3 = New System.Windows.Forms.Label()
        Me.lblResult2 = New System.Windows.Forms.Label()
        Me.lblResult1 = New System.Windows.Forms.Label()
        Me.imgResultClose = New System.Windows.Forms.Label()
        Me.pgbSearching = New System.Windows.Forms.ProgressBar()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblHelp = New System.Windows.Forms.Label()
        Me.mnuMods = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pnlSearching = New System.Windows.Forms.Panel()
        Me.pnlFind.SuspendLayout()
        Me.pnlResult.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.pnlSearching.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFind
        '
        Me.pnlFind.BackColor = System.Drawing.SystemColors.Control
        Me.pnlFind.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFind.Controls.Add(Me.imgFindMode)
        Me.pnlFind.Controls.Add(Me.lblFindModeDesc)
        Me.pnlFind.Controls.Add(Me.lblFindMode)
        Me.pnlFind.Location = New System.Drawing.Point(0, 22)
        Me.pnlFind.Name = "pnlFind"
        Me.pnlFind.Size = New System.Drawing.Size(373, 25)
        Me.pnlFind.TabIndex = 0
        Me.pnlFind.Visible = False
        '
        'imgFindMode
        '
        Me.imgFindMode.BackColor = System.Drawing.SystemColors.Control
        Me.imgFindMode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.imgFindMode.ImageIndex = 3
        Me.imgFindMode.ImageList = Me.imlIkonyMini
        Me.imgFindMode.Location = New System.Drawing.Point(171, 5)
        Me.imgFindMode.Name = "imgFindMode"
        Me.imgFindMode.Size = New System.Drawing.Size(10, 13)
        Me.imgFindMode.TabIndex = 3
        '
        'imlIkonyMini
        '
        Try
            If AlternativniNacteniImageListu(Me.imlIkonyMini, "imlIkonyMini@" + "ctrlFindText.Designer.vb") = False Then
                Me.imlIkonyMini.ImageStream = CType(resources.GetObject("imlIkonyMini.ImageStream"), System.Windows.Forms.ImageListStreamer)
                Me.imlIkonyMini.TransparentColor = System.Drawing.Color.Magenta
                Me.imlIkonyMini.Images.SetKeyName(0, "nahorumini1.bmp")
                Me.imlIkonyMini.Images.SetKeyName(1, "nahorumini2.bmp")
                Me.imlIkonyMini.Images.SetKeyName(2, "dolumini1.bmp")
                Me.imlIkonyMini.Images.SetKeyName(3, "dolumini2.bmp")
                ImageListNacten(Me.imlIkonyMini, "imlIkonyMini@" + "ctrlFindText.Designer.vb")
            End If
        Catch ex As System.Exception
            PracCest.ChybaNacteniImageListu(Me.imlIkonyMini, Nothing)
        End Try
        '
        'lblFindModeDesc
        '
        Me.lblFindModeDesc.AutoSize = True
        Me.lblFindModeDesc.Location = New System.Drawing.Point(6, 6)
        Me.lblFindModeDesc.Name = "lblFindModeDesc"
        Me.lblFindModeDesc.Size = New System.Drawing.Size(52, 13)
        Me.lblFindModeDesc.TabIndex = 2
        Me.lblFindModeDesc.Text = "Prohledat"
        '
        'lblFindMode
        '
        Me.lblFindMode.AutoSize = True
        Me.lblFindMode.BackColor = System.Drawing.SystemColors.Control
        Me.lblFindMode.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblFindMode.Location = New System.Drawing.Point(72, 6)
        Me.lblFindMode.Name = "lblFindMode"
        Me.lblFindMode.Size = New System.Drawing.Size(0, 13)
        Me.lblFindMode.TabIndex = 1
        '
        'imlIkony
        '
        Try
            If AlternativniNacteniImageListu(Me.imlIkony, "imlIkony@" + "ctrlFindText.Designer.vb") = False Then
                Me.imlIkony.ImageStream = CType(resources.GetObject("imlIkony.ImageStream"), System.Windows.Forms.ImageListStreamer)
                Me.imlIkony.TransparentColor = System.Drawing.Color.Magenta
                Me.imlIkony.Images.SetKeyName(0, "lupa2.bmp")
                Me.imlIkony.Images.SetKeyName(1, "lupa3.bmp")
                Me.imlIkony.Images.SetKeyName(2, "close2.bmp")
                Me.imlIkony.Images.SetKeyName(3, "close3.bmp")
                Me.imlIkony.Images.SetKeyName(4, "zpetmini0.bmp")
                Me.imlIkony.Images.SetKeyName(5, "zpetmini.bmp")
                Me.imlIkony.Images.SetKeyName(6, "zpetmini2.bmp")
                Me.imlIkony.Images.SetKeyName(7, "vpredmini0.bmp")
                Me.imlIkony.Images.SetKeyName(8, "vpredmini.bmp")
                Me.imlIkony.Images.SetKeyName(9, "vpredmini2.bmp")
                ImageListNacten(Me.imlIkony, "imlIkony@" + "ctrlFindText.Designer.vb")
            End If
        Catch ex As System.Exception
            PracCest.ChybaNacteniImageListu(Me.imlIkony, Nothing)
        End Try
        '
        'imgFind
        '
        Me.imgFind.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.imgFind.ImageIndex = 0
        Me.imgFind.ImageList = Me.imlIkony
        Me.imgFind.Location = New System.Drawing.Point(354, 3)
        Me.imgFind.Name = "imgFind"
        Me.imgFind.Size = New System.Drawing.Size(16, 16)
        Me.imgFind.TabIndex = 0
        '
        'txtFind
        '
        Me.txtFind.BackColor = System.Drawing.SystemColors.Window
        Me.txtFind.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFind.Location = New System.Drawing.Point(6, 5)
        Me.txtFind.Name = "txtFind"
        Me.txtFind.Size = New System.Drawing.Size(345, 13)
        Me.txtFind.TabIndex = 1
        '
        'pnlResult
        '
        Me.pnlResult.BackColor = System.Drawing.SystemColors.Control
        Me.pnlResult.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlResult.Controls.Add(Me.imgResultNext)
        Me.pnlResult.Controls.Add(Me.imgResultPrev)
        Me.pnlResult.Controls.Add(Me.lblResult5)
        Me.pnlResult.Controls.Add(Me.lblResult4)
        Me.pnlResult.Controls.Add(Me.lblResult3)
        Me.pnlResult.Controls.Add(Me.lblResult2)
        Me.pnlResult.Controls.Add(Me.lblResult1)
        Me.pnlResult.Location = New System.Drawing.Point(0, 22)
        Me.pnlResult.Name = "pnlResult"
        Me.pnlResult.Size = New System.Drawing.Size(327, 25)
        Me.pnlResult.TabIndex = 2
        Me.pnlResult.Visible = False
        '
        'imgResultNext
        '
        Me.imgResultNext.ImageIndex = 7
        Me.imgResultNext.ImageList = Me.imlIkony
        Me.imgResultNext.Location = New System.Drawing.Point(304, 3)
        Me.imgResultNext.Name = "imgResultNext"
        Me.imgResultNext.Size = New System.Drawing.Size(14, 18)
        Me.imgResultNext.TabIndex = 14
        '
        'imgResultPrev
        '
        Me.imgResultPrev.ImageIndex = 4
        Me.imgResultPrev.ImageList = Me.imlIkony
        Me.imgResultPrev.Location = New System.Drawing.Point(283, 3)
        Me.imgResultPrev.Name = "imgResultPrev"
        Me.imgResultPrev.Size = New System.Drawing.Size(14, 18)
        Me.imgResultPrev.TabIndex = 13
        '
        'lblResult5
        '
        Me.lblResult5.AutoSize = True
        Me.lblResult5.Location = New System.Drawing.Point(71, 6)
        Me.lblResult5.Name = "lblResult5"
        Me.lblResult5.Size = New System.Drawing.Size(13, 13)
        Me.lblResult5.TabIndex = 12
        Me.lblResult5.Text = "5"
        '
        'lblResult4
        '
        Me.lblResult4.AutoSize = True
        Me.lblResult4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblResult4.Location = New System.Drawing.Point(53, 6)
        Me.lblResult4.Name = "lblResult4"
        Me.lblResult4.Size = New System.Drawing.Size(14, 13)
        Me.lblResult4.TabIndex = 11
        Me.lblResult4.Text = "4"
        '
        'lblResult3
        '
        Me.lblResult3.AutoSize = True
        Me.lblResult3.Location = New System.Drawing.Point(38, 6)
        Me.lblResult3.Name = "lblResult3"
        Me.lblResult3.Size = New System.Drawing.Size(13, 13)
        Me.lblResult3.TabIndex = 10
        Me.lblResult3.Text = "3"
        '
        'lblResult2
        '
        Me.lblResult2.AutoSize = True
        Me.lblResult2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblResult2.Location = New System.Drawing.Point(21, 6)
        Me.lblResult2.Name = "lblResult2"
        Me.lblResult2.Size = New System.Drawing.Size(14, 13)
        Me.lblResult2.TabIndex = 9
        Me.lblResult2.Text = "2"
        '
        'lblResult1
        '
        Me.lblResult1.AutoSize = True
        Me.lblResult1.Location = New System.Drawing.Point(6, 6)
        Me.lblResult1.Name = "lblResult1"
        Me.lblResult1.Size = New System.Drawing.Size(13, 13)
        Me.lblResult1.TabIndex = 8
        Me.lblResult1.Text = "1"
        '
        'imgResultClose
        '
        Me.imgResultClose.ImageIndex = 2
        Me.imgResultClose.ImageList = Me.imlIkony
        Me.imgResultClose.Location = New System.Drawing.Point(354, 3)
        Me.imgResultClose.Name = "imgResultClose"
        Me.imgResultClose.Size = New System.Drawing.Size(16, 16)
        Me.imgResultClose.TabIndex = 0
        '
        'pgbSearching
        '
        Me.pgbSearching.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgbSearching.Location = New System.Drawing.Point(4, 3)
        Me.pgbSearching.Name = "pgbSearching"
        Me.pgbSearching.Size = New System.Drawing.Size(364, 17)
        Me.pgbSearching.TabIndex = 3
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.SystemColors.Window
        Me.pnlTop.Controls.Add(Me.lblHelp)
        Me.pnlTop.Controls.Add(Me.txtFind)
        Me.pnlTop.Controls.Add(Me.imgResultClose)
        Me.pnlTop.Controls.Add(Me.imgFind)
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(373, 22)
        Me.pnlTop.TabIndex = 4
        '
        'lblHelp
        '
        Me.lblHelp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblHelp.ForeColor = System.Drawing.Color.Gray
        Me.lblHelp.Location = New System.Drawing.Point(6, 5)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(342, 14)
        Me.lblHelp.TabIndex = 2
        '
        'mnuMods
        '
        Me.mnuMods.Name = "mnuMods"
        Me.mnuMods.ShowImageMargin = False
        Me.mnuMods.Size = New System.Drawing.Size(36, 4)
        '
        'pnlSearching
        '
        Me.pnlSearching.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSearching.Controls.Add(Me.pgbSearching)
        Me.pnlSearching.Location = New System.Drawing.Point(0, 22)
        Me.pnlSearching.Name = "pnlSearching"
        Me.pnlSearching.Size = New System.Drawing.Size(373, 25)
        Me.pnlSearching.TabIndex = 5
        Me.pnlSearching.Visible = False
        '
        'ctrlFindText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlResult)
        Me.Controls.Add(Me.pnlFind)
        Me.Controls.Add(Me.pnlSearching)
        Me.Name = "ctrlFindText"
        Me.Size = New System.Drawing.Size(373, 47)
        Me.pnlFind.ResumeLayout(False)
        Me.pnlFind.PerformLayout()
        Me.pnlResult.ResumeLayout(False)
        Me.pnlResult.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlSearching.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFind As System.Windows.Forms.Panel
    Friend WithEvents imgFind As System.Windows.Forms.Label
    Friend WithEvents imlIkony As System.Windows.Forms.ImageList
    Friend WithEvents txtFind As System.Windows.Forms.TextBox
    Friend WithEvents pnlResult As System.Windows.Forms.Panel
    Friend WithEvents imgResultClose As System.Windows.Forms.Label
    Friend WithEvents pgbSearching As System.Windows.Forms.ProgressBar
    Friend WithEvents lblFindMode As System.Windows.Forms.Label
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblFindModeDesc As System.Windows.Forms.Label
    Friend WithEvents lblResult2 As System.Windows.Forms.Label
    Friend WithEvents lblResult1 As System.Windows.Forms.Label
    Friend WithEvents lblResult4 As System.Windows.Forms.Label
    Friend WithEvents lblResult3 As System.Windows.Forms.Label
    Friend WithEvents mnuMods As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents lblResult5 As System.Windows.Forms.Label
    Friend WithEvents imgResultNext As System.Windows.Forms.Label
    Friend WithEvents imlIkonyMini As System.Windows.Forms.ImageList
    Friend WithEvents imgResultPrev As System.Windows.Forms.Label
    Friend WithEvents imgFindMode As System.Windows.Forms.Label
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents pnlSearching As System.Windows.Forms.Panel
End Class
