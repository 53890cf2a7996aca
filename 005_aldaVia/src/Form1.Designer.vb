<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.checkBox3 = New System.Windows.Forms.CheckBox()
        Me.checkBox2 = New System.Windows.Forms.CheckBox()
        Me.checkBox1 = New System.Windows.Forms.CheckBox()
        Me.button1 = New System.Windows.Forms.Button()
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.DbiSchedule1 = New Dbi.WinControl.Schedule.dbiSchedule()
        Me.groupBox4 = New System.Windows.Forms.GroupBox()
        Me.label4 = New System.Windows.Forms.Label()
        Me.groupBox1.SuspendLayout()
        Me.groupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'checkBox3
        '
        Me.checkBox3.AutoSize = True
        Me.checkBox3.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.checkBox3.ForeColor = System.Drawing.Color.Black
        Me.checkBox3.Location = New System.Drawing.Point(261, 29)
        Me.checkBox3.Name = "checkBox3"
        Me.checkBox3.Size = New System.Drawing.Size(94, 22)
        Me.checkBox3.TabIndex = 2
        Me.checkBox3.Text = "Schedule 3"
        Me.checkBox3.UseVisualStyleBackColor = True
        '
        'checkBox2
        '
        Me.checkBox2.AutoSize = True
        Me.checkBox2.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.checkBox2.ForeColor = System.Drawing.Color.Black
        Me.checkBox2.Location = New System.Drawing.Point(145, 29)
        Me.checkBox2.Name = "checkBox2"
        Me.checkBox2.Size = New System.Drawing.Size(94, 22)
        Me.checkBox2.TabIndex = 1
        Me.checkBox2.Text = "Schedule 2"
        Me.checkBox2.UseVisualStyleBackColor = True
        '
        'checkBox1
        '
        Me.checkBox1.AutoSize = True
        Me.checkBox1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.checkBox1.ForeColor = System.Drawing.Color.Black
        Me.checkBox1.Location = New System.Drawing.Point(25, 29)
        Me.checkBox1.Name = "checkBox1"
        Me.checkBox1.Size = New System.Drawing.Size(94, 22)
        Me.checkBox1.TabIndex = 0
        Me.checkBox1.Text = "Schedule 1"
        Me.checkBox1.UseVisualStyleBackColor = True
        '
        'button1
        '
        Me.button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.button1.ForeColor = System.Drawing.Color.Blue
        Me.button1.Location = New System.Drawing.Point(1065, 679)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(96, 29)
        Me.button1.TabIndex = 52
        Me.button1.Text = "E&xit"
        Me.button1.UseVisualStyleBackColor = True
        '
        'groupBox1
        '
        Me.groupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.groupBox1.Controls.Add(Me.label1)
        Me.groupBox1.Controls.Add(Me.checkBox3)
        Me.groupBox1.Controls.Add(Me.checkBox2)
        Me.groupBox1.Controls.Add(Me.checkBox1)
        Me.groupBox1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupBox1.ForeColor = System.Drawing.Color.Blue
        Me.groupBox1.Location = New System.Drawing.Point(20, 629)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(1017, 79)
        Me.groupBox1.TabIndex = 54
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Schedule Visibility"
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.label1.ForeColor = System.Drawing.Color.Black
        Me.label1.Location = New System.Drawing.Point(361, 14)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(650, 61)
        Me.label1.TabIndex = 4
        Me.label1.Text = resources.GetString("label1.Text")
        Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DbiSchedule1
        '
        Me.DbiSchedule1.AllowVertMoves = True
        Me.DbiSchedule1.AltColorEven = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbiSchedule1.AltColorOdd = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.DbiSchedule1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DbiSchedule1.BackColor = System.Drawing.Color.White
        Me.DbiSchedule1.BarSelectBackColor = System.Drawing.Color.White
        Me.DbiSchedule1.BarSelectBackColorTo = System.Drawing.Color.Empty
        Me.DbiSchedule1.BarSelectBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DbiSchedule1.BarSelectFillType = Dbi.enumFillType.FillSolid
        Me.DbiSchedule1.BarSelectForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DbiSchedule1.BodyFont = New System.Drawing.Font("Calibri", 11.0!)
        Me.DbiSchedule1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.DbiSchedule1.BorderType = Dbi.enumBorderType.GradientOuter
        Me.DbiSchedule1.CornerColor = System.Drawing.Color.Empty
        Me.DbiSchedule1.Culture = New System.Globalization.CultureInfo("en-US")
        Me.DbiSchedule1.CurrentTimeColor = System.Drawing.Color.Blue
        Me.DbiSchedule1.DateFormat = "d"
        Me.DbiSchedule1.DisplayHeader = False
        Me.DbiSchedule1.DisplayTitle = True
        Me.DbiSchedule1.DragLineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbiSchedule1.FillList = False
        Me.DbiSchedule1.FocusColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.DbiSchedule1.Font = New System.Drawing.Font("Calibri", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbiSchedule1.ForeColor = System.Drawing.Color.Blue
        Me.DbiSchedule1.GuideLineColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.DbiSchedule1.GuideSelectColor = System.Drawing.Color.Blue
        Me.DbiSchedule1.HeaderBackColor = System.Drawing.Color.Blue
        Me.DbiSchedule1.HeaderBackColorTo = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.DbiSchedule1.HeaderBorder = Dbi.enumBorderType.Flat
        Me.DbiSchedule1.HeaderColor = System.Drawing.Color.Blue
        Me.DbiSchedule1.HeaderFont = New System.Drawing.Font("Calibri", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbiSchedule1.HeaderForeColor = System.Drawing.Color.White
        Me.DbiSchedule1.HeaderLineHeight = 56
        Me.DbiSchedule1.HeaderTextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.DbiSchedule1.HorzGridColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.DbiSchedule1.InactiveBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.DbiSchedule1.InactiveForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DbiSchedule1.ItemBorder = Dbi.enumBorderType.Flat
        Me.DbiSchedule1.ItemDragColor = System.Drawing.Color.Blue
        Me.DbiSchedule1.ItemHeaderBackColor = System.Drawing.Color.Blue
        Me.DbiSchedule1.ItemHeaderForeColor = System.Drawing.Color.White
        Me.DbiSchedule1.ItemHeightOffset = 30
        Me.DbiSchedule1.LineArrowColor = System.Drawing.Color.Blue
        Me.DbiSchedule1.LineArrowDisplay = Dbi.WinControl.Schedule.enumLineArrowDisplay.All
        Me.DbiSchedule1.LineArrowPosition = Dbi.WinControl.Schedule.enumLineArrowPosition.Start
        Me.DbiSchedule1.LineColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.DbiSchedule1.LinkLineColor = System.Drawing.Color.Blue
        Me.DbiSchedule1.ListBackColor = System.Drawing.Color.White
        Me.DbiSchedule1.ListFont = New System.Drawing.Font("Calibri", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbiSchedule1.ListForeColor = System.Drawing.Color.Blue
        Me.DbiSchedule1.ListWidth = 200
        Me.DbiSchedule1.Location = New System.Drawing.Point(20, 125)
        Me.DbiSchedule1.MapBorder = Dbi.enumBorderType.Flat
        Me.DbiSchedule1.MapLineColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.DbiSchedule1.MaskColor = System.Drawing.Color.Empty
        Me.DbiSchedule1.Name = "DbiSchedule1"
        Me.DbiSchedule1.PercentColor = System.Drawing.Color.Black
        Me.DbiSchedule1.PreColumnBackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.DbiSchedule1.PreColumnBackColorTo = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbiSchedule1.PreColumnBorder = Dbi.enumBorderType.Flat
        Me.DbiSchedule1.PreColumnFont = New System.Drawing.Font("Calibri", 11.0!)
        Me.DbiSchedule1.PreColumnForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DbiSchedule1.PreSelectBackColor = System.Drawing.Color.Blue
        Me.DbiSchedule1.PreSelectBorder = Dbi.enumBorderType.Flat
        Me.DbiSchedule1.PreSelectForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbiSchedule1.PrintFont = New System.Drawing.Font("Calibri", 14.0!)
        Me.DbiSchedule1.PrintFooterAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.DbiSchedule1.PrintHeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.DbiSchedule1.PrintHeaderForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DbiSchedule1.PrintItemBackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.DbiSchedule1.PrintItemForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DbiSchedule1.PrintTitleBackColor = System.Drawing.Color.Blue
        Me.DbiSchedule1.PrintTitleForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbiSchedule1.RulerBackColor = System.Drawing.Color.Blue
        Me.DbiSchedule1.RulerBackColorTo = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.DbiSchedule1.RulerFillType = Dbi.enumFillType.FillSolid
        Me.DbiSchedule1.RulerFont = New System.Drawing.Font("Arial Narrow", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbiSchedule1.RulerForeColor = System.Drawing.Color.White
        Me.DbiSchedule1.RulerLineColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.DbiSchedule1.RulerSelectColor = System.Drawing.Color.Silver
        Me.DbiSchedule1.RulerSelectOffset = 30
        Me.DbiSchedule1.RulerTitleBackColor = System.Drawing.Color.Blue
        Me.DbiSchedule1.RulerTitleFont = New System.Drawing.Font("Calibri", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbiSchedule1.RulerTitleForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbiSchedule1.SchedAltColorEven = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbiSchedule1.SchedAltColorOdd = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.DbiSchedule1.ScheduleBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbiSchedule1.ScheduleLineColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.DbiSchedule1.SelectedBackColor = System.Drawing.Color.Blue
        Me.DbiSchedule1.SelectedFont = New System.Drawing.Font("Calibri", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbiSchedule1.SelectedForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbiSchedule1.Size = New System.Drawing.Size(1141, 498)
        Me.DbiSchedule1.SplitterBarColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.DbiSchedule1.SplitterBarWidth = 4
        Me.DbiSchedule1.TabIndex = 55
        Me.DbiSchedule1.Text = "DbiSchedule1"
        Me.DbiSchedule1.TextAntiAlias = True
        Me.DbiSchedule1.TimeBarBackColor = System.Drawing.Color.Blue
        Me.DbiSchedule1.TimeBarBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DbiSchedule1.TimeBarFillType = Dbi.enumFillType.FillSolid
        Me.DbiSchedule1.TimeBarFont = New System.Drawing.Font("Calibri", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbiSchedule1.TimeBarForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbiSchedule1.TimeBarWordWrap = True
        Me.DbiSchedule1.TimeLineColor = System.Drawing.Color.Blue
        Me.DbiSchedule1.TipsBackColor = System.Drawing.Color.Blue
        Me.DbiSchedule1.TipsFont = New System.Drawing.Font("Calibri", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbiSchedule1.TipsForeColor = System.Drawing.Color.White
        Me.DbiSchedule1.TitleBackColor = System.Drawing.Color.Blue
        Me.DbiSchedule1.TitleBackColorTo = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbiSchedule1.TitleBorder = Dbi.enumBorderType.Flat
        Me.DbiSchedule1.TitleFont = New System.Drawing.Font("Calibri", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DbiSchedule1.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DbiSchedule1.TitleHeight = 50
        Me.DbiSchedule1.TitleText = "Resources"
        Me.DbiSchedule1.ToolbarBackColor = System.Drawing.Color.Blue
        Me.DbiSchedule1.VertGridColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.DbiSchedule1.VertThumbTrack = True
        '
        'groupBox4
        '
        Me.groupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.groupBox4.Controls.Add(Me.label4)
        Me.groupBox4.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupBox4.ForeColor = System.Drawing.Color.Blue
        Me.groupBox4.Location = New System.Drawing.Point(20, 12)
        Me.groupBox4.Name = "groupBox4"
        Me.groupBox4.Size = New System.Drawing.Size(1141, 107)
        Me.groupBox4.TabIndex = 56
        Me.groupBox4.TabStop = False
        Me.groupBox4.Text = "dbicSchedule Time Distance Demo"
        '
        'label4
        '
        Me.label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.label4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.ForeColor = System.Drawing.Color.Black
        Me.label4.Location = New System.Drawing.Point(3, 27)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(1135, 77)
        Me.label4.TabIndex = 16
        Me.label4.Text = resources.GetString("label4.Text")
        Me.label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1184, 720)
        Me.Controls.Add(Me.groupBox4)
        Me.Controls.Add(Me.DbiSchedule1)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.groupBox1)
        Me.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.ForeColor = System.Drawing.Color.Blue
        Me.MinimumSize = New System.Drawing.Size(1200, 725)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "dbicSchedule Time Distance Demo"
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        Me.groupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents checkBox3 As CheckBox
    Private WithEvents checkBox2 As CheckBox
    Private WithEvents checkBox1 As CheckBox
    Private WithEvents button1 As Button
    Private WithEvents groupBox1 As GroupBox
    Private WithEvents DbiSchedule1 As Dbi.WinControl.Schedule.dbiSchedule
    Private WithEvents groupBox4 As GroupBox
    Friend WithEvents label4 As Label
    Private WithEvents label1 As Label
End Class
