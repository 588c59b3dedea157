<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCasovePasmoComboBox
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.lblLokalDatum = New System.Windows.Forms.Label
        Me.lblSECLetni = New System.Windows.Forms.Label
        Me.chkPasmoLetniCasJizni = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblLokalCas = New System.Windows.Forms.Label
        Me.lblSECCas = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblPosun = New System.Windows.Forms.Label
        Me.chkPasmoLetniCasSever = New System.Windows.Forms.CheckBox
        Me.lblSECDatum = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbCasovaPasma = New TeldaLia.TELDALINComboBox
        Me.SuspendLayout()
        '
        'lblLokalDatum
        '
        Me.lblLokalDatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblLokalDatum.Location = New System.Drawing.Point(79, 27)
        Me.lblLokalDatum.Name = "lblLokalDatum"
        Me.lblLokalDatum.Size = New System.Drawing.Size(74, 13)
        Me.lblLokalDatum.TabIndex = 1
        Me.lblLokalDatum.Text = "31.12.2012"
        Me.lblLokalDatum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSECLetni
        '
        Me.lblSECLetni.AutoSize = True
        Me.lblSECLetni.Location = New System.Drawing.Point(200, 65)
        Me.lblSECLetni.Name = "lblSECLetni"
        Me.lblSECLetni.Size = New System.Drawing.Size(48, 13)
        Me.lblSECLetni.TabIndex = 2
        Me.lblSECLetni.Text = "letní čas"
        '
        'chkPasmoLetniCasJizni
        '
        Me.chkPasmoLetniCasJizni.AutoSize = True
        Me.chkPasmoLetniCasJizni.Location = New System.Drawing.Point(203, 26)
        Me.chkPasmoLetniCasJizni.Name = "chkPasmoLetniCasJizni"
        Me.chkPasmoLetniCasJizni.Size = New System.Drawing.Size(147, 17)
        Me.chkPasmoLetniCasJizni.TabIndex = 3
        Me.chkPasmoLetniCasJizni.Text = "letní čas (jižní polokoule!)"
        Me.chkPasmoLetniCasJizni.UseVisualStyleBackColor = True
        Me.chkPasmoLetniCasJizni.Visible = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(0, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Místní čas:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLokalCas
        '
        Me.lblLokalCas.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblLokalCas.Location = New System.Drawing.Point(153, 27)
        Me.lblLokalCas.Name = "lblLokalCas"
        Me.lblLokalCas.Size = New System.Drawing.Size(40, 13)
        Me.lblLokalCas.TabIndex = 5
        Me.lblLokalCas.Text = "15:00"
        Me.lblLokalCas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSECCas
        '
        Me.lblSECCas.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSECCas.Location = New System.Drawing.Point(153, 65)
        Me.lblSECCas.Name = "lblSECCas"
        Me.lblSECCas.Size = New System.Drawing.Size(40, 13)
        Me.lblSECCas.TabIndex = 7
        Me.lblSECCas.Text = "15:00"
        Me.lblSECCas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "SEČ:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPosun
        '
        Me.lblPosun.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblPosun.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPosun.Location = New System.Drawing.Point(95, 46)
        Me.lblPosun.Name = "lblPosun"
        Me.lblPosun.Size = New System.Drawing.Size(98, 13)
        Me.lblPosun.TabIndex = 9
        Me.lblPosun.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkPasmoLetniCasSever
        '
        Me.chkPasmoLetniCasSever.AutoSize = True
        Me.chkPasmoLetniCasSever.Location = New System.Drawing.Point(203, 26)
        Me.chkPasmoLetniCasSever.Name = "chkPasmoLetniCasSever"
        Me.chkPasmoLetniCasSever.Size = New System.Drawing.Size(67, 17)
        Me.chkPasmoLetniCasSever.TabIndex = 10
        Me.chkPasmoLetniCasSever.Text = "letní čas"
        Me.chkPasmoLetniCasSever.UseVisualStyleBackColor = True
        Me.chkPasmoLetniCasSever.Visible = False
        '
        'lblSECDatum
        '
        Me.lblSECDatum.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSECDatum.Location = New System.Drawing.Point(79, 65)
        Me.lblSECDatum.Name = "lblSECDatum"
        Me.lblSECDatum.Size = New System.Drawing.Size(74, 13)
        Me.lblSECDatum.TabIndex = 11
        Me.lblSECDatum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(0, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Posun:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(199, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "proti SEČ"
        '
        'cmbCasovaPasma
        '
        Me.cmbCasovaPasma.FormattingEnabled = True
        Me.cmbCasovaPasma.Location = New System.Drawing.Point(0, 0)
        Me.cmbCasovaPasma.Name = "cmbCasovaPasma"
        Me.cmbCasovaPasma.OnlyItems = True
        Me.cmbCasovaPasma.Size = New System.Drawing.Size(375, 21)
        Me.cmbCasovaPasma.TabIndex = 0
        Me.cmbCasovaPasma.Value = Nothing
        '
        'frmCasovePasmoComboBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(375, 84)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblSECDatum)
        Me.Controls.Add(Me.chkPasmoLetniCasSever)
        Me.Controls.Add(Me.lblPosun)
        Me.Controls.Add(Me.lblSECCas)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblLokalCas)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkPasmoLetniCasJizni)
        Me.Controls.Add(Me.lblSECLetni)
        Me.Controls.Add(Me.lblLokalDatum)
        Me.Controls.Add(Me.cmbCasovaPasma)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCasovePasmoComboBox"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Časové pásmo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbCasovaPasma As TELDALINComboBox
    Friend WithEvents lblLokalDatum As System.Windows.Forms.Label
    Friend WithEvents lblSECLetni As System.Windows.Forms.Label
    Friend WithEvents chkPasmoLetniCasJizni As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblLokalCas As System.Windows.Forms.Label
    Friend WithEvents lblSECCas As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblPosun As System.Windows.Forms.Label
    Friend WithEvents chkPasmoLetniCasSever As System.Windows.Forms.CheckBox
    Friend WithEvents lblSECDatum As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
