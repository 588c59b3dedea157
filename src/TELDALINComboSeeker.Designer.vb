<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TELDALINComboSeeker
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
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
    Friend WithEvents lblPos As System.Windows.Forms.Label
    Friend WithEvents scbFind As System.Windows.Forms.VScrollBar
    Public WithEvents txtFind As System.Windows.Forms.TextBox
    Friend WithEvents tmrSelect As System.Windows.Forms.Timer
    Friend WithEvents btnLupa As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblPos = New System.Windows.Forms.Label()
        Me.scbFind = New System.Windows.Forms.VScrollBar()
        Me.txtFind = New System.Windows.Forms.TextBox()
        Me.tmrSelect = New System.Windows.Forms.Timer(Me.components)
        Me.btnLupa = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblPos
        '
        Me.lblPos.AutoSize = True
        Me.lblPos.Location = New System.Drawing.Point(112, 26)
        Me.lblPos.Name = "lblPos"
        Me.lblPos.Size = New System.Drawing.Size(0, 13)
        Me.lblPos.TabIndex = 5
        Me.lblPos.Visible = False
        '
        'scbFind
        '
        Me.scbFind.LargeChange = 1
        Me.scbFind.Location = New System.Drawing.Point(94, 23)
        Me.scbFind.Name = "scbFind"
        Me.scbFind.Size = New System.Drawing.Size(12, 20)
        Me.scbFind.TabIndex = 4
        Me.scbFind.Visible = False
        '
        'txtFind
        '
        Me.txtFind.Location = New System.Drawing.Point(0, 23)
        Me.txtFind.Name = "txtFind"
        Me.txtFind.Size = New System.Drawing.Size(94, 20)
        Me.txtFind.TabIndex = 3
        Me.txtFind.Visible = False
        '
        'btnLupa
        '
        Me.btnLupa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLupa.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnLupa.ImageKey = "(none)"
        Me.btnLupa.Location = New System.Drawing.Point(228, 0)
        Me.btnLupa.Name = "btnLupa"
        Me.btnLupa.Size = New System.Drawing.Size(21, 21)
        Me.btnLupa.TabIndex = 7
        Me.btnLupa.TabStop = False
        Me.btnLupa.Text = "?"
        Me.btnLupa.UseVisualStyleBackColor = True
        '
        'TELDALINComboSeeker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnLupa)
        Me.Controls.Add(Me.lblPos)
        Me.Controls.Add(Me.scbFind)
        Me.Controls.Add(Me.txtFind)
        Me.Name = "TELDALINComboSeeker"
        Me.Size = New System.Drawing.Size(249, 46)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
