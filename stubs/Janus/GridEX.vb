' Stand-in for the commercial Janus GridEX grid, written for this program on a DataGridView.
' Only what the program's designers and forms use is here; filter-row, visual-style and similar
' settings are plain properties that do nothing.
'
' The columns come from DesignTimeLayout.LayoutString (kept in the form's .resx), in this
' stand-in's own plain format: one column per line, blank lines and lines starting with # skipped,
'     Key | Caption | DataMember | Width | Options
' where Options (optional, comma separated) are: Check (a Boolean check-box column), Edit (the
' user may change the cell; other cells are read-only) and Near, Center or Far (alignment).
' Unbound (AddItem) the cells hold their values; bound (SetDataBinding) each row is a DataRow of
' the table's current rows, read and written through by DataMember.

Namespace Janus.Windows.GridEX

    Public Enum BoundMode
        Bound
        Unbound
    End Enum

    Public Enum InheritableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum EnterKeyBehavior
        [Default]
        MoveToNextRow
    End Enum

    Public Enum FilterRowButtonStyle
        CheckBoxOnly
        ConditionOperatorDropDown
    End Enum

    Public Enum FilterRowUpdateMode
        WhenValueChanges
    End Enum

    Public Enum FitColumnsMode
        ZoomToPageWidth
    End Enum

    Public Enum GroupTotals
        ExpandedOnly
    End Enum

    Public Enum HideSelection
        Highlight
    End Enum

    Public Enum NumericEditFormatMask
        Text
    End Enum

    Public Enum NumericEditValueType
        Currency
    End Enum

    Public Enum TextAlignment
        Near
        Center
        Far
    End Enum

    Public Enum VisualStyle
        Office2003
        Office2007
        Office2010
    End Enum

    Public Enum RowCheckState
        Unchecked
        Checked
    End Enum

    Public Class GridEXLayout
        Public Property LayoutString As String = ""
    End Class

    Public Class GridEXColumn
        Public Property Key As String
        Public Property Caption As String
        Public Property DataMember As String
        Public Property Width As Integer
        Public Property IsCheck As Boolean
        Public Property Alignment As TextAlignment
    End Class

    Public Class GridEXColumnCollection
        Inherits List(Of GridEXColumn)
    End Class

    Public Class GridEXTable
        Public ReadOnly Property Columns As New GridEXColumnCollection
    End Class

    Public Class GridEXCell
        Private ReadOnly row As GridEXRow
        Private ReadOnly index As Integer
        Friend Sub New(r As GridEXRow, i As Integer)
            row = r
            index = i
        End Sub
        Public Property Value As Object
            Get
                Return row.GetValue(index)
            End Get
            Set(v As Object)
                row.SetValue(index, v)
            End Set
        End Property
    End Class

    Public Class GridEXCellCollection
        Private ReadOnly row As GridEXRow
        Friend Sub New(r As GridEXRow)
            row = r
        End Sub
        Default Public ReadOnly Property Item(i As Integer) As GridEXCell
            Get
                Return New GridEXCell(row, i)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return row.Grid.RootTable.Columns.Count
            End Get
        End Property
    End Class

    ''' <summary>A row of the grid: a grid row (unbound) or a DataRow (bound).</summary>
    Public Class GridEXRow
        Friend ReadOnly Grid As GridEX
        Friend ReadOnly ViewRow As DataGridViewRow
        Friend ReadOnly DataRow As DataRow

        Friend Sub New(g As GridEX, vr As DataGridViewRow, dr As DataRow)
            Grid = g
            ViewRow = vr
            DataRow = dr
        End Sub

        Public ReadOnly Property Cells As GridEXCellCollection
            Get
                Return New GridEXCellCollection(Me)
            End Get
        End Property

        Friend Function GetValue(i As Integer) As Object
            If DataRow Is Nothing Then Return ViewRow.Cells(i).Value
            Dim dm = Grid.RootTable.Columns(i).DataMember
            If Not DataRow.Table.Columns.Contains(dm) Then Return DBNull.Value
            If DataRow.RowState = DataRowState.Deleted Then Return DataRow(dm, DataRowVersion.Original)
            Return DataRow(dm)
        End Function

        Friend Sub SetValue(i As Integer, v As Object)
            If DataRow Is Nothing Then
                ViewRow.Cells(i).Value = v
                Return
            End If
            Dim col = DataRow.Table.Columns(Grid.RootTable.Columns(i).DataMember)
            If v Is Nothing OrElse (col.DataType IsNot GetType(String) AndAlso TypeOf v Is String AndAlso CStr(v) = "") Then v = DBNull.Value
            DataRow(col) = v
        End Sub

        Public Property CheckState As RowCheckState
            Get
                Dim ci = Grid.CheckColumn
                If ci < 0 Then Return RowCheckState.Unchecked
                Dim v = GetValue(ci)
                Return If(TypeOf v Is Boolean AndAlso CBool(v), RowCheckState.Checked, RowCheckState.Unchecked)
            End Get
            Set(value As RowCheckState)
                Dim ci = Grid.CheckColumn
                If ci >= 0 Then SetValue(ci, value = RowCheckState.Checked)
            End Set
        End Property

        Public Sub BeginEdit()
            If DataRow IsNot Nothing Then DataRow.BeginEdit()
        End Sub

        Public Sub EndEdit()
            If DataRow IsNot Nothing Then DataRow.EndEdit()
        End Sub

        ''' <summary>Deletes the row; bound, the DataRow is deleted (RowState Deleted when it was loaded).</summary>
        Public Sub Delete()
            If DataRow IsNot Nothing Then
                DataRow.Delete()
            Else
                Grid.Rows.Remove(ViewRow)
            End If
        End Sub
    End Class

    Public Class GridEXSelectedItem
        Private ReadOnly row As GridEXRow
        Friend Sub New(r As GridEXRow)
            row = r
        End Sub
        Public Function GetRow() As GridEXRow
            Return row
        End Function
    End Class

    Public Class GridEXSelectedItemCollection
        Inherits List(Of GridEXSelectedItem)
    End Class

    Public Class RowActionEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As GridEXRow
        Public Sub New(r As GridEXRow)
            Row = r
        End Sub
    End Class

    Public Class GridEX
        Inherits DataGridView

        Public Event RowDoubleClick As EventHandler(Of RowActionEventArgs)

        Private designLayout As GridEXLayout
        Private view As DataView
        Private cur As Integer = -1
        Private reloadPending As Boolean

        Public Sub New()
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            RowHeadersVisible = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            MultiSelect = False
            BackgroundColor = SystemColors.Window
        End Sub

        ' Designer-only settings.
        Public Property AcceptsEscape As Boolean
        Public Property AllowColumnDrag As Boolean
        Public Property AllowEdit As InheritableBoolean
        Public Property AllowDelete As InheritableBoolean
        Public Property BoundMode As BoundMode
        Public Property CenterSingleCard As Boolean
        Public Property ColumnSetHeaders As InheritableBoolean
        Public Property DynamicFiltering As Boolean
        Public Property EnterKeyBehavior As EnterKeyBehavior
        Public Property FilterRowButtonStyle As FilterRowButtonStyle
        Public Property FilterRowUpdateMode As FilterRowUpdateMode
        Public Property GroupByBoxVisible As Boolean
        Public Property GroupTotals As GroupTotals
        Public Property HideSelection As HideSelection
        Public Property SettingsKey As String
        Public Property UseCompatibleTextRendering As Boolean
        Public Property VisualStyle As VisualStyle
        Public Property RecordNavigator As Boolean
        Public Property BuiltInTextsData As String

        Public Property AlternatingColors As Boolean
            Get
                Return AlternatingRowsDefaultCellStyle.BackColor <> Color.Empty
            End Get
            Set(value As Boolean)
                AlternatingRowsDefaultCellStyle.BackColor = If(value, Color.FromArgb(235, 242, 252), Color.Empty)
            End Set
        End Property

        Public Property ColumnAutoResize As Boolean
            Get
                Return AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            End Get
            Set(value As Boolean)
                AutoSizeColumnsMode = If(value, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            End Set
        End Property

        Public ReadOnly Property RootTable As New GridEXTable

        Public Property DesignTimeLayout As GridEXLayout
            Get
                Return designLayout
            End Get
            Set(value As GridEXLayout)
                designLayout = value
                Columns.Clear()
                RootTable.Columns.Clear()
                If value Is Nothing OrElse value.LayoutString Is Nothing Then Return
                For Each line In value.LayoutString.Split(ControlChars.Lf)
                    line = line.Trim()
                    If line = "" OrElse line.StartsWith("#") Then Continue For
                    Dim f = line.Split("|"c).Select(Function(s) s.Trim()).ToArray()
                    Dim opts = If(f.Length > 4, f(4).Split(","c).Select(Function(s) s.Trim().ToLowerInvariant()).ToList(), New List(Of String))
                    Dim c As New GridEXColumn With {.Key = f(0), .Caption = If(f.Length > 1, f(1), f(0)),
                        .DataMember = If(f.Length > 2 AndAlso f(2) <> "", f(2), f(0)),
                        .Width = If(f.Length > 3 AndAlso IsNumeric(f(3)), CInt(f(3)), 100), .IsCheck = opts.Contains("check"),
                        .Alignment = If(opts.Contains("far"), TextAlignment.Far, If(opts.Contains("center"), TextAlignment.Center, TextAlignment.Near))}
                    RootTable.Columns.Add(c)
                    Dim gc As DataGridViewColumn = If(c.IsCheck, New DataGridViewCheckBoxColumn(), New DataGridViewTextBoxColumn())
                    gc.Name = c.Key
                    gc.HeaderText = c.Caption
                    gc.Width = c.Width
                    gc.FillWeight = Math.Max(c.Width, 1)
                    gc.ReadOnly = Not opts.Contains("edit")
                    gc.SortMode = DataGridViewColumnSortMode.NotSortable
                    gc.DefaultCellStyle.Alignment = If(c.Alignment = TextAlignment.Far, DataGridViewContentAlignment.MiddleRight,
                        If(c.Alignment = TextAlignment.Center, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.MiddleLeft))
                    Columns.Add(gc)
                Next
            End Set
        End Property

        Friend ReadOnly Property CheckColumn As Integer
            Get
                Return RootTable.Columns.FindIndex(Function(c) c.IsCheck)
            End Get
        End Property

        ''' <summary>Rows shown: bound, the table's current rows (deleted rows are not counted).</summary>
        Public Shadows ReadOnly Property RowCount As Integer
            Get
                Return If(view IsNot Nothing, view.Count, Rows.Count)
            End Get
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                Return RowCount
            End Get
        End Property

        ''' <summary>The current row's position; setting it selects that row.</summary>
        Public Property Row As Integer
            Get
                Return cur
            End Get
            Set(value As Integer)
                cur = value
                If value >= 0 AndAlso value < Rows.Count Then
                    Dim col = Columns.Cast(Of DataGridViewColumn).FirstOrDefault(Function(c) c.Visible)
                    Try
                        If col IsNot Nothing Then CurrentCell = Rows(value).Cells(col.Index)
                    Catch ex As Exception
                    End Try
                    Rows(value).Selected = True
                    cur = value
                End If
            End Set
        End Property

        ''' <summary>
        ''' Holds at most one item, the current row, because MultiSelect is off, while Janus GridEX
        ''' lists every selected row when multiple selection is allowed.
        ''' </summary>
        Public ReadOnly Property SelectedItems As GridEXSelectedItemCollection
            Get
                Dim l As New GridEXSelectedItemCollection
                If cur >= 0 AndAlso cur < RowCount Then l.Add(New GridEXSelectedItem(RowAt(cur)))
                Return l
            End Get
        End Property

        Friend Function RowAt(i As Integer) As GridEXRow
            If view IsNot Nothing Then Return New GridEXRow(Me, Nothing, view(i).Row)
            Return New GridEXRow(Me, Rows(i), Nothing)
        End Function

        Public Sub ClearItems()
            Rows.Clear()
            cur = -1
        End Sub

        Public Function AddItem() As GridEXRow
            Return New GridEXRow(Me, Rows(Rows.Add()), Nothing)
        End Function

        Public Sub SetDataBinding(dataSource As Object, dataMember As String)
            If view IsNot Nothing Then RemoveHandler view.ListChanged, AddressOf ViewChanged
            Dim t As DataTable = If(TypeOf dataSource Is DataSet, CType(dataSource, DataSet).Tables(dataMember), TryCast(dataSource, DataTable))
            view = If(t Is Nothing, Nothing, New DataView(t))
            If view IsNot Nothing Then AddHandler view.ListChanged, AddressOf ViewChanged
            cur = 0
            Reload()
        End Sub

        ''' <summary>Reads the bound rows again.</summary>
        Public Sub Refetch()
            If view IsNot Nothing Then Reload()
        End Sub

        Private Sub ViewChanged(sender As Object, e As ListChangedEventArgs)
            If Not IsHandleCreated Then
                Reload()
            ElseIf Not reloadPending Then
                reloadPending = True
                BeginInvoke(New MethodInvoker(AddressOf Reload))
            End If
        End Sub

        Private Sub Reload()
            reloadPending = False
            If view Is Nothing OrElse IsDisposed Then Return
            Dim keep = cur
            Rows.Clear()
            For Each drv As DataRowView In view
                Dim vals = RootTable.Columns.Select(Function(c) If(drv.Row.Table.Columns.Contains(c.DataMember) AndAlso Not IsDBNull(drv.Row(c.DataMember)), drv.Row(c.DataMember), Nothing)).ToArray()
                Rows.Add(vals)
            Next
            Row = Math.Min(keep, Rows.Count - 1)
        End Sub

        ''' <summary>The text of a cell as shown, for printing and export.</summary>
        Friend Function CellText(r As Integer, c As Integer) As String
            Dim v = RowAt(r).Cells(c).Value
            If RootTable.Columns(c).IsCheck Then Return If(TypeOf v Is Boolean AndAlso CBool(v), "X", "")
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return CStr(v)
        End Function

        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            If CurrentCellAddress.Y >= 0 Then cur = CurrentCellAddress.Y
        End Sub

        ' A ticked check box is written to the cell at once, so the forms read it without leaving it.
        Protected Overrides Sub OnCurrentCellDirtyStateChanged(e As EventArgs)
            MyBase.OnCurrentCellDirtyStateChanged(e)
            If IsCurrentCellDirty AndAlso TypeOf CurrentCell Is DataGridViewCheckBoxCell Then CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        ' A right click selects the row under the mouse before the context menu opens.
        Protected Overrides Sub OnCellMouseDown(e As DataGridViewCellMouseEventArgs)
            If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 Then Row = e.RowIndex
            MyBase.OnCellMouseDown(e)
        End Sub

        Protected Overrides Sub OnCellDoubleClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellDoubleClick(e)
            If e.RowIndex >= 0 AndAlso e.RowIndex < RowCount Then
                cur = e.RowIndex
                Dim args As New RowActionEventArgs(RowAt(e.RowIndex))
                ' Raised once the click is over, since a handler may close the form (Mono reports
                ' the rest of the click on a destroyed window otherwise).
                BeginInvoke(New MethodInvoker(Sub() RaiseEvent RowDoubleClick(Me, args)))
            End If
        End Sub
    End Class

End Namespace
