<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActionSelect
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
        Me.btnStartShift = New System.Windows.Forms.Button
        Me.btnEndBreak = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnEndShift = New System.Windows.Forms.Button
        Me.btnSelectJob = New System.Windows.Forms.Button
        Me.btnStartBreak = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnStartShift
        '
        Me.btnStartShift.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold)
        Me.btnStartShift.Location = New System.Drawing.Point(6, 28)
        Me.btnStartShift.Name = "btnStartShift"
        Me.btnStartShift.Size = New System.Drawing.Size(150, 100)
        Me.btnStartShift.TabIndex = 0
        Me.btnStartShift.Text = "Start Shift"
        Me.btnStartShift.UseVisualStyleBackColor = True
        '
        'btnEndBreak
        '
        Me.btnEndBreak.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold)
        Me.btnEndBreak.Location = New System.Drawing.Point(162, 28)
        Me.btnEndBreak.Name = "btnEndBreak"
        Me.btnEndBreak.Size = New System.Drawing.Size(150, 100)
        Me.btnEndBreak.TabIndex = 1
        Me.btnEndBreak.Text = "End Break"
        Me.btnEndBreak.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold)
        Me.btnCancel.Location = New System.Drawing.Point(162, 28)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(150, 100)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnEndShift
        '
        Me.btnEndShift.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold)
        Me.btnEndShift.Location = New System.Drawing.Point(162, 28)
        Me.btnEndShift.Name = "btnEndShift"
        Me.btnEndShift.Size = New System.Drawing.Size(150, 100)
        Me.btnEndShift.TabIndex = 9
        Me.btnEndShift.Text = "End Shift"
        Me.btnEndShift.UseVisualStyleBackColor = True
        '
        'btnSelectJob
        '
        Me.btnSelectJob.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold)
        Me.btnSelectJob.Location = New System.Drawing.Point(6, 28)
        Me.btnSelectJob.Name = "btnSelectJob"
        Me.btnSelectJob.Size = New System.Drawing.Size(150, 100)
        Me.btnSelectJob.TabIndex = 13
        Me.btnSelectJob.Text = "Select Job"
        Me.btnSelectJob.UseVisualStyleBackColor = True
        '
        'btnStartBreak
        '
        Me.btnStartBreak.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold)
        Me.btnStartBreak.Location = New System.Drawing.Point(6, 28)
        Me.btnStartBreak.Name = "btnStartBreak"
        Me.btnStartBreak.Size = New System.Drawing.Size(150, 100)
        Me.btnStartBreak.TabIndex = 12
        Me.btnStartBreak.Text = "Start Break"
        Me.btnStartBreak.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnStartShift)
        Me.GroupBox2.Controls.Add(Me.btnEndShift)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(326, 149)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Shift"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnEndBreak)
        Me.GroupBox3.Controls.Add(Me.btnStartBreak)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 167)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(326, 149)
        Me.GroupBox3.TabIndex = 14
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Break"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnCancel)
        Me.GroupBox4.Controls.Add(Me.btnSelectJob)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(12, 322)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(326, 149)
        Me.GroupBox4.TabIndex = 14
        Me.GroupBox4.TabStop = False
        '
        'frmActionSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(348, 505)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmActionSelect"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Action"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnStartShift As System.Windows.Forms.Button
    Friend WithEvents btnEndBreak As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnEndShift As System.Windows.Forms.Button
    Friend WithEvents btnStartBreak As System.Windows.Forms.Button
    Friend WithEvents btnSelectJob As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
End Class
