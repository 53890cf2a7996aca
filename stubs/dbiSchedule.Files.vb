' Stand-in for the schedule control library: the schedule control's chart file and print preview.
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.Xml.Linq

Namespace Dbi.WinControl.Schedule
    Partial Public Class dbiSchedule
        Public Property PrintTitle As String = ""
        Public Property PrintSubTitle As String = ""

        ''' <summary>
        ''' Writes the title, the schedule objects, the row tree with its bars, and the links
        ''' between bars to an XML file, with what changes how each is drawn.
        ''' </summary>
        Public Sub WriteXMLData(fileName As String)
            Dim ids As New Dictionary(Of dbiTimeBarItem, Integer)
            Dim root As New XElement("Chart", New XAttribute("Title", TitleText))
            root.Add(New XElement("Schedules", Schedules.Select(Function(s) New XElement("Schedule",
                New XAttribute("Start", s.Start.ToString("o")), New XAttribute("End", s.End.ToString("o")),
                New XAttribute("TimeType", s.TimeType), New XAttribute("TimeDistance", s.TimeDistance),
                New XAttribute("WeekendColor", s.WeekendColor.ToArgb()), New XAttribute("Visible", s.Visible),
                New XAttribute("RulerForeColor", s.RulerForeColor.ToArgb()), New XAttribute("RulerBackColor", s.RulerBackColor.ToArgb()),
                New XAttribute("RulerFillType", s.RulerFillType), New XAttribute("RulerAlign", s.RulerAlign),
                New XAttribute("RulerDivisions", s.RulerDivisions)))))
            root.Add(New XElement("Items", Items.Select(Function(i) RowToXml(i, ids))))
            root.Add(New XElement("Links", Links.Where(Function(l) ids.ContainsKey(l.FromTimeBar) AndAlso ids.ContainsKey(l.ToTimeBar)).Select(Function(l) New XElement("Link",
                New XAttribute("From", ids(l.FromTimeBar)), New XAttribute("To", ids(l.ToTimeBar))))))
            root.Save(fileName)
        End Sub

        Private Shared Function RowToXml(row As dbiNodeItem, ids As Dictionary(Of dbiTimeBarItem, Integer)) As XElement
            Dim x As New XElement("Item", New XAttribute("Text", row.Text), New XAttribute("MaxTimeBars", row.MaxTimeBars),
                New XAttribute("ReadOnly", row.ReadOnly), New XAttribute("Expanded", row.Expanded), New XAttribute("Selected", row.Selected))
            For Each bar In row.TimeBars
                ids(bar) = ids.Count
                x.Add(New XElement("TimeBar", New XAttribute("Id", ids(bar)),
                    New XAttribute("Start", bar.Start.ToString("o")), New XAttribute("End", bar.End.ToString("o")),
                    New XAttribute("Text", bar.Text), New XAttribute("Cargo", If(bar.Cargo, "").ToString()),
                    New XAttribute("PercentValue", bar.PercentValue), New XAttribute("Style", bar.Style),
                    New XAttribute("TextAlign", bar.TextAlign), New XAttribute("BackColor", bar.BackColor.ToArgb()),
                    New XAttribute("ForeColor", bar.ForeColor.ToArgb()), New XAttribute("ReadOnly", bar.ReadOnly),
                    New XAttribute("PercentHeight", bar.PercentHeight), New XAttribute("PercentVOffset", bar.PercentVOffset)))
            Next
            For Each child In row.Items
                x.Add(RowToXml(child, ids))
            Next
            Return x
        End Function

        ''' <summary>Replaces the chart with one written by WriteXMLData.</summary>
        Public Sub ReadXMLFile(fileName As String)
            Dim root = XElement.Load(fileName)
            Items.Clear()
            Schedules.Clear()
            Links.Clear()
            TitleText = CStr(root.Attribute("Title"))
            For Each x In root.Element("Schedules").Elements()
                Schedules.Add(New dbiScheduleObject(ReadDate(x, "Start"), ReadDate(x, "End")) With {
                    .TimeType = CType([Enum].Parse(GetType(enumTimeType), CStr(x.Attribute("TimeType"))), enumTimeType),
                    .TimeDistance = CInt(x.Attribute("TimeDistance")), .WeekendColor = ReadColor(x, "WeekendColor"),
                    .Visible = CBool(x.Attribute("Visible")), .RulerForeColor = ReadColor(x, "RulerForeColor"), .RulerBackColor = ReadColor(x, "RulerBackColor"),
                    .RulerFillType = CType([Enum].Parse(GetType(Dbi.enumFillType), CStr(x.Attribute("RulerFillType"))), Dbi.enumFillType),
                    .RulerAlign = CType([Enum].Parse(GetType(dbiScheduleObject.enumRulerAlign), CStr(x.Attribute("RulerAlign"))), dbiScheduleObject.enumRulerAlign),
                    .RulerDivisions = CInt(x.Attribute("RulerDivisions"))})
            Next
            Dim bars As New Dictionary(Of Integer, dbiTimeBarItem)
            For Each x In root.Element("Items").Elements("Item")
                Items.Add(RowFromXml(x, bars))
            Next
            For Each x In root.Element("Links").Elements()
                Links.Add(New dbiLinkItem(bars(CInt(x.Attribute("From"))), bars(CInt(x.Attribute("To")))))
            Next
            Invalidate()
        End Sub

        Private Shared Function RowFromXml(x As XElement, bars As Dictionary(Of Integer, dbiTimeBarItem)) As dbiScheduleItem
            Dim row As New dbiScheduleItem(CStr(x.Attribute("Text"))) With {.MaxTimeBars = CInt(x.Attribute("MaxTimeBars")), .ReadOnly = CBool(x.Attribute("ReadOnly")), .Expanded = CBool(x.Attribute("Expanded")), .Selected = CBool(x.Attribute("Selected"))}
            For Each b In x.Elements("TimeBar")
                Dim bar As New dbiTimeBarItem(ReadDate(b, "Start"), ReadDate(b, "End")) With {
                    .Text = CStr(b.Attribute("Text")), .Cargo = CStr(b.Attribute("Cargo")), .PercentValue = CInt(b.Attribute("PercentValue")),
                    .Style = CType([Enum].Parse(GetType(dbiTimeBarItem.enumStyle), CStr(b.Attribute("Style"))), dbiTimeBarItem.enumStyle),
                    .TextAlign = CType([Enum].Parse(GetType(dbiTimeBarItem.enumTextAlign), CStr(b.Attribute("TextAlign"))), dbiTimeBarItem.enumTextAlign),
                    .BackColor = ReadColor(b, "BackColor"), .ForeColor = ReadColor(b, "ForeColor"), .ReadOnly = CBool(b.Attribute("ReadOnly")),
                    .PercentHeight = CInt(b.Attribute("PercentHeight")), .PercentVOffset = CInt(b.Attribute("PercentVOffset"))}
                bars(CInt(b.Attribute("Id"))) = bar
                row.TimeBars.Add(bar)
            Next
            For Each child In x.Elements("Item")
                row.Items.Add(RowFromXml(child, bars))
            Next
            Return row
        End Function

        Private Shared Function ReadDate(x As XElement, name As String) As Date
            Return Date.Parse(CStr(x.Attribute(name)), CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind)
        End Function

        Private Shared Function ReadColor(x As XElement, name As String) As Color
            Dim argb = CInt(x.Attribute(name))
            Return If(argb = 0, Color.Empty, Color.FromArgb(argb))
        End Function

        ''' <summary>Shows a print preview of the chart as it is shown, headed by PrintTitle and PrintSubTitle.</summary>
        Public Sub PrintPreview()
            Using doc As New PrintDocument(), dialog As New PrintPreviewDialog()
                doc.DocumentName = PrintTitle
                AddHandler doc.PrintPage, AddressOf PrintChartPage
                dialog.Document = doc
                dialog.Size = New Size(900, 700)
                dialog.ShowDialog(FindForm())
            End Using
        End Sub

        Private Sub PrintChartPage(sender As Object, e As PrintPageEventArgs)
            Dim area = e.MarginBounds
            Dim y = area.Y
            Using titleFont As New Font(If(PrintFont, Font).FontFamily, 16, FontStyle.Bold), subFont As New Font(If(PrintFont, Font).FontFamily, 10)
                e.Graphics.DrawString(PrintTitle, titleFont, Brushes.Black, area.X, y)
                y += CInt(e.Graphics.MeasureString(PrintTitle & " ", titleFont).Height) + 4
                e.Graphics.DrawString(PrintSubTitle, subFont, Brushes.Black, area.X, y)
                y += CInt(e.Graphics.MeasureString(PrintSubTitle & " ", subFont).Height) + 8
            End Using
            Using chart As New Bitmap(Math.Max(1, Width), Math.Max(1, Height))
                Using g = Graphics.FromImage(chart)
                    LayoutAreas()
                    PaintChart(g)
                End Using
                Dim scale = Math.Min(area.Width / chart.Width, (area.Bottom - y) / chart.Height)
                e.Graphics.DrawImage(chart, New Rectangle(area.X, y, CInt(chart.Width * scale), CInt(chart.Height * scale)))
            End Using
        End Sub
    End Class
End Namespace
