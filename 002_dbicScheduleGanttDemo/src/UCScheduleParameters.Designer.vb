<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UCScheduleParameters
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
        DateTimePickerStart = New DateTimePicker()
        DateTimePickerEnd = New DateTimePicker()
        LabelTitle = New Label()
        Label2 = New Label()
        Label3 = New Label()
        ButtonOK = New Button()
        ButtonCancel = New Button()
        Label4 = New Label()
        TextBoxTitle = New TextBox()
        checkBoxWorkWeekends = New CheckBox()
        SuspendLayout()
        ' 
        ' DateTimePickerStart
        ' 
        DateTimePickerStart.Font = New Font("Calibri", 11.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        DateTimePickerStart.Location = New Point(65, 54)
        DateTimePickerStart.Margin = New Padding(4)
        DateTimePickerStart.Name = "DateTimePickerStart"
        DateTimePickerStart.Size = New Size(374, 26)
        DateTimePickerStart.TabIndex = 1
        ' 
        ' DateTimePickerEnd
        ' 
        DateTimePickerEnd.Font = New Font("Calibri", 11.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        DateTimePickerEnd.Location = New Point(65, 97)
        DateTimePickerEnd.Margin = New Padding(4)
        DateTimePickerEnd.Name = "DateTimePickerEnd"
        DateTimePickerEnd.Size = New Size(374, 26)
        DateTimePickerEnd.TabIndex = 2
        ' 
        ' LabelTitle
        ' 
        LabelTitle.AutoSize = True
        LabelTitle.Font = New Font("Calibri", 14.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        LabelTitle.Location = New Point(5, 4)
        LabelTitle.Margin = New Padding(4, 0, 4, 0)
        LabelTitle.Name = "LabelTitle"
        LabelTitle.Size = New Size(0, 23)
        LabelTitle.TabIndex = 2
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New Font("Calibri", 11.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label2.Location = New Point(8, 58)
        Label2.Margin = New Padding(4, 0, 4, 0)
        Label2.Name = "Label2"
        Label2.Size = New Size(44, 18)
        Label2.TabIndex = 3
        Label2.Text = "From:"
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Font = New Font("Calibri", 11.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label3.Location = New Point(8, 101)
        Label3.Margin = New Padding(4, 0, 4, 0)
        Label3.Name = "Label3"
        Label3.Size = New Size(26, 18)
        Label3.TabIndex = 4
        Label3.Text = "To:"
        ' 
        ' ButtonOK
        ' 
        ButtonOK.Font = New Font("Calibri", 11.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        ButtonOK.ForeColor = Color.Blue
        ButtonOK.Location = New Point(457, 97)
        ButtonOK.Margin = New Padding(4)
        ButtonOK.Name = "ButtonOK"
        ButtonOK.Size = New Size(64, 32)
        ButtonOK.TabIndex = 3
        ButtonOK.Text = "OK"
        ButtonOK.UseVisualStyleBackColor = True
        ' 
        ' ButtonCancel
        ' 
        ButtonCancel.Font = New Font("Calibri", 11.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        ButtonCancel.ForeColor = Color.Blue
        ButtonCancel.Location = New Point(529, 97)
        ButtonCancel.Margin = New Padding(4)
        ButtonCancel.Name = "ButtonCancel"
        ButtonCancel.Size = New Size(74, 32)
        ButtonCancel.TabIndex = 4
        ButtonCancel.Text = "Cancel"
        ButtonCancel.UseVisualStyleBackColor = True
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Font = New Font("Calibri", 11.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Label4.ForeColor = Color.Blue
        Label4.Location = New Point(161, 8)
        Label4.Margin = New Padding(4, 0, 4, 0)
        Label4.Name = "Label4"
        Label4.Size = New Size(40, 18)
        Label4.TabIndex = 7
        Label4.Text = "Title:"
        ' 
        ' TextBoxTitle
        ' 
        TextBoxTitle.ForeColor = Color.DarkGray
        TextBoxTitle.Location = New Point(211, 5)
        TextBoxTitle.Name = "TextBoxTitle"
        TextBoxTitle.Size = New Size(395, 26)
        TextBoxTitle.TabIndex = 0
        TextBoxTitle.Text = "New Gantt Title"
        ' 
        ' checkBoxWorkWeekends
        ' 
        checkBoxWorkWeekends.AutoSize = True
        checkBoxWorkWeekends.Location = New Point(457, 59)
        checkBoxWorkWeekends.Name = "checkBoxWorkWeekends"
        checkBoxWorkWeekends.Size = New Size(127, 22)
        checkBoxWorkWeekends.TabIndex = 18
        checkBoxWorkWeekends.Text = "Work Weekends"
        checkBoxWorkWeekends.UseVisualStyleBackColor = True
        ' 
        ' UCScheduleParameters
        ' 
        AutoScaleDimensions = New SizeF(8F, 18F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.White
        Controls.Add(checkBoxWorkWeekends)
        Controls.Add(TextBoxTitle)
        Controls.Add(Label4)
        Controls.Add(ButtonCancel)
        Controls.Add(ButtonOK)
        Controls.Add(Label3)
        Controls.Add(Label2)
        Controls.Add(LabelTitle)
        Controls.Add(DateTimePickerEnd)
        Controls.Add(DateTimePickerStart)
        Font = New Font("Calibri", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        ForeColor = Color.Navy
        Margin = New Padding(4)
        Name = "UCScheduleParameters"
        Size = New Size(620, 146)
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents DateTimePickerStart As DateTimePicker
    Friend WithEvents DateTimePickerEnd As DateTimePicker
    Friend WithEvents LabelTitle As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents ButtonOK As Button
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBoxTitle As TextBox
    Private WithEvents checkBoxWorkWeekends As CheckBox
End Class
