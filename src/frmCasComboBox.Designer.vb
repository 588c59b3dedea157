Partial Class frmCasComboBox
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

    Friend WithEvents PrvniRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DruhyRadio As System.Windows.Forms.RadioButton
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents picHodiny As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PrvniRadio = New System.Windows.Forms.RadioButton
        Me.DruhyRadio = New System.Windows.Forms.RadioButton
        Me.CloseButton = New System.Windows.Forms.Button
        Me.picHodiny = New System.Windows.Forms.PictureBox
        CType(Me.picHodiny, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PrvniRadio
        '
        Me.PrvniRadio.Location = New System.Drawing.Point(8, 139)
        Me.PrvniRadio.Name = "PrvniRadio"
        Me.PrvniRadio.Size = New System.Drawing.Size(128, 24)
        Me.PrvniRadio.TabIndex = 0
        Me.PrvniRadio.Text = "Před polednem"
        '
        'DruhyRadio
        '
        Me.DruhyRadio.Location = New System.Drawing.Point(8, 160)
        Me.DruhyRadio.Name = "DruhyRadio"
        Me.DruhyRadio.Size = New System.Drawing.Size(128, 24)
        Me.DruhyRadio.TabIndex = 1
        Me.DruhyRadio.Text = "Po poledni"
        '
        'CloseButton
        '
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.CloseButton.Location = New System.Drawing.Point(72, 312)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(40, 24)
        Me.CloseButton.TabIndex = 2
        Me.CloseButton.TabStop = False
        Me.CloseButton.Text = "OK"
        '
        'picHodiny
        '
        Me.picHodiny.BackColor = System.Drawing.SystemColors.Window
        Me.picHodiny.Location = New System.Drawing.Point(4, 4)
        Me.picHodiny.Name = "picHodiny"
        Me.picHodiny.Size = New System.Drawing.Size(128, 128)
        Me.picHodiny.TabIndex = 3
        Me.picHodiny.TabStop = False
        '
        'frmCasComboBox
        '
        Me.AcceptButton = Me.CloseButton
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(136, 184)
        Me.Controls.Add(Me.picHodiny)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.DruhyRadio)
        Me.Controls.Add(Me.PrvniRadio)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCasComboBox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Hodiny"
        CType(Me.picHodiny, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
