Partial Class frmDatumComboBox
#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents shpKalendar As System.Windows.Forms.Label
	Public WithEvents picKalendar As System.Windows.Forms.Panel
	Public WithEvents imgPlus As System.Windows.Forms.PictureBox
	Public WithEvents imgMinus As System.Windows.Forms.PictureBox
	Public WithEvents lblMesic As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDatumComboBox))
        Me.picKalendar = New System.Windows.Forms.Panel
        Me.lblDen42 = New System.Windows.Forms.Label
        Me.lblDen41 = New System.Windows.Forms.Label
        Me.lblDen40 = New System.Windows.Forms.Label
        Me.lblDen39 = New System.Windows.Forms.Label
        Me.lblDen38 = New System.Windows.Forms.Label
        Me.lblDen37 = New System.Windows.Forms.Label
        Me.lblDen36 = New System.Windows.Forms.Label
        Me.lblDen35 = New System.Windows.Forms.Label
        Me.lblDen34 = New System.Windows.Forms.Label
        Me.lblDen33 = New System.Windows.Forms.Label
        Me.lblDen32 = New System.Windows.Forms.Label
        Me.lblDen31 = New System.Windows.Forms.Label
        Me.lblDen30 = New System.Windows.Forms.Label
        Me.lblDen29 = New System.Windows.Forms.Label
        Me.lblDen28 = New System.Windows.Forms.Label
        Me.lblDen27 = New System.Windows.Forms.Label
        Me.lblDen26 = New System.Windows.Forms.Label
        Me.lblDen25 = New System.Windows.Forms.Label
        Me.lblDen24 = New System.Windows.Forms.Label
        Me.lblDen23 = New System.Windows.Forms.Label
        Me.lblDen22 = New System.Windows.Forms.Label
        Me.lblDen21 = New System.Windows.Forms.Label
        Me.lblDen20 = New System.Windows.Forms.Label
        Me.lblDen19 = New System.Windows.Forms.Label
        Me.lblDen18 = New System.Windows.Forms.Label
        Me.lblDen17 = New System.Windows.Forms.Label
        Me.lblDen16 = New System.Windows.Forms.Label
        Me.lblDen15 = New System.Windows.Forms.Label
        Me.lblDen14 = New System.Windows.Forms.Label
        Me.lblDen13 = New System.Windows.Forms.Label
        Me.lblDen12 = New System.Windows.Forms.Label
        Me.lblDen11 = New System.Windows.Forms.Label
        Me.lblDen10 = New System.Windows.Forms.Label
        Me.lblDen9 = New System.Windows.Forms.Label
        Me.lblDen8 = New System.Windows.Forms.Label
        Me.lblDen7 = New System.Windows.Forms.Label
        Me.lblDen6 = New System.Windows.Forms.Label
        Me.lblDen5 = New System.Windows.Forms.Label
        Me.lblDen4 = New System.Windows.Forms.Label
        Me.lblDen3 = New System.Windows.Forms.Label
        Me.lblDen2 = New System.Windows.Forms.Label
        Me.lblDen1 = New System.Windows.Forms.Label
        Me.lblPopis6 = New System.Windows.Forms.Label
        Me.lblPopis5 = New System.Windows.Forms.Label
        Me.lblPopis4 = New System.Windows.Forms.Label
        Me.lblPopis3 = New System.Windows.Forms.Label
        Me.lblPopis2 = New System.Windows.Forms.Label
        Me.lblPopis1 = New System.Windows.Forms.Label
        Me.lblPopis0 = New System.Windows.Forms.Label
        Me.shpKalendar = New System.Windows.Forms.Label
        Me.imgPlus = New System.Windows.Forms.PictureBox
        Me.imgMinus = New System.Windows.Forms.PictureBox
        Me.lblMesic = New System.Windows.Forms.Label
        Me.imlSipky = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.tmrMinusPlus = New System.Windows.Forms.Timer(Me.components)
        Me.btnExit = New System.Windows.Forms.Button
        Me.picKalendar.SuspendLayout()
        CType(Me.imgPlus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMinus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picKalendar
        '
        Me.picKalendar.BackColor = System.Drawing.SystemColors.Window
        Me.picKalendar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picKalendar.Controls.Add(Me.lblDen42)
        Me.picKalendar.Controls.Add(Me.lblDen41)
        Me.picKalendar.Controls.Add(Me.lblDen40)
        Me.picKalendar.Controls.Add(Me.lblDen39)
        Me.picKalendar.Controls.Add(Me.lblDen38)
        Me.picKalendar.Controls.Add(Me.lblDen37)
        Me.picKalendar.Controls.Add(Me.lblDen36)
        Me.picKalendar.Controls.Add(Me.lblDen35)
        Me.picKalendar.Controls.Add(Me.lblDen34)
        Me.picKalendar.Controls.Add(Me.lblDen33)
        Me.picKalendar.Controls.Add(Me.lblDen32)
        Me.picKalendar.Controls.Add(Me.lblDen31)
        Me.picKalendar.Controls.Add(Me.lblDen30)
        Me.picKalendar.Controls.Add(Me.lblDen29)
        Me.picKalendar.Controls.Add(Me.lblDen28)
        Me.picKalendar.Controls.Add(Me.lblDen27)
        Me.picKalendar.Controls.Add(Me.lblDen26)
        Me.picKalendar.Controls.Add(Me.lblDen25)
        Me.picKalendar.Controls.Add(Me.lblDen24)
        Me.picKalendar.Controls.Add(Me.lblDen23)
        Me.picKalendar.Controls.Add(Me.lblDen22)
        Me.picKalendar.Controls.Add(Me.lblDen21)
        Me.picKalendar.Controls.Add(Me.lblDen20)
        Me.picKalendar.Controls.Add(Me.lblDen19)
        Me.picKalendar.Controls.Add(Me.lblDen18)
        Me.picKalendar.Controls.Add(Me.lblDen17)
        Me.picKalendar.Controls.Add(Me.lblDen16)
        Me.picKalendar.Controls.Add(Me.lblDen15)
        Me.picKalendar.Controls.Add(Me.lblDen14)
        Me.picKalendar.Controls.Add(Me.lblDen13)
        Me.picKalendar.Controls.Add(Me.lblDen12)
        Me.picKalendar.Controls.Add(Me.lblDen11)
        Me.picKalendar.Controls.Add(Me.lblDen10)
        Me.picKalendar.Controls.Add(Me.lblDen9)
        Me.picKalendar.Controls.Add(Me.lblDen8)
        Me.picKalendar.Controls.Add(Me.lblDen7)
        Me.picKalendar.Controls.Add(Me.lblDen6)
        Me.picKalendar.Controls.Add(Me.lblDen5)
        Me.picKalendar.Controls.Add(Me.lblDen4)
        Me.picKalendar.Controls.Add(Me.lblDen3)
        Me.picKalendar.Controls.Add(Me.lblDen2)
        Me.picKalendar.Controls.Add(Me.lblDen1)
        Me.picKalendar.Controls.Add(Me.lblPopis6)
        Me.picKalendar.Controls.Add(Me.lblPopis5)
        Me.picKalendar.Controls.Add(Me.lblPopis4)
        Me.picKalendar.Controls.Add(Me.lblPopis3)
        Me.picKalendar.Controls.Add(Me.lblPopis2)
        Me.picKalendar.Controls.Add(Me.lblPopis1)
        Me.picKalendar.Controls.Add(Me.lblPopis0)
        Me.picKalendar.Controls.Add(Me.shpKalendar)
        Me.picKalendar.Cursor = System.Windows.Forms.Cursors.Default
        Me.picKalendar.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picKalendar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picKalendar.Location = New System.Drawing.Point(7, 27)
        Me.picKalendar.Name = "picKalendar"
        Me.picKalendar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picKalendar.Size = New System.Drawing.Size(133, 112)
        Me.picKalendar.TabIndex = 1
        '
        'lblDen42
        '
        Me.lblDen42.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen42.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen42.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen42.Location = New System.Drawing.Point(110, 94)
        Me.lblDen42.Name = "lblDen42"
        Me.lblDen42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen42.Size = New System.Drawing.Size(17, 14)
        Me.lblDen42.TabIndex = 51
        Me.lblDen42.Tag = "42"
        Me.lblDen42.Text = "31"
        Me.lblDen42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen41
        '
        Me.lblDen41.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen41.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen41.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen41.Location = New System.Drawing.Point(92, 94)
        Me.lblDen41.Name = "lblDen41"
        Me.lblDen41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen41.Size = New System.Drawing.Size(17, 14)
        Me.lblDen41.TabIndex = 50
        Me.lblDen41.Tag = "41"
        Me.lblDen41.Text = "31"
        Me.lblDen41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen40
        '
        Me.lblDen40.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen40.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen40.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen40.Location = New System.Drawing.Point(74, 94)
        Me.lblDen40.Name = "lblDen40"
        Me.lblDen40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen40.Size = New System.Drawing.Size(17, 14)
        Me.lblDen40.TabIndex = 49
        Me.lblDen40.Tag = "40"
        Me.lblDen40.Text = "31"
        Me.lblDen40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen39
        '
        Me.lblDen39.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen39.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen39.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen39.Location = New System.Drawing.Point(56, 94)
        Me.lblDen39.Name = "lblDen39"
        Me.lblDen39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen39.Size = New System.Drawing.Size(17, 14)
        Me.lblDen39.TabIndex = 48
        Me.lblDen39.Tag = "39"
        Me.lblDen39.Text = "31"
        Me.lblDen39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen38
        '
        Me.lblDen38.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen38.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen38.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen38.Location = New System.Drawing.Point(38, 94)
        Me.lblDen38.Name = "lblDen38"
        Me.lblDen38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen38.Size = New System.Drawing.Size(17, 14)
        Me.lblDen38.TabIndex = 47
        Me.lblDen38.Tag = "38"
        Me.lblDen38.Text = "31"
        Me.lblDen38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen37
        '
        Me.lblDen37.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen37.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen37.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen37.Location = New System.Drawing.Point(20, 94)
        Me.lblDen37.Name = "lblDen37"
        Me.lblDen37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen37.Size = New System.Drawing.Size(17, 14)
        Me.lblDen37.TabIndex = 46
        Me.lblDen37.Tag = "37"
        Me.lblDen37.Text = "31"
        Me.lblDen37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen36
        '
        Me.lblDen36.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen36.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen36.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen36.Location = New System.Drawing.Point(2, 94)
        Me.lblDen36.Name = "lblDen36"
        Me.lblDen36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen36.Size = New System.Drawing.Size(17, 14)
        Me.lblDen36.TabIndex = 45
        Me.lblDen36.Tag = "36"
        Me.lblDen36.Text = "31"
        Me.lblDen36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen35
        '
        Me.lblDen35.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen35.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen35.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen35.Location = New System.Drawing.Point(110, 80)
        Me.lblDen35.Name = "lblDen35"
        Me.lblDen35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen35.Size = New System.Drawing.Size(17, 14)
        Me.lblDen35.TabIndex = 44
        Me.lblDen35.Tag = "35"
        Me.lblDen35.Text = "31"
        Me.lblDen35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen34
        '
        Me.lblDen34.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen34.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen34.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen34.Location = New System.Drawing.Point(92, 80)
        Me.lblDen34.Name = "lblDen34"
        Me.lblDen34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen34.Size = New System.Drawing.Size(17, 14)
        Me.lblDen34.TabIndex = 43
        Me.lblDen34.Tag = "34"
        Me.lblDen34.Text = "31"
        Me.lblDen34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen33
        '
        Me.lblDen33.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen33.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen33.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen33.Location = New System.Drawing.Point(74, 80)
        Me.lblDen33.Name = "lblDen33"
        Me.lblDen33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen33.Size = New System.Drawing.Size(17, 14)
        Me.lblDen33.TabIndex = 42
        Me.lblDen33.Tag = "33"
        Me.lblDen33.Text = "31"
        Me.lblDen33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen32
        '
        Me.lblDen32.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen32.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen32.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen32.Location = New System.Drawing.Point(56, 80)
        Me.lblDen32.Name = "lblDen32"
        Me.lblDen32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen32.Size = New System.Drawing.Size(17, 14)
        Me.lblDen32.TabIndex = 41
        Me.lblDen32.Tag = "32"
        Me.lblDen32.Text = "31"
        Me.lblDen32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen31
        '
        Me.lblDen31.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen31.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen31.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen31.Location = New System.Drawing.Point(38, 80)
        Me.lblDen31.Name = "lblDen31"
        Me.lblDen31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen31.Size = New System.Drawing.Size(17, 14)
        Me.lblDen31.TabIndex = 40
        Me.lblDen31.Tag = "31"
        Me.lblDen31.Text = "31"
        Me.lblDen31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen30
        '
        Me.lblDen30.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen30.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen30.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen30.Location = New System.Drawing.Point(20, 80)
        Me.lblDen30.Name = "lblDen30"
        Me.lblDen30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen30.Size = New System.Drawing.Size(17, 14)
        Me.lblDen30.TabIndex = 39
        Me.lblDen30.Tag = "30"
        Me.lblDen30.Text = "31"
        Me.lblDen30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen29
        '
        Me.lblDen29.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen29.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen29.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen29.Location = New System.Drawing.Point(2, 80)
        Me.lblDen29.Name = "lblDen29"
        Me.lblDen29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen29.Size = New System.Drawing.Size(17, 14)
        Me.lblDen29.TabIndex = 38
        Me.lblDen29.Tag = "29"
        Me.lblDen29.Text = "31"
        Me.lblDen29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen28
        '
        Me.lblDen28.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen28.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen28.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen28.Location = New System.Drawing.Point(110, 66)
        Me.lblDen28.Name = "lblDen28"
        Me.lblDen28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen28.Size = New System.Drawing.Size(17, 14)
        Me.lblDen28.TabIndex = 37
        Me.lblDen28.Tag = "28"
        Me.lblDen28.Text = "31"
        Me.lblDen28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen27
        '
        Me.lblDen27.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen27.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen27.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen27.Location = New System.Drawing.Point(92, 66)
        Me.lblDen27.Name = "lblDen27"
        Me.lblDen27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen27.Size = New System.Drawing.Size(17, 14)
        Me.lblDen27.TabIndex = 36
        Me.lblDen27.Tag = "27"
        Me.lblDen27.Text = "31"
        Me.lblDen27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen26
        '
        Me.lblDen26.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen26.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen26.Location = New System.Drawing.Point(74, 66)
        Me.lblDen26.Name = "lblDen26"
        Me.lblDen26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen26.Size = New System.Drawing.Size(17, 14)
        Me.lblDen26.TabIndex = 35
        Me.lblDen26.Tag = "26"
        Me.lblDen26.Text = "31"
        Me.lblDen26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen25
        '
        Me.lblDen25.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen25.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen25.Location = New System.Drawing.Point(56, 66)
        Me.lblDen25.Name = "lblDen25"
        Me.lblDen25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen25.Size = New System.Drawing.Size(17, 14)
        Me.lblDen25.TabIndex = 34
        Me.lblDen25.Tag = "25"
        Me.lblDen25.Text = "31"
        Me.lblDen25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen24
        '
        Me.lblDen24.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen24.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen24.Location = New System.Drawing.Point(38, 66)
        Me.lblDen24.Name = "lblDen24"
        Me.lblDen24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen24.Size = New System.Drawing.Size(17, 14)
        Me.lblDen24.TabIndex = 33
        Me.lblDen24.Tag = "24"
        Me.lblDen24.Text = "31"
        Me.lblDen24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen23
        '
        Me.lblDen23.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen23.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen23.Location = New System.Drawing.Point(20, 66)
        Me.lblDen23.Name = "lblDen23"
        Me.lblDen23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen23.Size = New System.Drawing.Size(17, 14)
        Me.lblDen23.TabIndex = 32
        Me.lblDen23.Tag = "23"
        Me.lblDen23.Text = "31"
        Me.lblDen23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen22
        '
        Me.lblDen22.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen22.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen22.Location = New System.Drawing.Point(2, 66)
        Me.lblDen22.Name = "lblDen22"
        Me.lblDen22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen22.Size = New System.Drawing.Size(17, 14)
        Me.lblDen22.TabIndex = 31
        Me.lblDen22.Tag = "22"
        Me.lblDen22.Text = "31"
        Me.lblDen22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen21
        '
        Me.lblDen21.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen21.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen21.Location = New System.Drawing.Point(110, 52)
        Me.lblDen21.Name = "lblDen21"
        Me.lblDen21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen21.Size = New System.Drawing.Size(17, 14)
        Me.lblDen21.TabIndex = 30
        Me.lblDen21.Tag = "21"
        Me.lblDen21.Text = "31"
        Me.lblDen21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen20
        '
        Me.lblDen20.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen20.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen20.Location = New System.Drawing.Point(92, 52)
        Me.lblDen20.Name = "lblDen20"
        Me.lblDen20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen20.Size = New System.Drawing.Size(17, 14)
        Me.lblDen20.TabIndex = 29
        Me.lblDen20.Tag = "20"
        Me.lblDen20.Text = "31"
        Me.lblDen20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen19
        '
        Me.lblDen19.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen19.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen19.Location = New System.Drawing.Point(74, 52)
        Me.lblDen19.Name = "lblDen19"
        Me.lblDen19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen19.Size = New System.Drawing.Size(17, 14)
        Me.lblDen19.TabIndex = 28
        Me.lblDen19.Tag = "19"
        Me.lblDen19.Text = "31"
        Me.lblDen19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen18
        '
        Me.lblDen18.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen18.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen18.Location = New System.Drawing.Point(56, 52)
        Me.lblDen18.Name = "lblDen18"
        Me.lblDen18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen18.Size = New System.Drawing.Size(17, 14)
        Me.lblDen18.TabIndex = 27
        Me.lblDen18.Tag = "18"
        Me.lblDen18.Text = "31"
        Me.lblDen18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen17
        '
        Me.lblDen17.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen17.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen17.Location = New System.Drawing.Point(38, 52)
        Me.lblDen17.Name = "lblDen17"
        Me.lblDen17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen17.Size = New System.Drawing.Size(17, 14)
        Me.lblDen17.TabIndex = 26
        Me.lblDen17.Tag = "17"
        Me.lblDen17.Text = "31"
        Me.lblDen17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen16
        '
        Me.lblDen16.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen16.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen16.Location = New System.Drawing.Point(20, 52)
        Me.lblDen16.Name = "lblDen16"
        Me.lblDen16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen16.Size = New System.Drawing.Size(17, 14)
        Me.lblDen16.TabIndex = 25
        Me.lblDen16.Tag = "16"
        Me.lblDen16.Text = "31"
        Me.lblDen16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen15
        '
        Me.lblDen15.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen15.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen15.Location = New System.Drawing.Point(2, 52)
        Me.lblDen15.Name = "lblDen15"
        Me.lblDen15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen15.Size = New System.Drawing.Size(17, 14)
        Me.lblDen15.TabIndex = 24
        Me.lblDen15.Tag = "15"
        Me.lblDen15.Text = "31"
        Me.lblDen15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen14
        '
        Me.lblDen14.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen14.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen14.Location = New System.Drawing.Point(110, 38)
        Me.lblDen14.Name = "lblDen14"
        Me.lblDen14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen14.Size = New System.Drawing.Size(17, 14)
        Me.lblDen14.TabIndex = 23
        Me.lblDen14.Tag = "14"
        Me.lblDen14.Text = "31"
        Me.lblDen14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen13
        '
        Me.lblDen13.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen13.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen13.Location = New System.Drawing.Point(92, 38)
        Me.lblDen13.Name = "lblDen13"
        Me.lblDen13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen13.Size = New System.Drawing.Size(17, 14)
        Me.lblDen13.TabIndex = 22
        Me.lblDen13.Tag = "13"
        Me.lblDen13.Text = "31"
        Me.lblDen13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen12
        '
        Me.lblDen12.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen12.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen12.Location = New System.Drawing.Point(74, 38)
        Me.lblDen12.Name = "lblDen12"
        Me.lblDen12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen12.Size = New System.Drawing.Size(17, 14)
        Me.lblDen12.TabIndex = 21
        Me.lblDen12.Tag = "12"
        Me.lblDen12.Text = "31"
        Me.lblDen12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen11
        '
        Me.lblDen11.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen11.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen11.Location = New System.Drawing.Point(56, 38)
        Me.lblDen11.Name = "lblDen11"
        Me.lblDen11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen11.Size = New System.Drawing.Size(17, 14)
        Me.lblDen11.TabIndex = 20
        Me.lblDen11.Tag = "11"
        Me.lblDen11.Text = "31"
        Me.lblDen11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen10
        '
        Me.lblDen10.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen10.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen10.Location = New System.Drawing.Point(38, 38)
        Me.lblDen10.Name = "lblDen10"
        Me.lblDen10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen10.Size = New System.Drawing.Size(17, 14)
        Me.lblDen10.TabIndex = 19
        Me.lblDen10.Tag = "10"
        Me.lblDen10.Text = "31"
        Me.lblDen10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen9
        '
        Me.lblDen9.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen9.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen9.Location = New System.Drawing.Point(20, 38)
        Me.lblDen9.Name = "lblDen9"
        Me.lblDen9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen9.Size = New System.Drawing.Size(17, 14)
        Me.lblDen9.TabIndex = 18
        Me.lblDen9.Tag = "9"
        Me.lblDen9.Text = "31"
        Me.lblDen9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen8
        '
        Me.lblDen8.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen8.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen8.Location = New System.Drawing.Point(2, 38)
        Me.lblDen8.Name = "lblDen8"
        Me.lblDen8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen8.Size = New System.Drawing.Size(17, 14)
        Me.lblDen8.TabIndex = 17
        Me.lblDen8.Tag = "8"
        Me.lblDen8.Text = "31"
        Me.lblDen8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen7
        '
        Me.lblDen7.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen7.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen7.Location = New System.Drawing.Point(110, 24)
        Me.lblDen7.Name = "lblDen7"
        Me.lblDen7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen7.Size = New System.Drawing.Size(17, 14)
        Me.lblDen7.TabIndex = 16
        Me.lblDen7.Tag = "7"
        Me.lblDen7.Text = "31"
        Me.lblDen7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen6
        '
        Me.lblDen6.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen6.Location = New System.Drawing.Point(92, 24)
        Me.lblDen6.Name = "lblDen6"
        Me.lblDen6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen6.Size = New System.Drawing.Size(17, 14)
        Me.lblDen6.TabIndex = 15
        Me.lblDen6.Tag = "6"
        Me.lblDen6.Text = "31"
        Me.lblDen6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen5
        '
        Me.lblDen5.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen5.Location = New System.Drawing.Point(74, 24)
        Me.lblDen5.Name = "lblDen5"
        Me.lblDen5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen5.Size = New System.Drawing.Size(17, 14)
        Me.lblDen5.TabIndex = 14
        Me.lblDen5.Tag = "5"
        Me.lblDen5.Text = "31"
        Me.lblDen5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen4
        '
        Me.lblDen4.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen4.Location = New System.Drawing.Point(56, 24)
        Me.lblDen4.Name = "lblDen4"
        Me.lblDen4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen4.Size = New System.Drawing.Size(17, 14)
        Me.lblDen4.TabIndex = 13
        Me.lblDen4.Tag = "4"
        Me.lblDen4.Text = "31"
        Me.lblDen4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen3
        '
        Me.lblDen3.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen3.Location = New System.Drawing.Point(38, 24)
        Me.lblDen3.Name = "lblDen3"
        Me.lblDen3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen3.Size = New System.Drawing.Size(17, 14)
        Me.lblDen3.TabIndex = 12
        Me.lblDen3.Tag = "3"
        Me.lblDen3.Text = "31"
        Me.lblDen3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen2
        '
        Me.lblDen2.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen2.Location = New System.Drawing.Point(20, 24)
        Me.lblDen2.Name = "lblDen2"
        Me.lblDen2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen2.Size = New System.Drawing.Size(17, 14)
        Me.lblDen2.TabIndex = 11
        Me.lblDen2.Tag = "2"
        Me.lblDen2.Text = "31"
        Me.lblDen2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDen1
        '
        Me.lblDen1.BackColor = System.Drawing.SystemColors.Window
        Me.lblDen1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDen1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDen1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDen1.Location = New System.Drawing.Point(2, 24)
        Me.lblDen1.Name = "lblDen1"
        Me.lblDen1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDen1.Size = New System.Drawing.Size(17, 14)
        Me.lblDen1.TabIndex = 10
        Me.lblDen1.Tag = "1"
        Me.lblDen1.Text = "31"
        Me.lblDen1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPopis6
        '
        Me.lblPopis6.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblPopis6.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPopis6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPopis6.ForeColor = System.Drawing.Color.White
        Me.lblPopis6.Location = New System.Drawing.Point(110, 4)
        Me.lblPopis6.Name = "lblPopis6"
        Me.lblPopis6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPopis6.Size = New System.Drawing.Size(17, 14)
        Me.lblPopis6.TabIndex = 8
        Me.lblPopis6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPopis5
        '
        Me.lblPopis5.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblPopis5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPopis5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPopis5.ForeColor = System.Drawing.Color.White
        Me.lblPopis5.Location = New System.Drawing.Point(92, 4)
        Me.lblPopis5.Name = "lblPopis5"
        Me.lblPopis5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPopis5.Size = New System.Drawing.Size(17, 14)
        Me.lblPopis5.TabIndex = 7
        Me.lblPopis5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPopis4
        '
        Me.lblPopis4.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblPopis4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPopis4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPopis4.ForeColor = System.Drawing.Color.White
        Me.lblPopis4.Location = New System.Drawing.Point(74, 4)
        Me.lblPopis4.Name = "lblPopis4"
        Me.lblPopis4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPopis4.Size = New System.Drawing.Size(17, 14)
        Me.lblPopis4.TabIndex = 6
        Me.lblPopis4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPopis3
        '
        Me.lblPopis3.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblPopis3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPopis3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPopis3.ForeColor = System.Drawing.Color.White
        Me.lblPopis3.Location = New System.Drawing.Point(56, 4)
        Me.lblPopis3.Name = "lblPopis3"
        Me.lblPopis3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPopis3.Size = New System.Drawing.Size(17, 14)
        Me.lblPopis3.TabIndex = 5
        Me.lblPopis3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPopis2
        '
        Me.lblPopis2.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblPopis2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPopis2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPopis2.ForeColor = System.Drawing.Color.White
        Me.lblPopis2.Location = New System.Drawing.Point(38, 4)
        Me.lblPopis2.Name = "lblPopis2"
        Me.lblPopis2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPopis2.Size = New System.Drawing.Size(17, 14)
        Me.lblPopis2.TabIndex = 4
        Me.lblPopis2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPopis1
        '
        Me.lblPopis1.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblPopis1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPopis1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPopis1.ForeColor = System.Drawing.Color.White
        Me.lblPopis1.Location = New System.Drawing.Point(20, 4)
        Me.lblPopis1.Name = "lblPopis1"
        Me.lblPopis1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPopis1.Size = New System.Drawing.Size(17, 14)
        Me.lblPopis1.TabIndex = 3
        Me.lblPopis1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPopis0
        '
        Me.lblPopis0.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblPopis0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPopis0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPopis0.ForeColor = System.Drawing.Color.White
        Me.lblPopis0.Location = New System.Drawing.Point(2, 4)
        Me.lblPopis0.Name = "lblPopis0"
        Me.lblPopis0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPopis0.Size = New System.Drawing.Size(17, 14)
        Me.lblPopis0.TabIndex = 2
        Me.lblPopis0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'shpKalendar
        '
        Me.shpKalendar.BackColor = System.Drawing.SystemColors.Highlight
        Me.shpKalendar.Location = New System.Drawing.Point(2, 1)
        Me.shpKalendar.Name = "shpKalendar"
        Me.shpKalendar.Size = New System.Drawing.Size(129, 20)
        Me.shpKalendar.TabIndex = 9
        '
        'imgPlus
        '
        Me.imgPlus.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgPlus.Location = New System.Drawing.Point(128, 4)
        Me.imgPlus.Name = "imgPlus"
        Me.imgPlus.Size = New System.Drawing.Size(16, 16)
        Me.imgPlus.TabIndex = 8
        Me.imgPlus.TabStop = False
        '
        'imgMinus
        '
        Me.imgMinus.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgMinus.Location = New System.Drawing.Point(3, 4)
        Me.imgMinus.Name = "imgMinus"
        Me.imgMinus.Size = New System.Drawing.Size(16, 16)
        Me.imgMinus.TabIndex = 9
        Me.imgMinus.TabStop = False
        '
        'lblMesic
        '
        Me.lblMesic.BackColor = System.Drawing.SystemColors.Window
        Me.lblMesic.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMesic.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblMesic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMesic.Location = New System.Drawing.Point(4, 4)
        Me.lblMesic.Name = "lblMesic"
        Me.lblMesic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMesic.Size = New System.Drawing.Size(139, 23)
        Me.lblMesic.TabIndex = 0
        Me.lblMesic.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'imlSipky
        '
        Try
            If Not PracCest.AlternativniNacteniImageListu(Me.imlSipky, "imlSipky@frmDatumComboBox.vb") Then
                Me.imlSipky.ImageStream = CType(resources.GetObject("imlSipky.ImageStream"), System.Windows.Forms.ImageListStreamer)
                Me.imlSipky.TransparentColor = System.Drawing.Color.Magenta
                Me.imlSipky.Images.SetKeyName(0, "")
                Me.imlSipky.Images.SetKeyName(1, "")
                Me.imlSipky.Images.SetKeyName(2, "")
                Me.imlSipky.Images.SetKeyName(3, "")
                Me.imlSipky.Images.SetKeyName(4, "")
                Me.imlSipky.Images.SetKeyName(5, "")
                PracCest.ImageListNacten(Me.imlSipky, "imlSipky@frmDatumComboBox.vb")
            End If
        Catch
            PracCest.ChybaNacteniImageListu(Me.imlSipky, Nothing)
        End Try
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Location = New System.Drawing.Point(0, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 1)
        Me.Label1.TabIndex = 10
        '
        'tmrMinusPlus
        '
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(173, 109)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(75, 23)
        Me.btnExit.TabIndex = 11
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'frmDatumComboBox
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(147, 144)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.picKalendar)
        Me.Controls.Add(Me.imgPlus)
        Me.Controls.Add(Me.imgMinus)
        Me.Controls.Add(Me.lblMesic)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDatumComboBox"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Kalendář"
        Me.picKalendar.ResumeLayout(False)
        CType(Me.imgPlus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMinus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents lblPopis6 As System.Windows.Forms.Label
    Public WithEvents lblPopis5 As System.Windows.Forms.Label
    Public WithEvents lblPopis4 As System.Windows.Forms.Label
    Public WithEvents lblPopis3 As System.Windows.Forms.Label
    Public WithEvents lblPopis2 As System.Windows.Forms.Label
    Public WithEvents lblPopis1 As System.Windows.Forms.Label
    Public WithEvents lblPopis0 As System.Windows.Forms.Label
    Friend WithEvents imlSipky As System.Windows.Forms.ImageList
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblDen13 As System.Windows.Forms.Label
    Public WithEvents lblDen12 As System.Windows.Forms.Label
    Public WithEvents lblDen11 As System.Windows.Forms.Label
    Public WithEvents lblDen10 As System.Windows.Forms.Label
    Public WithEvents lblDen9 As System.Windows.Forms.Label
    Public WithEvents lblDen8 As System.Windows.Forms.Label
    Public WithEvents lblDen7 As System.Windows.Forms.Label
    Public WithEvents lblDen6 As System.Windows.Forms.Label
    Public WithEvents lblDen5 As System.Windows.Forms.Label
    Public WithEvents lblDen4 As System.Windows.Forms.Label
    Public WithEvents lblDen3 As System.Windows.Forms.Label
    Public WithEvents lblDen2 As System.Windows.Forms.Label
    Public WithEvents lblDen1 As System.Windows.Forms.Label
    Public WithEvents lblDen42 As System.Windows.Forms.Label
    Public WithEvents lblDen41 As System.Windows.Forms.Label
    Public WithEvents lblDen40 As System.Windows.Forms.Label
    Public WithEvents lblDen39 As System.Windows.Forms.Label
    Public WithEvents lblDen38 As System.Windows.Forms.Label
    Public WithEvents lblDen37 As System.Windows.Forms.Label
    Public WithEvents lblDen36 As System.Windows.Forms.Label
    Public WithEvents lblDen35 As System.Windows.Forms.Label
    Public WithEvents lblDen34 As System.Windows.Forms.Label
    Public WithEvents lblDen33 As System.Windows.Forms.Label
    Public WithEvents lblDen32 As System.Windows.Forms.Label
    Public WithEvents lblDen31 As System.Windows.Forms.Label
    Public WithEvents lblDen30 As System.Windows.Forms.Label
    Public WithEvents lblDen29 As System.Windows.Forms.Label
    Public WithEvents lblDen28 As System.Windows.Forms.Label
    Public WithEvents lblDen27 As System.Windows.Forms.Label
    Public WithEvents lblDen26 As System.Windows.Forms.Label
    Public WithEvents lblDen25 As System.Windows.Forms.Label
    Public WithEvents lblDen24 As System.Windows.Forms.Label
    Public WithEvents lblDen23 As System.Windows.Forms.Label
    Public WithEvents lblDen22 As System.Windows.Forms.Label
    Public WithEvents lblDen21 As System.Windows.Forms.Label
    Public WithEvents lblDen20 As System.Windows.Forms.Label
    Public WithEvents lblDen19 As System.Windows.Forms.Label
    Public WithEvents lblDen18 As System.Windows.Forms.Label
    Public WithEvents lblDen17 As System.Windows.Forms.Label
    Public WithEvents lblDen16 As System.Windows.Forms.Label
    Public WithEvents lblDen15 As System.Windows.Forms.Label
    Public WithEvents lblDen14 As System.Windows.Forms.Label
    Friend WithEvents tmrMinusPlus As System.Windows.Forms.Timer
    Friend WithEvents btnExit As System.Windows.Forms.Button
#End Region
End Class
