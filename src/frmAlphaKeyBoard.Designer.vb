<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlphaKeyBoard
    Inherits frmNumericKeyBoard

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'txtDisplay
        '
        Me.txtDisplay.Size = New System.Drawing.Size(516, 40)
        '
        'pnlKeys
        '
        Me.pnlKeys.Size = New System.Drawing.Size(522, 200)
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(12, 262)
        Me.btnClear.Size = New System.Drawing.Size(252, 48)
        '
        'btnEnter
        '
        Me.btnEnter.Location = New System.Drawing.Point(276, 262)
        Me.btnEnter.Size = New System.Drawing.Size(252, 48)
        '
        'frmAlphaKeyBoard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(540, 336)
        Me.Name = "frmAlphaKeyBoard"
        Me.Text = "Enter Job Number"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
