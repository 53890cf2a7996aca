<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AppInstructions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.UcAppInstructions1 = New dbicScheduleGanttDemo.UCAppInstructions()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'UcAppInstructions1
        '
        Me.UcAppInstructions1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcAppInstructions1.Name = "UcAppInstructions1"
        Me.UcAppInstructions1.TabIndex = 0
        '
        'ButtonClose
        '
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonClose.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(407, 30)
        Me.ButtonClose.TabIndex = 1
        Me.ButtonClose.Text = "Close"
        '
        'AppInstructions
        '
        Me.AcceptButton = Me.ButtonClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(407, 465)
        Me.Controls.Add(Me.UcAppInstructions1)
        Me.Controls.Add(Me.ButtonClose)
        Me.Name = "AppInstructions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Gantt Chart Demo - Instructions"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UcAppInstructions1 As UCAppInstructions
    Friend WithEvents ButtonClose As Button
End Class
