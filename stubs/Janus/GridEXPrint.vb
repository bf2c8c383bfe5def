' Stand-in for the commercial Janus GridEX print document and exporter, written for this program.
' GridEXPrintDocument prints the grid's captions and rows as a table over as many pages as needed,
' with PageHeaderCenter on top and PageFooterCenter below; GridEXExporter writes the grid as an
' XML spreadsheet (SpreadsheetML).
Imports System.Drawing.Printing
Imports System.IO
Imports System.Xml

Namespace Janus.Windows.GridEX

    Public Class GridEXPrintDocument
        Inherits PrintDocument

        Private nextRow As Integer
        Private page As Integer
        Private widths As Single()
        Private turned As PaperSize

        Public Property GridEX As GridEX
        Public Property PageHeaderCenter As String = ""
        Public Property PageFooterCenter As String = ""
        ' Designer-only settings: the columns are always fitted to the page width.
        Public Property CardColumnsPerPage As Integer
        Public Property ExpandFarColumn As Boolean
        Public Property FitColumns As FitColumnsMode
        Public Property PrintCellBackground As Boolean

        Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
            MyBase.OnBeginPrint(e)
            nextRow = 0
            page = 0
            widths = Nothing
            ' Mono draws a landscape page on a portrait sheet (in the preview and on the printer):
            ' for the print a wide paper of the same size stands for the landscape one.
            If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso DefaultPageSettings.Landscape Then
                Dim ps = DefaultPageSettings.PaperSize
                DefaultPageSettings.PaperSize = New PaperSize(ps.PaperName, ps.Height, ps.Width)
                DefaultPageSettings.Landscape = False
                turned = ps
            End If
        End Sub

        Protected Overrides Sub OnEndPrint(e As PrintEventArgs)
            MyBase.OnEndPrint(e)
            If turned IsNot Nothing Then
                DefaultPageSettings.PaperSize = turned
                DefaultPageSettings.Landscape = True
                turned = Nothing
            End If
        End Sub

        ''' <summary>
        ''' Lays the page out in hundredths of an inch inside the margins (landscape when asked), with
        ''' fixed row heights, so that every device gets the same pages; then maps it to the device.
        ''' </summary>
        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            page += 1
            Dim g = e.Graphics
            Dim b As RectangleF = e.MarginBounds
            Dim ox = b.X, oy = b.Y, k = 1.0F, u = 1.0F
            Dim printer = g.VisibleClipBounds.Width = 0
            If printer AndAlso page > 1 AndAlso turned IsNot Nothing Then
                ' Mono's printer turns the sheets after the first back to portrait: there the
                ' landscape page is shrunk to the sheet's width.
                Dim m = e.PageSettings.Margins
                k = (Math.Min(e.PageBounds.Width, e.PageBounds.Height) - m.Left - m.Right) / b.Width
                ox = m.Left
                oy = m.Top
            End If
            ' Mono's printer (its graphics has no clip) places text drawn in display units at the
            ' wrong scale: there the page is drawn in points.
            If printer Then
                g.PageUnit = GraphicsUnit.Point
                u = 0.72F
            End If
            Dim dx = Function(px As Single) (ox + (px - b.X) * k) * u
            Dim dy = Function(py As Single) (oy + (py - b.Y) * k) * u
            Dim measure = Function(t As String, f As Font) g.MeasureString(t, f).Width / (k * u)
            Using f As New Font("Arial", 8 * k), bold As New Font("Arial", 8 * k, FontStyle.Bold), big As New Font("Arial", 12 * k, FontStyle.Bold), pen As New Pen(Color.Gray)
                ' Text is cut to its cell and drawn at a point: Mono's printing loses text drawn in a
                ' layout rectangle or under a clip.
                Dim put = Sub(text As String, font As Font, px As Single, py As Single, w As Single, h As Single, align As TextAlignment)
                              Dim tw = measure(text, font)
                              If tw > w Then
                                  Do While text.Length > 0 AndAlso measure(text & "...", font) > w
                                      text = text.Substring(0, text.Length - 1)
                                  Loop
                                  text &= "..."
                                  tw = measure(text, font)
                              End If
                              Dim tx = If(align = TextAlignment.Near, px, If(align = TextAlignment.Far, px + w - tw, px + (w - tw) / 2))
                              g.DrawString(text, font, Brushes.Black, dx(tx), dy(py) + (h * k * u - font.GetHeight(g)) / 2)
                          End Sub
                Dim y = b.Top
                If PageHeaderCenter <> "" Then
                    put(PageHeaderCenter, big, b.Left, y, b.Width, 30, TextAlignment.Center)
                    y += 40
                End If
                Dim bottom = b.Bottom
                If PageFooterCenter <> "" Then
                    bottom -= 25
                    put(PageFooterCenter, f, b.Left, bottom + 5, b.Width, 20, TextAlignment.Center)
                End If
                If GridEX Is Nothing Then Return
                Dim cols = GridEX.RootTable.Columns
                Dim count = GridEX.RowCount
                ' Each column as wide as its widest text, then all zoomed to the page width.
                If widths Is Nothing Then
                    Dim natural = Enumerable.Range(0, cols.Count).Select(Function(i) 8 + Math.Max(measure(cols(i).Caption, bold),
                        If(count = 0, 0, Enumerable.Range(0, count).Max(Function(r) measure(GridEX.CellText(r, i), f))))).ToArray()
                    Dim total = Math.Max(natural.Sum(), 1)
                    widths = natural.Select(Function(w) w * b.Width / total).ToArray()
                End If
                Const rowH = 18
                Dim drawRow = Sub(texts As String(), font As Font)
                                  Dim x = b.Left
                                  For i = 0 To texts.Length - 1
                                      g.DrawRectangle(pen, dx(x), dy(y), widths(i) * k * u, rowH * k * u)
                                      put(texts(i), font, x + 3, y, widths(i) - 6, rowH, cols(i).Alignment)
                                      x += widths(i)
                                  Next
                                  y += rowH
                              End Sub
                drawRow(cols.Select(Function(c) c.Caption).ToArray(), bold)
                Dim first = True
                While nextRow < count AndAlso (first OrElse y + rowH <= bottom)
                    drawRow(Enumerable.Range(0, cols.Count).Select(Function(i) GridEX.CellText(nextRow, i)).ToArray(), f)
                    nextRow += 1
                    first = False
                End While
                e.HasMorePages = nextRow < count
            End Using
        End Sub
    End Class

End Namespace

Namespace Janus.Windows.GridEX.Export

    Public Class GridEXExporter
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property GridEX As Global.Janus.Windows.GridEX.GridEX
        Public Property SheetName As String = "Sheet1"

        ''' <summary>Writes the grid's captions and rows to the stream as a SpreadsheetML workbook.</summary>
        Public Sub Export(stream As Stream)
            Const ns = "urn:schemas-microsoft-com:office:spreadsheet"
            Dim cols = GridEX.RootTable.Columns
            Using w = XmlWriter.Create(stream, New XmlWriterSettings With {.Indent = True, .Encoding = New System.Text.UTF8Encoding(False)})
                w.WriteStartDocument()
                w.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
                w.WriteStartElement("", "Workbook", ns)
                w.WriteAttributeString("xmlns", "ss", Nothing, ns)
                w.WriteStartElement("", "Worksheet", ns)
                w.WriteAttributeString("ss", "Name", ns, SheetName)
                w.WriteStartElement("", "Table", ns)
                Dim cell = Sub(type As String, text As String)
                               w.WriteStartElement("", "Cell", ns)
                               w.WriteStartElement("", "Data", ns)
                               w.WriteAttributeString("ss", "Type", ns, type)
                               w.WriteString(text)
                               w.WriteEndElement()
                               w.WriteEndElement()
                           End Sub
                w.WriteStartElement("", "Row", ns)
                For Each c In cols
                    cell("String", c.Caption)
                Next
                w.WriteEndElement()
                For r = 0 To GridEX.RowCount - 1
                    w.WriteStartElement("", "Row", ns)
                    For i = 0 To cols.Count - 1
                        Dim v = GridEX.RowAt(r).Cells(i).Value
                        If TypeOf v Is Boolean Then
                            cell("Boolean", If(CBool(v), "1", "0"))
                        ElseIf v IsNot Nothing AndAlso Not TypeOf v Is String AndAlso IsNumeric(v) Then
                            cell("Number", Convert.ToDecimal(v).ToString(System.Globalization.CultureInfo.InvariantCulture))
                        Else
                            cell("String", GridEX.CellText(r, i))
                        End If
                    Next
                    w.WriteEndElement()
                Next
                w.WriteEndDocument()
            End Using
        End Sub
    End Class

End Namespace
