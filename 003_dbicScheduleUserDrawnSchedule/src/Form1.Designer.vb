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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.button1 = New System.Windows.Forms.Button()
        Me.groupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkUserDrawnVerticalScroll = New System.Windows.Forms.CheckBox()
        Me.chkUserDrawnScheduleScroll = New System.Windows.Forms.CheckBox()
        Me.chkUserDrawnScroll = New System.Windows.Forms.CheckBox()
        Me.chkUserDrawnCustomArea = New System.Windows.Forms.CheckBox()
        Me.chkUserDrawnHeader = New System.Windows.Forms.CheckBox()
        Me.chkUserDrawnFooter = New System.Windows.Forms.CheckBox()
        Me.chkUserDrawnLines = New System.Windows.Forms.CheckBox()
        Me.chkValuePoint = New System.Windows.Forms.CheckBox()
        Me.chkUserDrawnTitle = New System.Windows.Forms.CheckBox()
        Me.chkUserDrawnRuler = New System.Windows.Forms.CheckBox()
        Me.chkUserDrawnTimeAfter = New System.Windows.Forms.CheckBox()
        Me.chkUserDrawnTimeBars = New System.Windows.Forms.CheckBox()
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.dbiSchedule1 = New Dbi.WinControl.Schedule.dbiSchedule()
        Me.groupBox2.SuspendLayout()
        Me.groupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDescription.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.lblDescription.ForeColor = System.Drawing.Color.Black
        Me.lblDescription.Location = New System.Drawing.Point(9, 703)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(1213, 68)
        Me.lblDescription.TabIndex = 15
        Me.lblDescription.Text = "NOTE: "
        '
        'button1
        '
        Me.button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.button1.BackColor = System.Drawing.Color.White
        Me.button1.ForeColor = System.Drawing.Color.Blue
        Me.button1.Location = New System.Drawing.Point(1148, 777)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(78, 27)
        Me.button1.TabIndex = 18
        Me.button1.Text = "E&xit"
        Me.button1.UseVisualStyleBackColor = False
        '
        'groupBox2
        '
        Me.groupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.groupBox2.Controls.Add(Me.chkUserDrawnVerticalScroll)
        Me.groupBox2.Controls.Add(Me.chkUserDrawnScheduleScroll)
        Me.groupBox2.Controls.Add(Me.chkUserDrawnScroll)
        Me.groupBox2.Controls.Add(Me.chkUserDrawnCustomArea)
        Me.groupBox2.Controls.Add(Me.chkUserDrawnHeader)
        Me.groupBox2.Controls.Add(Me.chkUserDrawnFooter)
        Me.groupBox2.Controls.Add(Me.chkUserDrawnLines)
        Me.groupBox2.Controls.Add(Me.chkValuePoint)
        Me.groupBox2.Controls.Add(Me.chkUserDrawnTitle)
        Me.groupBox2.Controls.Add(Me.chkUserDrawnRuler)
        Me.groupBox2.Controls.Add(Me.chkUserDrawnTimeAfter)
        Me.groupBox2.Controls.Add(Me.chkUserDrawnTimeBars)
        Me.groupBox2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupBox2.ForeColor = System.Drawing.Color.Blue
        Me.groupBox2.Location = New System.Drawing.Point(9, 626)
        Me.groupBox2.Name = "groupBox2"
        Me.groupBox2.Size = New System.Drawing.Size(1213, 71)
        Me.groupBox2.TabIndex = 17
        Me.groupBox2.TabStop = False
        Me.groupBox2.Text = "User Drawn Options"
        '
        'chkUserDrawnVerticalScroll
        '
        Me.chkUserDrawnVerticalScroll.AutoSize = True
        Me.chkUserDrawnVerticalScroll.Checked = True
        Me.chkUserDrawnVerticalScroll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUserDrawnVerticalScroll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUserDrawnVerticalScroll.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.chkUserDrawnVerticalScroll.ForeColor = System.Drawing.Color.Black
        Me.chkUserDrawnVerticalScroll.Location = New System.Drawing.Point(983, 43)
        Me.chkUserDrawnVerticalScroll.Name = "chkUserDrawnVerticalScroll"
        Me.chkUserDrawnVerticalScroll.Size = New System.Drawing.Size(213, 22)
        Me.chkUserDrawnVerticalScroll.TabIndex = 15
        Me.chkUserDrawnVerticalScroll.Text = "User Drawn Vertical Scroll Area"
        Me.chkUserDrawnVerticalScroll.UseVisualStyleBackColor = True
        '
        'chkUserDrawnScheduleScroll
        '
        Me.chkUserDrawnScheduleScroll.AutoSize = True
        Me.chkUserDrawnScheduleScroll.Checked = True
        Me.chkUserDrawnScheduleScroll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUserDrawnScheduleScroll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUserDrawnScheduleScroll.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.chkUserDrawnScheduleScroll.ForeColor = System.Drawing.Color.Black
        Me.chkUserDrawnScheduleScroll.Location = New System.Drawing.Point(983, 17)
        Me.chkUserDrawnScheduleScroll.Name = "chkUserDrawnScheduleScroll"
        Me.chkUserDrawnScheduleScroll.Size = New System.Drawing.Size(224, 22)
        Me.chkUserDrawnScheduleScroll.TabIndex = 14
        Me.chkUserDrawnScheduleScroll.Text = "User Drawn Schedule Scroll Area"
        Me.chkUserDrawnScheduleScroll.UseVisualStyleBackColor = True
        '
        'chkUserDrawnScroll
        '
        Me.chkUserDrawnScroll.AutoSize = True
        Me.chkUserDrawnScroll.Checked = True
        Me.chkUserDrawnScroll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUserDrawnScroll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUserDrawnScroll.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.chkUserDrawnScroll.ForeColor = System.Drawing.Color.Black
        Me.chkUserDrawnScroll.Location = New System.Drawing.Point(766, 43)
        Me.chkUserDrawnScroll.Name = "chkUserDrawnScroll"
        Me.chkUserDrawnScroll.Size = New System.Drawing.Size(188, 22)
        Me.chkUserDrawnScroll.TabIndex = 13
        Me.chkUserDrawnScroll.Text = "User Drawn List Scroll Area"
        Me.chkUserDrawnScroll.UseVisualStyleBackColor = True
        '
        'chkUserDrawnCustomArea
        '
        Me.chkUserDrawnCustomArea.AutoSize = True
        Me.chkUserDrawnCustomArea.Checked = True
        Me.chkUserDrawnCustomArea.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUserDrawnCustomArea.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUserDrawnCustomArea.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.chkUserDrawnCustomArea.ForeColor = System.Drawing.Color.Black
        Me.chkUserDrawnCustomArea.Location = New System.Drawing.Point(766, 17)
        Me.chkUserDrawnCustomArea.Name = "chkUserDrawnCustomArea"
        Me.chkUserDrawnCustomArea.Size = New System.Drawing.Size(177, 22)
        Me.chkUserDrawnCustomArea.TabIndex = 12
        Me.chkUserDrawnCustomArea.Text = "User Drawn Custom Area"
        Me.chkUserDrawnCustomArea.UseVisualStyleBackColor = True
        '
        'chkUserDrawnHeader
        '
        Me.chkUserDrawnHeader.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkUserDrawnHeader.AutoSize = True
        Me.chkUserDrawnHeader.Checked = True
        Me.chkUserDrawnHeader.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUserDrawnHeader.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUserDrawnHeader.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.chkUserDrawnHeader.ForeColor = System.Drawing.Color.Black
        Me.chkUserDrawnHeader.Location = New System.Drawing.Point(5, 17)
        Me.chkUserDrawnHeader.Name = "chkUserDrawnHeader"
        Me.chkUserDrawnHeader.Size = New System.Drawing.Size(143, 22)
        Me.chkUserDrawnHeader.TabIndex = 2
        Me.chkUserDrawnHeader.Text = "User Drawn Header"
        Me.chkUserDrawnHeader.UseVisualStyleBackColor = True
        '
        'chkUserDrawnFooter
        '
        Me.chkUserDrawnFooter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkUserDrawnFooter.AutoSize = True
        Me.chkUserDrawnFooter.Checked = True
        Me.chkUserDrawnFooter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUserDrawnFooter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUserDrawnFooter.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.chkUserDrawnFooter.ForeColor = System.Drawing.Color.Black
        Me.chkUserDrawnFooter.Location = New System.Drawing.Point(5, 43)
        Me.chkUserDrawnFooter.Name = "chkUserDrawnFooter"
        Me.chkUserDrawnFooter.Size = New System.Drawing.Size(139, 22)
        Me.chkUserDrawnFooter.TabIndex = 5
        Me.chkUserDrawnFooter.Text = "User Drawn Footer"
        Me.chkUserDrawnFooter.UseVisualStyleBackColor = True
        '
        'chkUserDrawnLines
        '
        Me.chkUserDrawnLines.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkUserDrawnLines.AutoSize = True
        Me.chkUserDrawnLines.Checked = True
        Me.chkUserDrawnLines.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUserDrawnLines.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUserDrawnLines.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.chkUserDrawnLines.ForeColor = System.Drawing.Color.Black
        Me.chkUserDrawnLines.Location = New System.Drawing.Point(194, 17)
        Me.chkUserDrawnLines.Name = "chkUserDrawnLines"
        Me.chkUserDrawnLines.Size = New System.Drawing.Size(130, 22)
        Me.chkUserDrawnLines.TabIndex = 6
        Me.chkUserDrawnLines.Text = "User Drawn Lines"
        Me.chkUserDrawnLines.UseVisualStyleBackColor = True
        '
        'chkValuePoint
        '
        Me.chkValuePoint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkValuePoint.AutoSize = True
        Me.chkValuePoint.Checked = True
        Me.chkValuePoint.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkValuePoint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkValuePoint.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.chkValuePoint.ForeColor = System.Drawing.Color.Black
        Me.chkValuePoint.Location = New System.Drawing.Point(194, 43)
        Me.chkValuePoint.Name = "chkValuePoint"
        Me.chkValuePoint.Size = New System.Drawing.Size(95, 22)
        Me.chkValuePoint.TabIndex = 3
        Me.chkValuePoint.Text = "Value Point"
        Me.chkValuePoint.UseVisualStyleBackColor = True
        '
        'chkUserDrawnTitle
        '
        Me.chkUserDrawnTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkUserDrawnTitle.AutoSize = True
        Me.chkUserDrawnTitle.Checked = True
        Me.chkUserDrawnTitle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUserDrawnTitle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUserDrawnTitle.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.chkUserDrawnTitle.ForeColor = System.Drawing.Color.Black
        Me.chkUserDrawnTitle.Location = New System.Drawing.Point(550, 17)
        Me.chkUserDrawnTitle.Name = "chkUserDrawnTitle"
        Me.chkUserDrawnTitle.Size = New System.Drawing.Size(162, 22)
        Me.chkUserDrawnTitle.TabIndex = 4
        Me.chkUserDrawnTitle.Text = "User Drawn Ruler Title"
        Me.chkUserDrawnTitle.UseVisualStyleBackColor = True
        '
        'chkUserDrawnRuler
        '
        Me.chkUserDrawnRuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkUserDrawnRuler.AutoSize = True
        Me.chkUserDrawnRuler.Checked = True
        Me.chkUserDrawnRuler.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUserDrawnRuler.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUserDrawnRuler.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.chkUserDrawnRuler.ForeColor = System.Drawing.Color.Black
        Me.chkUserDrawnRuler.Location = New System.Drawing.Point(357, 43)
        Me.chkUserDrawnRuler.Name = "chkUserDrawnRuler"
        Me.chkUserDrawnRuler.Size = New System.Drawing.Size(131, 22)
        Me.chkUserDrawnRuler.TabIndex = 8
        Me.chkUserDrawnRuler.Text = "User Drawn Ruler"
        Me.chkUserDrawnRuler.UseVisualStyleBackColor = True
        '
        'chkUserDrawnTimeAfter
        '
        Me.chkUserDrawnTimeAfter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkUserDrawnTimeAfter.AutoSize = True
        Me.chkUserDrawnTimeAfter.Checked = True
        Me.chkUserDrawnTimeAfter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUserDrawnTimeAfter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUserDrawnTimeAfter.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.chkUserDrawnTimeAfter.ForeColor = System.Drawing.Color.Black
        Me.chkUserDrawnTimeAfter.Location = New System.Drawing.Point(550, 43)
        Me.chkUserDrawnTimeAfter.Name = "chkUserDrawnTimeAfter"
        Me.chkUserDrawnTimeAfter.Size = New System.Drawing.Size(192, 22)
        Me.chkUserDrawnTimeAfter.TabIndex = 9
        Me.chkUserDrawnTimeAfter.Text = "User Drawn Time Bars After"
        Me.chkUserDrawnTimeAfter.UseVisualStyleBackColor = True
        '
        'chkUserDrawnTimeBars
        '
        Me.chkUserDrawnTimeBars.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkUserDrawnTimeBars.AutoSize = True
        Me.chkUserDrawnTimeBars.Checked = True
        Me.chkUserDrawnTimeBars.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUserDrawnTimeBars.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUserDrawnTimeBars.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.chkUserDrawnTimeBars.ForeColor = System.Drawing.Color.Black
        Me.chkUserDrawnTimeBars.Location = New System.Drawing.Point(357, 17)
        Me.chkUserDrawnTimeBars.Name = "chkUserDrawnTimeBars"
        Me.chkUserDrawnTimeBars.Size = New System.Drawing.Size(158, 22)
        Me.chkUserDrawnTimeBars.TabIndex = 7
        Me.chkUserDrawnTimeBars.Text = "User Drawn Time Bars"
        Me.chkUserDrawnTimeBars.UseVisualStyleBackColor = True
        '
        'groupBox1
        '
        Me.groupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.groupBox1.Controls.Add(Me.label1)
        Me.groupBox1.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupBox1.ForeColor = System.Drawing.Color.Blue
        Me.groupBox1.Location = New System.Drawing.Point(9, 5)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(1213, 75)
        Me.groupBox1.TabIndex = 19
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "dbicSchedule User Drawn Functionality"
        '
        'label1
        '
        Me.label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.label1.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.label1.ForeColor = System.Drawing.Color.Black
        Me.label1.Location = New System.Drawing.Point(3, 27)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(1207, 45)
        Me.label1.TabIndex = 1
        Me.label1.Text = resources.GetString("label1.Text")
        Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dbiSchedule1
        '
        Me.dbiSchedule1.AllowVertMoves = True
        Me.dbiSchedule1.AltColorEven = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dbiSchedule1.AltColorOdd = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.dbiSchedule1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dbiSchedule1.BackColor = System.Drawing.Color.White
        Me.dbiSchedule1.BarSelectBackColor = System.Drawing.Color.White
        Me.dbiSchedule1.BarSelectBackColorTo = System.Drawing.Color.Empty
        Me.dbiSchedule1.BarSelectBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.dbiSchedule1.BarSelectFillType = Dbi.enumFillType.Solid
        Me.dbiSchedule1.BarSelectForeColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.BodyFont = New System.Drawing.Font("Calibri", 11.0!)
        Me.dbiSchedule1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.dbiSchedule1.BorderType = Dbi.enumBorderType.RoundedSmall
        Me.dbiSchedule1.CornerColor = System.Drawing.Color.Empty
        Me.dbiSchedule1.Culture = New System.Globalization.CultureInfo("en-US")
        Me.dbiSchedule1.CurrentTimeColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.DateFormat = "d"
        Me.dbiSchedule1.DisplayHeader = False
        Me.dbiSchedule1.DisplayTitle = True
        Me.dbiSchedule1.DragLineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dbiSchedule1.FocusColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.dbiSchedule1.Font = New System.Drawing.Font("Calibri", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dbiSchedule1.ForeColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.GuideLineColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.dbiSchedule1.GuideSelectColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.HeaderBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.dbiSchedule1.HeaderBackColorTo = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.dbiSchedule1.HeaderBorder = Dbi.enumBorderType.Small
        Me.dbiSchedule1.HeaderColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.HeaderFont = New System.Drawing.Font("Calibri", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dbiSchedule1.HeaderForeColor = System.Drawing.Color.White
        Me.dbiSchedule1.HeaderLineHeight = 56
        Me.dbiSchedule1.HeaderTextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.dbiSchedule1.HorzGridColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.dbiSchedule1.InactiveBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.dbiSchedule1.InactiveForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.dbiSchedule1.ItemBorder = Dbi.enumBorderType.Small
        Me.dbiSchedule1.ItemDragColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.ItemHeaderBackColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.ItemHeaderForeColor = System.Drawing.Color.White
        Me.dbiSchedule1.LineArrowColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.LineColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.dbiSchedule1.LinkLineColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.ListBackColor = System.Drawing.Color.White
        Me.dbiSchedule1.ListFont = New System.Drawing.Font("Calibri", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dbiSchedule1.ListForeColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.Location = New System.Drawing.Point(9, 86)
        Me.dbiSchedule1.MapBorder = Dbi.enumBorderType.Small
        Me.dbiSchedule1.MapLineColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.dbiSchedule1.MaskColor = System.Drawing.Color.Empty
        Me.dbiSchedule1.Name = "dbiSchedule1"
        Me.dbiSchedule1.PercentColor = System.Drawing.Color.Black
        Me.dbiSchedule1.PreColumnBackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.dbiSchedule1.PreColumnBackColorTo = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dbiSchedule1.PreColumnBorder = Dbi.enumBorderType.Small
        Me.dbiSchedule1.PreColumnFont = New System.Drawing.Font("Calibri", 11.0!)
        Me.dbiSchedule1.PreColumnForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.dbiSchedule1.PreSelectBackColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.PreSelectBorder = Dbi.enumBorderType.Small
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
        Me.dbiSchedule1.RulerFillType = Dbi.enumFillType.Solid
        Me.dbiSchedule1.RulerFont = New System.Drawing.Font("Calibri", 11.0!)
        Me.dbiSchedule1.RulerForeColor = System.Drawing.Color.White
        Me.dbiSchedule1.RulerLineColor = System.Drawing.Color.White
        Me.dbiSchedule1.RulerSelectColor = System.Drawing.Color.Silver
        Me.dbiSchedule1.RulerSelectOffset = 70
        Me.dbiSchedule1.RulerTitleBackColor = System.Drawing.Color.White
        Me.dbiSchedule1.RulerTitleFont = New System.Drawing.Font("Calibri", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dbiSchedule1.RulerTitleForeColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.SchedAltColorEven = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dbiSchedule1.SchedAltColorOdd = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.dbiSchedule1.ScheduleBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dbiSchedule1.ScheduleLineColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.dbiSchedule1.SelectedBackColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.SelectedFont = New System.Drawing.Font("Calibri", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dbiSchedule1.SelectedForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dbiSchedule1.Size = New System.Drawing.Size(1213, 537)
        Me.dbiSchedule1.SplitterBarColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.dbiSchedule1.SplitterBarWidth = 4
        Me.dbiSchedule1.TabIndex = 20
        Me.dbiSchedule1.Text = "DbiSchedule1"
        Me.dbiSchedule1.TextAntiAlias = True
        Me.dbiSchedule1.TimeBarBackColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.TimeBarBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.dbiSchedule1.TimeBarFillType = Dbi.enumFillType.Solid
        Me.dbiSchedule1.TimeBarFont = New System.Drawing.Font("Calibri", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dbiSchedule1.TimeBarForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dbiSchedule1.TimeBarWordWrap = True
        Me.dbiSchedule1.TimeLineColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.dbiSchedule1.TipsBackColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.TipsFont = New System.Drawing.Font("Calibri", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dbiSchedule1.TipsForeColor = System.Drawing.Color.White
        Me.dbiSchedule1.TitleBackColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.TitleBackColorTo = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dbiSchedule1.TitleBorder = Dbi.enumBorderType.Small
        Me.dbiSchedule1.TitleFont = New System.Drawing.Font("Calibri", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dbiSchedule1.TitleForeColor = System.Drawing.Color.White
        Me.dbiSchedule1.TitleHeight = 60
        Me.dbiSchedule1.ToolbarBackColor = System.Drawing.Color.Blue
        Me.dbiSchedule1.VertGridColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.dbiSchedule1.VertThumbTrack = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1234, 811)
        Me.Controls.Add(Me.dbiSchedule1)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.groupBox2)
        Me.Font = New System.Drawing.Font("Calibri", 11.25!)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(1250, 850)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "dbicSchedule User Drawn Schedule Demo"
        Me.groupBox2.ResumeLayout(False)
        Me.groupBox2.PerformLayout()
        Me.groupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents lblDescription As System.Windows.Forms.Label
    Private WithEvents button1 As System.Windows.Forms.Button
    Private WithEvents groupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents chkUserDrawnHeader As System.Windows.Forms.CheckBox
    Private WithEvents chkUserDrawnFooter As System.Windows.Forms.CheckBox
    Private WithEvents chkUserDrawnLines As System.Windows.Forms.CheckBox
    Private WithEvents chkValuePoint As System.Windows.Forms.CheckBox
    Private WithEvents chkUserDrawnTitle As System.Windows.Forms.CheckBox
    Private WithEvents chkUserDrawnRuler As System.Windows.Forms.CheckBox
    Private WithEvents chkUserDrawnTimeAfter As System.Windows.Forms.CheckBox
    Private WithEvents chkUserDrawnTimeBars As System.Windows.Forms.CheckBox
    Private WithEvents chkUserDrawnScroll As System.Windows.Forms.CheckBox
    Private WithEvents chkUserDrawnCustomArea As System.Windows.Forms.CheckBox
    Private WithEvents chkUserDrawnVerticalScroll As System.Windows.Forms.CheckBox
    Private WithEvents chkUserDrawnScheduleScroll As System.Windows.Forms.CheckBox
    Private WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents dbiSchedule1 As Dbi.WinControl.Schedule.dbiSchedule

End Class
