<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UCAppInstructions
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.RichTextBoxNotes = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'RichTextBoxNotes
        '
        Me.RichTextBoxNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxNotes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBoxNotes.Location = New System.Drawing.Point(8, 8)
        Me.RichTextBoxNotes.Name = "RichTextBoxNotes"
        Me.RichTextBoxNotes.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBoxNotes.Size = New System.Drawing.Size(391, 419)
        Me.RichTextBoxNotes.TabIndex = 0
        Me.RichTextBoxNotes.Text = ""
        '
        'UCAppInstructions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.RichTextBoxNotes)
        Me.Name = "UCAppInstructions"
        Me.Size = New System.Drawing.Size(407, 435)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RichTextBoxNotes As RichTextBox
End Class
