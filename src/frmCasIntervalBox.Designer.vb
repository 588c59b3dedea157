Partial Class frmCasIntervalBox
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblPrvniCas As System.Windows.Forms.Label
    Friend WithEvents lblVzdalenost As System.Windows.Forms.Label
    Friend WithEvents btnPrijezd1 As System.Windows.Forms.Button
    Friend WithEvents btnPrijezd2 As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblPrvniCas = New System.Windows.Forms.Label
        Me.lblVzdalenost = New System.Windows.Forms.Label
        Me.btnPrijezd1 = New System.Windows.Forms.Button
        Me.btnPrijezd2 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblPrvniCas
        '
        Me.lblPrvniCas.Location = New System.Drawing.Point(8, 8)
        Me.lblPrvniCas.Name = "lblPrvniCas"
        Me.lblPrvniCas.Size = New System.Drawing.Size(160, 16)
        Me.lblPrvniCas.TabIndex = 0
        '
        'lblVzdalenost
        '
        Me.lblVzdalenost.Location = New System.Drawing.Point(8, 28)
        Me.lblVzdalenost.Name = "lblVzdalenost"
        Me.lblVzdalenost.Size = New System.Drawing.Size(160, 16)
        Me.lblVzdalenost.TabIndex = 1
        '
        'btnPrijezd1
        '
        Me.btnPrijezd1.Location = New System.Drawing.Point(8, 52)
        Me.btnPrijezd1.Name = "btnPrijezd1"
        Me.btnPrijezd1.Size = New System.Drawing.Size(160, 24)
        Me.btnPrijezd1.TabIndex = 2
        '
        'btnPrijezd2
        '
        Me.btnPrijezd2.Location = New System.Drawing.Point(8, 80)
        Me.btnPrijezd2.Name = "btnPrijezd2"
        Me.btnPrijezd2.Size = New System.Drawing.Size(160, 24)
        Me.btnPrijezd2.TabIndex = 3
        '
        'frmCasIntervalBox
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(176, 112)
        Me.Controls.Add(Me.btnPrijezd2)
        Me.Controls.Add(Me.btnPrijezd1)
        Me.Controls.Add(Me.lblVzdalenost)
        Me.Controls.Add(Me.lblPrvniCas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCasIntervalBox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Příjezd"
        Me.ResumeLayout(False)

    End Sub

End Class
