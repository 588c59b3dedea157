Imports TeldalinLNG

Partial Class CisloTextBox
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

#Region " Generovany kod navrhare Windows Forms "

    Friend WithEvents imlKalk As System.Windows.Forms.ImageList
    Friend WithEvents imgCalc As System.Windows.Forms.PictureBox
    Friend WithEvents imgUp As System.Windows.Forms.PictureBox
    Friend WithEvents imgDown As System.Windows.Forms.PictureBox
    Friend WithEvents imlSipky As System.Windows.Forms.ImageList
    Friend WithEvents txtCislo As System.Windows.Forms.TextBox
    Friend WithEvents tmrUpDown As System.Windows.Forms.Timer

    'Poznámka: Následující procedura vyžaduje Návrháře Windows Forms

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CisloTextBox))
        Me.imgCalc = New System.Windows.Forms.PictureBox()
        Me.imlKalk = New System.Windows.Forms.ImageList(Me.components)
        Me.imgUp = New System.Windows.Forms.PictureBox()
        Me.imgDown = New System.Windows.Forms.PictureBox()
        Me.imlSipky = New System.Windows.Forms.ImageList(Me.components)
        Me.txtCislo = New System.Windows.Forms.TextBox()
        Me.tmrUpDown = New System.Windows.Forms.Timer(Me.components)
        CType(Me.imgCalc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgCalc
        '
        Me.imgCalc.Location = New System.Drawing.Point(79, 0)
        Me.imgCalc.Name = "imgCalc"
        Me.imgCalc.Size = New System.Drawing.Size(20, 20)
        Me.imgCalc.TabIndex = 1
        Me.imgCalc.TabStop = False
        '--- Zpracovani aplikace ---
        Try
            If PracCest.AlternativniNacteniImageListu(Me.imlKalk, "imlKalk@CisloTextBox.vb") = False Then
                Me.imlKalk.ImageStream = CType(resources.GetObject("imlKalk.ImageStream"), System.Windows.Forms.ImageListStreamer)
                Me.imlKalk.TransparentColor = System.Drawing.Color.Magenta
                Me.imlKalk.Images.SetKeyName(0, "")
                Me.imlKalk.Images.SetKeyName(1, "")
                Me.imlKalk.Images.SetKeyName(2, "")
                Me.imlKalk.Images.SetKeyName(3, "")
                PracCest.ImageListNacten(Me.imlKalk, "imlKalk@CisloTextBox.vb")
            End If
        Catch
            PracCest.ChybaNacteniImageListu(Me.imlKalk, Nothing)
        End Try
        '--- Konec zpracovani aplikace ---
        '
        'imgUp
        '
        Me.imgUp.Location = New System.Drawing.Point(69, 0)
        Me.imgUp.Name = "imgUp"
        Me.imgUp.Size = New System.Drawing.Size(10, 10)
        Me.imgUp.TabIndex = 2
        Me.imgUp.TabStop = False
        '
        'imgDown
        '
        Me.imgDown.Location = New System.Drawing.Point(69, 10)
        Me.imgDown.Name = "imgDown"
        Me.imgDown.Size = New System.Drawing.Size(10, 10)
        Me.imgDown.TabIndex = 3
        Me.imgDown.TabStop = False
        '--- Zpracovani aplikace ---
        Try
            If PracCest.AlternativniNacteniImageListu(Me.imlSipky, "imlSipky@CisloTextBox.vb") = False Then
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
                PracCest.ImageListNacten(Me.imlSipky, "imlSipky@CisloTextBox.vb")
            End If
        Catch
            PracCest.ChybaNacteniImageListu(Me.imlSipky, Nothing)
        End Try
        '--- Konec zpracovani aplikace ---
        '
        'txtCislo
        '
        Me.txtCislo.BackColor = System.Drawing.SystemColors.Window
        Me.txtCislo.Location = New System.Drawing.Point(0, 0)
        Me.txtCislo.Name = "txtCislo"
        Me.txtCislo.Size = New System.Drawing.Size(69, 20)
        Me.txtCislo.TabIndex = 4
        Me.txtCislo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tmrUpDown
        '
        '
        'CisloTextBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtCislo)
        Me.Controls.Add(Me.imgDown)
        Me.Controls.Add(Me.imgUp)
        Me.Controls.Add(Me.imgCalc)
        Me.Name = "CisloTextBox"
        Me.Size = New System.Drawing.Size(100, 20)
        CType(Me.imgCalc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
