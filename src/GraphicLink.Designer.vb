<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GraphicLink
    Inherits System.Windows.Forms.UserControl

    'UserControl reports that it is overriding Dispose even though this method
    'is tagged with the MustOverride attribute.Overriding Dispose as the designer adds
    'this suppression attribute to indicate that you have examined the code in
    'the overridden method and determine that the call to MyBase.Dispose is correct.
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2214:OverrideMethodsOnComVisibleTypesCorrectly")> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lblImage As System.Windows.Forms.Label
    Friend WithEvents lblText As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblText = New System.Windows.Forms.Label
        Me.lblImage = New System.Windows.Forms.Label
        Me.ShowTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lblText
        '
        Me.lblText.AutoSize = True
        Me.lblText.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblText.Location = New System.Drawing.Point(20, 2)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(85, 13)
        Me.lblText.TabIndex = 0
        Me.lblText.Text = "Odstranit vozidlo"
        '
        'lblImage
        '
        Me.lblImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblImage.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblImage.Location = New System.Drawing.Point(0, 0)
        Me.lblImage.Name = "lblImage"
        Me.lblImage.Size = New System.Drawing.Size(20, 16)
        Me.lblImage.TabIndex = 1
        '
        'ShowTip
        '
        Me.ShowTip.AutomaticDelay = 1000
        '
        'GraphicLink
        '
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblImage)
        Me.Controls.Add(Me.lblText)
        Me.Name = "GraphicLink"
        Me.Size = New System.Drawing.Size(152, 16)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ShowTip As System.Windows.Forms.ToolTip

End Class
