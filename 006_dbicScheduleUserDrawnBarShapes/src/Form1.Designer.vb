<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Button1 = New System.Windows.Forms.Button
        Me.groupBox1 = New System.Windows.Forms.GroupBox
        Me.label1 = New System.Windows.Forms.Label
        Me.dbiSchedule1 = New Dbi.WinControl.Schedule.dbiSchedule
        Me.groupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(882, 598)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(92, 31)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "E&xit"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.label1)
        Me.groupBox1.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold)
        Me.groupBox1.ForeColor = System.Drawing.Color.Blue
        Me.groupBox1.Location = New System.Drawing.Point(12, 12)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(964, 97)
        Me.groupBox1.TabIndex = 4
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "dbicSchedule User Drawn Time Bar Shapes"
        '
        'label1
        '
        Me.label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.label1.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.label1.ForeColor = System.Drawing.Color.Black
        Me.label1.Location = New System.Drawing.Point(3, 27)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(958, 67)
        Me.label1.TabIndex = 0
        Me.label1.Text = resources.GetString("label1.Text")
        Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dbiSchedule1
        '
        Me.dbiSchedule1.AlignmentLineColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.AltColorEven = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dbiSchedule1.AltColorOdd = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.dbiSchedule1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dbiSchedule1.BackColor = System.Drawing.Color.White
        Me.dbiSchedule1.BarSelectBackColor = System.Drawing.Color.White
        Me.dbiSchedule1.BarSelectBackColorTo = System.Drawing.Color.Empty
        Me.dbiSchedule1.BarSelectBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.dbiSchedule1.BarSelectFillType = Dbi.enumFillType.Gradient
        Me.dbiSchedule1.BarSelectForeColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.BodyFont = New System.Drawing.Font("Calibri", 11.0!)
        Me.dbiSchedule1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.dbiSchedule1.BorderType = Dbi.enumBorderType.dbiList
        Me.dbiSchedule1.CornerColor = System.Drawing.Color.Empty
        Me.dbiSchedule1.Culture = New System.Globalization.CultureInfo("en-US")
        Me.dbiSchedule1.CurrentTimeColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.DateFormat = "d"
        Me.dbiSchedule1.DisplayHeader = False
        Me.dbiSchedule1.DisplayTitle = True
        Me.dbiSchedule1.DragLineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dbiSchedule1.FillList = False
        Me.dbiSchedule1.FocusColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.dbiSchedule1.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.dbiSchedule1.ForeColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.GuideLineColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.dbiSchedule1.GuideSelectColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.HeaderBackColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.HeaderBackColorTo = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.dbiSchedule1.HeaderBorder = Dbi.enumBorderType.dbiTitle
        Me.dbiSchedule1.HeaderColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.HeaderFont = New System.Drawing.Font("Calibri", 11.0!)
        Me.dbiSchedule1.HeaderForeColor = System.Drawing.Color.White
        Me.dbiSchedule1.HeaderLineHeight = 56
        Me.dbiSchedule1.HeaderTextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.dbiSchedule1.HorzGridColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.dbiSchedule1.InactiveBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.dbiSchedule1.InactiveForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.dbiSchedule1.ItemBorder = Dbi.enumBorderType.dbiTitle
        Me.dbiSchedule1.ItemDragColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.ItemHeaderBackColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.ItemHeaderForeColor = System.Drawing.Color.White
        Me.dbiSchedule1.ItemHeightOffset = 30
        Me.dbiSchedule1.LineArrowColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.dbiSchedule1.LineColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.dbiSchedule1.LinkLineColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.ListBackColor = System.Drawing.Color.White
        Me.dbiSchedule1.ListFont = New System.Drawing.Font("Calibri", 11.0!)
        Me.dbiSchedule1.ListForeColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.Location = New System.Drawing.Point(11, 119)
        Me.dbiSchedule1.MapBorder = Dbi.enumBorderType.dbiTitle
        Me.dbiSchedule1.MapLineColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.dbiSchedule1.MaskColor = System.Drawing.Color.Empty
        Me.dbiSchedule1.Name = "dbiSchedule1"
        Me.dbiSchedule1.PercentColor = System.Drawing.Color.Black
        Me.dbiSchedule1.PreColumnBackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.dbiSchedule1.PreColumnBackColorTo = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dbiSchedule1.PreColumnBorder = Dbi.enumBorderType.dbiTitle
        Me.dbiSchedule1.PreColumnFont = New System.Drawing.Font("Calibri", 11.0!)
        Me.dbiSchedule1.PreColumnForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.dbiSchedule1.PreSelectBackColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.PreSelectBorder = Dbi.enumBorderType.dbiTitle
        Me.dbiSchedule1.PreSelectForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dbiSchedule1.PrintFont = New System.Drawing.Font("Calibri", 14.0!)
        Me.dbiSchedule1.PrintFooterAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.dbiSchedule1.PrintHeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.dbiSchedule1.PrintHeaderForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.dbiSchedule1.PrintItemBackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.dbiSchedule1.PrintItemForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.dbiSchedule1.PrintTitleBackColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.PrintTitleForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dbiSchedule1.RulerBackColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.RulerBackColorTo = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.dbiSchedule1.RulerFillType = Dbi.enumFillType.Gradient
        Me.dbiSchedule1.RulerFont = New System.Drawing.Font("Calibri", 11.0!)
        Me.dbiSchedule1.RulerForeColor = System.Drawing.Color.White
        Me.dbiSchedule1.RulerLineColor = System.Drawing.Color.White
        Me.dbiSchedule1.RulerSelectColor = System.Drawing.Color.Silver
        Me.dbiSchedule1.RulerSelectOffset = 20
        Me.dbiSchedule1.RulerTitleBackColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.RulerTitleFont = New System.Drawing.Font("Calibri", 11.0!)
        Me.dbiSchedule1.RulerTitleForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dbiSchedule1.SchedAltColorEven = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dbiSchedule1.SchedAltColorOdd = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.dbiSchedule1.ScheduleLineColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.dbiSchedule1.SelectedBackColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.SelectedFont = New System.Drawing.Font("Calibri", 11.0!)
        Me.dbiSchedule1.SelectedForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dbiSchedule1.Size = New System.Drawing.Size(962, 473)
        Me.dbiSchedule1.SplitterBarColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.dbiSchedule1.SplitterBarWidth = 4
        Me.dbiSchedule1.TabIndex = 5
        Me.dbiSchedule1.Text = "DbiSchedule1"
        Me.dbiSchedule1.TextAntiAlias = True
        Me.dbiSchedule1.TimeBarBackColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.TimeBarBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.dbiSchedule1.TimeBarFillType = Dbi.enumFillType.Gradient
        Me.dbiSchedule1.TimeBarFont = New System.Drawing.Font("Calibri", 11.0!)
        Me.dbiSchedule1.TimeBarForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dbiSchedule1.TimeDistance = 90
        Me.dbiSchedule1.TimeLineColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.dbiSchedule1.TipsBackColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.TipsFont = New System.Drawing.Font("Calibri", 11.0!)
        Me.dbiSchedule1.TipsForeColor = System.Drawing.Color.White
        Me.dbiSchedule1.TitleBackColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.TitleBackColorTo = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dbiSchedule1.TitleBorder = Dbi.enumBorderType.dbiTitle
        Me.dbiSchedule1.TitleFont = New System.Drawing.Font("Calibri", 11.0!)
        Me.dbiSchedule1.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dbiSchedule1.TitleText = "Resources"
        Me.dbiSchedule1.ToolbarBackColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.VertGridColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.dbiSchedule1.VertThumbTrack = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 641)
        Me.Controls.Add(Me.dbiSchedule1)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.Button1)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MinimumSize = New System.Drawing.Size(1000, 680)
        Me.Name = "Form1"
        Me.Text = "dbicSchedule User Drawn Time Bar Shapes Demo"
        Me.groupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Private WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents dbiSchedule1 As Dbi.WinControl.Schedule.dbiSchedule

End Class
