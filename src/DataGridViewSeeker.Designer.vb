<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataGridViewSeeker
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents scbFind As System.Windows.Forms.VScrollBar
    Public WithEvents txtFind As System.Windows.Forms.TextBox
    Friend WithEvents lblPos As System.Windows.Forms.Label

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtFind = New System.Windows.Forms.TextBox
        Me.scbFind = New System.Windows.Forms.VScrollBar
        Me.lblPos = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtFind
        '
        Me.txtFind.AcceptsReturn = True
        Me.txtFind.Location = New System.Drawing.Point(0, 0)
        Me.txtFind.Multiline = True
        Me.txtFind.Name = "txtFind"
        Me.txtFind.Size = New System.Drawing.Size(94, 20)
        Me.txtFind.TabIndex = 0
        '
        'scbFind
        '
        Me.scbFind.LargeChange = 1
        Me.scbFind.Location = New System.Drawing.Point(94, 0)
        Me.scbFind.Name = "scbFind"
        Me.scbFind.Size = New System.Drawing.Size(12, 20)
        Me.scbFind.TabIndex = 1
        Me.scbFind.Visible = False
        '
        'lblPos
        '
        Me.lblPos.AutoSize = True
        Me.lblPos.Location = New System.Drawing.Point(112, 3)
        Me.lblPos.Name = "lblPos"
        Me.lblPos.Size = New System.Drawing.Size(0, 13)
        Me.lblPos.TabIndex = 2
        '
        'DataGridViewSeeker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblPos)
        Me.Controls.Add(Me.scbFind)
        Me.Controls.Add(Me.txtFind)
        Me.Name = "DataGridViewSeeker"
        Me.Size = New System.Drawing.Size(217, 20)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
