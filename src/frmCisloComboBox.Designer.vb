Partial Class frmCisloComboBox
#Region "Windows Form Designer generated code "
    Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtFocus = New System.Windows.Forms.TextBox
        Me.cmdTlacitko19 = New System.Windows.Forms.Button
        Me.cmdTlacitko18 = New System.Windows.Forms.Button
        Me.cmdTlacitko17 = New System.Windows.Forms.Button
        Me.cmdTlacitko16 = New System.Windows.Forms.Button
        Me.cmdTlacitko15 = New System.Windows.Forms.Button
        Me.cmdTlacitko14 = New System.Windows.Forms.Button
        Me.cmdTlacitko13 = New System.Windows.Forms.Button
        Me.cmdTlacitko12 = New System.Windows.Forms.Button
        Me.cmdTlacitko11 = New System.Windows.Forms.Button
        Me.cmdTlacitko10 = New System.Windows.Forms.Button
        Me.cmdTlacitko9 = New System.Windows.Forms.Button
        Me.cmdTlacitko8 = New System.Windows.Forms.Button
        Me.cmdTlacitko7 = New System.Windows.Forms.Button
        Me.cmdTlacitko6 = New System.Windows.Forms.Button
        Me.cmdTlacitko5 = New System.Windows.Forms.Button
        Me.cmdTlacitko4 = New System.Windows.Forms.Button
        Me.cmdTlacitko3 = New System.Windows.Forms.Button
        Me.cmdTlacitko2 = New System.Windows.Forms.Button
        Me.cmdTlacitko1 = New System.Windows.Forms.Button
        Me.cmdTlacitko0 = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.lblFocus = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtFocus
        '
        Me.txtFocus.AcceptsReturn = True
        Me.txtFocus.BackColor = System.Drawing.SystemColors.Window
        Me.txtFocus.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFocus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFocus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFocus.Location = New System.Drawing.Point(52, 132)
        Me.txtFocus.MaxLength = 0
        Me.txtFocus.Name = "txtFocus"
        Me.txtFocus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFocus.Size = New System.Drawing.Size(40, 20)
        Me.txtFocus.TabIndex = 20
        '
        'cmdTlacitko19
        '
        Me.cmdTlacitko19.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTlacitko19.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTlacitko19.Enabled = False
        Me.cmdTlacitko19.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdTlacitko19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTlacitko19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTlacitko19.Location = New System.Drawing.Point(2, 2)
        Me.cmdTlacitko19.Name = "cmdTlacitko19"
        Me.cmdTlacitko19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTlacitko19.Size = New System.Drawing.Size(45, 22)
        Me.cmdTlacitko19.TabIndex = 19
        Me.cmdTlacitko19.TabStop = False
        Me.cmdTlacitko19.Tag = "8"
        Me.cmdTlacitko19.Text = "Zpět"
        Me.cmdTlacitko19.UseVisualStyleBackColor = False
        '
        'cmdTlacitko18
        '
        Me.cmdTlacitko18.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTlacitko18.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTlacitko18.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdTlacitko18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTlacitko18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTlacitko18.Location = New System.Drawing.Point(2, 68)
        Me.cmdTlacitko18.Name = "cmdTlacitko18"
        Me.cmdTlacitko18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTlacitko18.Size = New System.Drawing.Size(22, 44)
        Me.cmdTlacitko18.TabIndex = 18
        Me.cmdTlacitko18.TabStop = False
        Me.cmdTlacitko18.Tag = "101"
        Me.cmdTlacitko18.Text = "CE"
        Me.cmdTlacitko18.UseVisualStyleBackColor = False
        '
        'cmdTlacitko17
        '
        Me.cmdTlacitko17.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTlacitko17.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTlacitko17.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdTlacitko17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTlacitko17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTlacitko17.Location = New System.Drawing.Point(2, 24)
        Me.cmdTlacitko17.Name = "cmdTlacitko17"
        Me.cmdTlacitko17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTlacitko17.Size = New System.Drawing.Size(22, 44)
        Me.cmdTlacitko17.TabIndex = 17
        Me.cmdTlacitko17.TabStop = False
        Me.cmdTlacitko17.Tag = "99"
        Me.cmdTlacitko17.Text = "C"
        Me.cmdTlacitko17.UseVisualStyleBackColor = False
        '
        'cmdTlacitko16
        '
        Me.cmdTlacitko16.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTlacitko16.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTlacitko16.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdTlacitko16.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdTlacitko16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTlacitko16.Location = New System.Drawing.Point(94, 68)
        Me.cmdTlacitko16.Name = "cmdTlacitko16"
        Me.cmdTlacitko16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTlacitko16.Size = New System.Drawing.Size(23, 44)
        Me.cmdTlacitko16.TabIndex = 16
        Me.cmdTlacitko16.TabStop = False
        Me.cmdTlacitko16.Tag = "61"
        Me.cmdTlacitko16.Text = "="
        Me.cmdTlacitko16.UseVisualStyleBackColor = False
        '
        'cmdTlacitko15
        '
        Me.cmdTlacitko15.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTlacitko15.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTlacitko15.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdTlacitko15.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdTlacitko15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTlacitko15.Location = New System.Drawing.Point(94, 23)
        Me.cmdTlacitko15.Name = "cmdTlacitko15"
        Me.cmdTlacitko15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTlacitko15.Size = New System.Drawing.Size(23, 45)
        Me.cmdTlacitko15.TabIndex = 15
        Me.cmdTlacitko15.TabStop = False
        Me.cmdTlacitko15.Tag = "43"
        Me.cmdTlacitko15.Text = "+"
        Me.cmdTlacitko15.UseVisualStyleBackColor = False
        '
        'cmdTlacitko14
        '
        Me.cmdTlacitko14.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTlacitko14.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTlacitko14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdTlacitko14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdTlacitko14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTlacitko14.Location = New System.Drawing.Point(94, 2)
        Me.cmdTlacitko14.Name = "cmdTlacitko14"
        Me.cmdTlacitko14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTlacitko14.Size = New System.Drawing.Size(23, 22)
        Me.cmdTlacitko14.TabIndex = 14
        Me.cmdTlacitko14.TabStop = False
        Me.cmdTlacitko14.Tag = "45"
        Me.cmdTlacitko14.Text = "-"
        Me.cmdTlacitko14.UseVisualStyleBackColor = False
        '
        'cmdTlacitko13
        '
        Me.cmdTlacitko13.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTlacitko13.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTlacitko13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdTlacitko13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cmdTlacitko13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTlacitko13.Location = New System.Drawing.Point(71, 2)
        Me.cmdTlacitko13.Name = "cmdTlacitko13"
        Me.cmdTlacitko13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTlacitko13.Size = New System.Drawing.Size(23, 22)
        Me.cmdTlacitko13.TabIndex = 13
        Me.cmdTlacitko13.TabStop = False
        Me.cmdTlacitko13.Tag = "42"
        Me.cmdTlacitko13.Text = "x"
        Me.cmdTlacitko13.UseVisualStyleBackColor = False
        '
        'cmdTlacitko12
        '
        Me.cmdTlacitko12.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTlacitko12.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTlacitko12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdTlacitko12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTlacitko12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTlacitko12.Location = New System.Drawing.Point(47, 2)
        Me.cmdTlacitko12.Name = "cmdTlacitko12"
        Me.cmdTlacitko12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTlacitko12.Size = New System.Drawing.Size(23, 22)
        Me.cmdTlacitko12.TabIndex = 12
        Me.cmdTlacitko12.TabStop = False
        Me.cmdTlacitko12.Tag = "47"
        Me.cmdTlacitko12.Text = "/"
        Me.cmdTlacitko12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdTlacitko12.UseVisualStyleBackColor = False
        '
        'cmdTlacitko11
        '
        Me.cmdTlacitko11.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTlacitko11.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTlacitko11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdTlacitko11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTlacitko11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTlacitko11.Location = New System.Drawing.Point(71, 90)
        Me.cmdTlacitko11.Name = "cmdTlacitko11"
        Me.cmdTlacitko11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTlacitko11.Size = New System.Drawing.Size(23, 22)
        Me.cmdTlacitko11.TabIndex = 11
        Me.cmdTlacitko11.TabStop = False
        Me.cmdTlacitko11.Tag = "44"
        Me.cmdTlacitko11.Text = ","
        Me.cmdTlacitko11.UseVisualStyleBackColor = False
        '
        'cmdTlacitko10
        '
        Me.cmdTlacitko10.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTlacitko10.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTlacitko10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdTlacitko10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTlacitko10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTlacitko10.Location = New System.Drawing.Point(47, 90)
        Me.cmdTlacitko10.Name = "cmdTlacitko10"
        Me.cmdTlacitko10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTlacitko10.Size = New System.Drawing.Size(23, 22)
        Me.cmdTlacitko10.TabIndex = 10
        Me.cmdTlacitko10.TabStop = False
        Me.cmdTlacitko10.Tag = "109"
        Me.cmdTlacitko10.Text = "±"
        Me.cmdTlacitko10.UseVisualStyleBackColor = False
        '
        'cmdTlacitko9
        '
        Me.cmdTlacitko9.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTlacitko9.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTlacitko9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdTlacitko9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTlacitko9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTlacitko9.Location = New System.Drawing.Point(24, 90)
        Me.cmdTlacitko9.Name = "cmdTlacitko9"
        Me.cmdTlacitko9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTlacitko9.Size = New System.Drawing.Size(23, 22)
        Me.cmdTlacitko9.TabIndex = 9
        Me.cmdTlacitko9.TabStop = False
        Me.cmdTlacitko9.Tag = "48"
        Me.cmdTlacitko9.Text = "0"
        Me.cmdTlacitko9.UseVisualStyleBackColor = False
        '
        'cmdTlacitko8
        '
        Me.cmdTlacitko8.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTlacitko8.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTlacitko8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdTlacitko8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTlacitko8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTlacitko8.Location = New System.Drawing.Point(71, 68)
        Me.cmdTlacitko8.Name = "cmdTlacitko8"
        Me.cmdTlacitko8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTlacitko8.Size = New System.Drawing.Size(23, 22)
        Me.cmdTlacitko8.TabIndex = 8
        Me.cmdTlacitko8.TabStop = False
        Me.cmdTlacitko8.Tag = "51"
        Me.cmdTlacitko8.Text = "3"
        Me.cmdTlacitko8.UseVisualStyleBackColor = False
        '
        'cmdTlacitko7
        '
        Me.cmdTlacitko7.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTlacitko7.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTlacitko7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdTlacitko7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTlacitko7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTlacitko7.Location = New System.Drawing.Point(47, 68)
        Me.cmdTlacitko7.Name = "cmdTlacitko7"
        Me.cmdTlacitko7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTlacitko7.Size = New System.Drawing.Size(23, 22)
        Me.cmdTlacitko7.TabIndex = 7
        Me.cmdTlacitko7.TabStop = False
        Me.cmdTlacitko7.Tag = "50"
        Me.cmdTlacitko7.Text = "2"
        Me.cmdTlacitko7.UseVisualStyleBackColor = False
        '
        'cmdTlacitko6
        '
        Me.cmdTlacitko6.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTlacitko6.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTlacitko6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdTlacitko6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTlacitko6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTlacitko6.Location = New System.Drawing.Point(24, 68)
        Me.cmdTlacitko6.Name = "cmdTlacitko6"
        Me.cmdTlacitko6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTlacitko6.Size = New System.Drawing.Size(23, 22)
        Me.cmdTlacitko6.TabIndex = 6
        Me.cmdTlacitko6.TabStop = False
        Me.cmdTlacitko6.Tag = "49"
        Me.cmdTlacitko6.Text = "1"
        Me.cmdTlacitko6.UseVisualStyleBackColor = False
        '
        'cmdTlacitko5
        '
        Me.cmdTlacitko5.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTlacitko5.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTlacitko5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdTlacitko5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTlacitko5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTlacitko5.Location = New System.Drawing.Point(71, 46)
        Me.cmdTlacitko5.Name = "cmdTlacitko5"
        Me.cmdTlacitko5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTlacitko5.Size = New System.Drawing.Size(23, 22)
        Me.cmdTlacitko5.TabIndex = 5
        Me.cmdTlacitko5.TabStop = False
        Me.cmdTlacitko5.Tag = "54"
        Me.cmdTlacitko5.Text = "6"
        Me.cmdTlacitko5.UseVisualStyleBackColor = False
        '
        'cmdTlacitko4
        '
        Me.cmdTlacitko4.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTlacitko4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTlacitko4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdTlacitko4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTlacitko4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTlacitko4.Location = New System.Drawing.Point(47, 46)
        Me.cmdTlacitko4.Name = "cmdTlacitko4"
        Me.cmdTlacitko4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTlacitko4.Size = New System.Drawing.Size(23, 22)
        Me.cmdTlacitko4.TabIndex = 4
        Me.cmdTlacitko4.TabStop = False
        Me.cmdTlacitko4.Tag = "53"
        Me.cmdTlacitko4.Text = "5"
        Me.cmdTlacitko4.UseVisualStyleBackColor = False
        '
        'cmdTlacitko3
        '
        Me.cmdTlacitko3.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTlacitko3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTlacitko3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdTlacitko3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTlacitko3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTlacitko3.Location = New System.Drawing.Point(24, 46)
        Me.cmdTlacitko3.Name = "cmdTlacitko3"
        Me.cmdTlacitko3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTlacitko3.Size = New System.Drawing.Size(23, 22)
        Me.cmdTlacitko3.TabIndex = 3
        Me.cmdTlacitko3.TabStop = False
        Me.cmdTlacitko3.Tag = "52"
        Me.cmdTlacitko3.Text = "4"
        Me.cmdTlacitko3.UseVisualStyleBackColor = False
        '
        'cmdTlacitko2
        '
        Me.cmdTlacitko2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTlacitko2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTlacitko2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdTlacitko2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTlacitko2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTlacitko2.Location = New System.Drawing.Point(71, 24)
        Me.cmdTlacitko2.Name = "cmdTlacitko2"
        Me.cmdTlacitko2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTlacitko2.Size = New System.Drawing.Size(23, 22)
        Me.cmdTlacitko2.TabIndex = 2
        Me.cmdTlacitko2.TabStop = False
        Me.cmdTlacitko2.Tag = "57"
        Me.cmdTlacitko2.Text = "9"
        Me.cmdTlacitko2.UseVisualStyleBackColor = False
        '
        'cmdTlacitko1
        '
        Me.cmdTlacitko1.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTlacitko1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTlacitko1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdTlacitko1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTlacitko1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTlacitko1.Location = New System.Drawing.Point(47, 24)
        Me.cmdTlacitko1.Name = "cmdTlacitko1"
        Me.cmdTlacitko1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTlacitko1.Size = New System.Drawing.Size(23, 22)
        Me.cmdTlacitko1.TabIndex = 1
        Me.cmdTlacitko1.TabStop = False
        Me.cmdTlacitko1.Tag = "56"
        Me.cmdTlacitko1.Text = "8"
        Me.cmdTlacitko1.UseVisualStyleBackColor = False
        '
        'cmdTlacitko0
        '
        Me.cmdTlacitko0.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTlacitko0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTlacitko0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdTlacitko0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTlacitko0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTlacitko0.Location = New System.Drawing.Point(24, 24)
        Me.cmdTlacitko0.Name = "cmdTlacitko0"
        Me.cmdTlacitko0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTlacitko0.Size = New System.Drawing.Size(23, 22)
        Me.cmdTlacitko0.TabIndex = 0
        Me.cmdTlacitko0.TabStop = False
        Me.cmdTlacitko0.Tag = "55"
        Me.cmdTlacitko0.Text = "7"
        Me.cmdTlacitko0.UseVisualStyleBackColor = False
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(129, 88)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 21
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'lblFocus
        '
        Me.lblFocus.AutoSize = True
        Me.lblFocus.Location = New System.Drawing.Point(145, 75)
        Me.lblFocus.Name = "lblFocus"
        Me.lblFocus.Size = New System.Drawing.Size(0, 14)
        Me.lblFocus.TabIndex = 22
        '
        'frmCisloComboBox
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(118, 113)
        Me.Controls.Add(Me.lblFocus)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.txtFocus)
        Me.Controls.Add(Me.cmdTlacitko19)
        Me.Controls.Add(Me.cmdTlacitko18)
        Me.Controls.Add(Me.cmdTlacitko17)
        Me.Controls.Add(Me.cmdTlacitko16)
        Me.Controls.Add(Me.cmdTlacitko15)
        Me.Controls.Add(Me.cmdTlacitko14)
        Me.Controls.Add(Me.cmdTlacitko13)
        Me.Controls.Add(Me.cmdTlacitko12)
        Me.Controls.Add(Me.cmdTlacitko11)
        Me.Controls.Add(Me.cmdTlacitko10)
        Me.Controls.Add(Me.cmdTlacitko9)
        Me.Controls.Add(Me.cmdTlacitko8)
        Me.Controls.Add(Me.cmdTlacitko7)
        Me.Controls.Add(Me.cmdTlacitko6)
        Me.Controls.Add(Me.cmdTlacitko5)
        Me.Controls.Add(Me.cmdTlacitko4)
        Me.Controls.Add(Me.cmdTlacitko3)
        Me.Controls.Add(Me.cmdTlacitko2)
        Me.Controls.Add(Me.cmdTlacitko1)
        Me.Controls.Add(Me.cmdTlacitko0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCisloComboBox"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Kalkulačka"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblFocus As System.Windows.Forms.Label
    Public WithEvents txtFocus As System.Windows.Forms.TextBox
    Public WithEvents cmdTlacitko19 As System.Windows.Forms.Button
    Public WithEvents cmdTlacitko18 As System.Windows.Forms.Button
    Public WithEvents cmdTlacitko17 As System.Windows.Forms.Button
    Public WithEvents cmdTlacitko16 As System.Windows.Forms.Button
    Public WithEvents cmdTlacitko15 As System.Windows.Forms.Button
    Public WithEvents cmdTlacitko14 As System.Windows.Forms.Button
    Public WithEvents cmdTlacitko13 As System.Windows.Forms.Button
    Public WithEvents cmdTlacitko12 As System.Windows.Forms.Button
    Public WithEvents cmdTlacitko11 As System.Windows.Forms.Button
    Public WithEvents cmdTlacitko10 As System.Windows.Forms.Button
    Public WithEvents cmdTlacitko9 As System.Windows.Forms.Button
    Public WithEvents cmdTlacitko8 As System.Windows.Forms.Button
    Public WithEvents cmdTlacitko7 As System.Windows.Forms.Button
    Public WithEvents cmdTlacitko6 As System.Windows.Forms.Button
    Public WithEvents cmdTlacitko5 As System.Windows.Forms.Button
    Public WithEvents cmdTlacitko4 As System.Windows.Forms.Button
    Public WithEvents cmdTlacitko3 As System.Windows.Forms.Button
    Public WithEvents cmdTlacitko2 As System.Windows.Forms.Button
    Public WithEvents cmdTlacitko1 As System.Windows.Forms.Button
    Public WithEvents cmdTlacitko0 As System.Windows.Forms.Button
#End Region
End Class
