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
        Private widths As Single()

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
            widths = Nothing
        End Sub

        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            Dim g = e.Graphics
            Dim b = e.MarginBounds
            If e.PageSettings.Landscape AndAlso e.PageBounds.Width < e.PageBounds.Height Then
                ' Mono's pages stay portrait (the preview's, and the printer's after a landscape first
                ' one): the table is laid out on the square that both shapes hold.
                Dim m = e.PageSettings.Margins
                Dim side = e.PageBounds.Width
                b = New Rectangle(m.Left, m.Top, side - m.Left - m.Right, side - m.Top - m.Bottom)
            End If
            If g.VisibleClipBounds.Width = 0 Then
                ' Mono's printer (its graphics has no clip) places text drawn in display units at the
                ' wrong scale: there the page is drawn in points.
                g.PageUnit = GraphicsUnit.Point
                b = New Rectangle(CInt(b.X * 0.72), CInt(b.Y * 0.72), CInt(b.Width * 0.72), CInt(b.Height * 0.72))
            End If
            Using f As New Font("Arial", 8), bold As New Font("Arial", 8, FontStyle.Bold), big As New Font("Arial", 12, FontStyle.Bold), pen As New Pen(Color.Gray)
                ' Text is cut to its cell and drawn at a point: Mono's printing loses text drawn in a
                ' layout rectangle or under a clip.
                Dim put = Sub(text As String, font As Font, r As RectangleF, align As TextAlignment)
                              Dim w = g.MeasureString(text, font).Width
                              If w > r.Width Then
                                  Do While text.Length > 0 AndAlso g.MeasureString(text & "...", font).Width > r.Width
                                      text = text.Substring(0, text.Length - 1)
                                  Loop
                                  text &= "..."
                                  w = g.MeasureString(text, font).Width
                              End If
                              Dim x = If(align = TextAlignment.Near, r.X, If(align = TextAlignment.Far, r.Right - w, r.X + (r.Width - w) / 2))
                              g.DrawString(text, font, Brushes.Black, x, r.Y + (r.Height - font.GetHeight(g)) / 2)
                          End Sub
                Dim y As Single = b.Top
                If PageHeaderCenter <> "" Then
                    put(PageHeaderCenter, big, New RectangleF(b.Left, y, b.Width, big.GetHeight(g) * 2), TextAlignment.Center)
                    y += big.GetHeight(g) * 2 + 6
                End If
                Dim bottom As Single = b.Bottom
                If PageFooterCenter <> "" Then
                    bottom -= f.GetHeight(g) + 8
                    put(PageFooterCenter, f, New RectangleF(b.Left, bottom + 6, b.Width, f.GetHeight(g) + 2), TextAlignment.Center)
                End If
                If GridEX Is Nothing Then Return
                Dim cols = GridEX.RootTable.Columns
                Dim count = GridEX.RowCount
                ' Each column as wide as its widest text, then all zoomed to the page width.
                If widths Is Nothing Then
                    Dim natural = Enumerable.Range(0, cols.Count).Select(Function(i) 8 + Math.Max(g.MeasureString(cols(i).Caption, bold).Width,
                    If(count = 0, 0, Enumerable.Range(0, count).Max(Function(r) g.MeasureString(GridEX.CellText(r, i), f).Width)))).ToArray()
                    Dim total = Math.Max(natural.Sum(), 1)
                    widths = natural.Select(Function(w) CSng(w * b.Width / total)).ToArray()
                End If
                Dim rowH = f.GetHeight(g) + 4
                Dim drawRow = Sub(texts As String(), font As Font)
                                  Dim x As Single = b.Left
                                  For i = 0 To texts.Length - 1
                                      Dim r As New RectangleF(x, y, widths(i), rowH)
                                      g.DrawRectangle(pen, r.X, r.Y, r.Width, r.Height)
                                      r.Inflate(-3, 0)
                                      put(texts(i), font, r, cols(i).Alignment)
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
