' Stand-in for FarPoint Spread for Windows Forms (not the real product): the grid control. It
' shows its active sheet through a DataGridView in virtual mode, so every cell read and edit goes
' straight to the sheet model, and saves and reopens sheets as XML.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Linq
Imports System.Xml
Imports System.Xml.Linq
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win.Spread

    Public Enum ScrollBarPolicy
        AsNeeded
        Always
        Never
    End Enum

    Public Enum SplitBoxPolicy
        AsNeeded
        Always
        Never
    End Enum

    <Flags()> Public Enum SelectionBlockOptions
        None = 0
        Cells = 1
        Rows = 2
        Columns = 4
        Sheet = 8
    End Enum

    Public Enum InputMapMode
        WhenFocused
        WhenAncestorOfFocused
    End Enum

    ''' <summary>
    ''' Only ClipboardPasteValues and ClearCell exist in this stub, and RunInputMap acts on just
    ''' those two; the real SpreadActions has many more, such as moving the active cell.
    ''' </summary>
    Public Enum SpreadActions
        None
        ClipboardPasteValues
        ClearCell
    End Enum

    Public Class Keystroke
        Friend ReadOnly KeyData As Keys
        Public Sub New(ByVal key As Keys, ByVal modifiers As Keys)
            KeyData = key Or modifiers
        End Sub
    End Class

    Public Class InputMap
        Friend ReadOnly Actions As New Dictionary(Of Keys, SpreadActions)
        Public Sub Put(ByVal keystroke As Keystroke, ByVal action As SpreadActions)
            Actions(keystroke.KeyData) = action
        End Sub
    End Class

    ''' <summary>
    ''' Only Row and Column in this stub; the real arguments also carry the mouse button, the
    ''' position and whether a header was clicked, and here CellDoubleClick is raised only for data
    ''' cells.
    ''' </summary>
    Public Class CellClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Friend Sub New(ByVal row As Integer, ByVal column As Integer)
            _Row = row
            _Column = column
        End Sub
    End Class

    ''' <summary>
    ''' Only Row and Column in this stub; the real arguments also carry the sheet view and the
    ''' editing control.
    ''' </summary>
    Public Class EditorNotifyEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Friend Sub New(ByVal row As Integer, ByVal column As Integer)
            _Row = row
            _Column = column
        End Sub
    End Class

    Public Class ClipboardPastedEventArgs
        Inherits EventArgs
    End Class

    Public Class SheetViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of SheetView)
        Private ReadOnly owner As FpSpread

        Friend Sub New(ByVal owner As FpSpread)
            Me.owner = owner
        End Sub

        Public Sub AddRange(ByVal sheets As SheetView())
            For Each sheet As SheetView In sheets
                Add(sheet)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As SheetView)
            MyBase.InsertItem(index, item)
            owner.Attach(item, Nothing)
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As SheetView)
            Dim old As SheetView = Me(index)
            MyBase.SetItem(index, item)
            owner.Attach(item, old)
        End Sub
    End Class

    Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

        Private WithEvents grid As New DataGridView
        Private WithEvents editor As Control
        Private ReadOnly inputMaps As New Dictionary(Of InputMapMode, InputMap)
        Private ReadOnly zoomedFonts As New Dictionary(Of Font, Font)
        Private pending As Change = Change.Value
        Private keyWithModifier As Keys = Keys.None
        Private _zoomFactor As Single = 1

        Public Event CellDoubleClick As EventHandler(Of CellClickEventArgs)
        Public Event EditChange As EventHandler(Of EditorNotifyEventArgs)
        Public Event EditModeOn As EventHandler
        Public Event EditModeOff As EventHandler
        Public Event ClipboardPasted As EventHandler(Of ClipboardPastedEventArgs)

        Public Sub New()
            _Sheets = New SheetViewCollection(Me)
            With grid
                .Dock = DockStyle.Fill
                .VirtualMode = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .AllowUserToResizeColumns = False
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                .BackgroundColor = Color.White
            End With
            Controls.Add(grid)
        End Sub

        Public ReadOnly Property Sheets As SheetViewCollection

        ''' <summary>
        ''' Read-only in this stub and always the first sheet, or Nothing with no sheets; in the
        ''' real FpSpread ActiveSheet can be set and ActiveSheetIndex chooses which sheet is shown.
        ''' </summary>
        Public ReadOnly Property ActiveSheet As SheetView
            Get
                Return If(Sheets.Count = 0, Nothing, Sheets(0))
            End Get
        End Property

        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
        Public Property VerticalScrollBarPolicy As ScrollBarPolicy
        ''' <summary>
        ''' From RowSplitBoxPolicy down to VerticalScrollBarWidth these are only stored, and nothing
        ''' in this stub reads them, whereas the real control uses them for split boxes, keeping and
        ''' limiting the selection block, replacing text on entering edit mode, filling a selection
        ''' on paste and sizing the scroll bars.
        ''' </summary>
        Public Property RowSplitBoxPolicy As SplitBoxPolicy
        Public Property ColumnSplitBoxPolicy As SplitBoxPolicy
        Public Property RetainSelectionBlock As Boolean
        Public Property EditModeReplace As Boolean
        Public Property ClipboardPasteToFill As Boolean
        Public Property SelectionBlockOptions As SelectionBlockOptions
        Public Property HorizontalScrollBarHeight As Integer
        Public Property VerticalScrollBarWidth As Integer

        Public Property ZoomFactor As Single
            Get
                Return _zoomFactor
            End Get
            Set(ByVal v As Single)
                _zoomFactor = v
                zoomedFonts.Clear()
                SheetChanged(Change.Layout)
            End Set
        End Property

        ''' <summary>
        ''' Read-only in this stub, reporting the grid's edit state; in the real control setting
        ''' EditMode to True starts editing the active cell.
        ''' </summary>
        Public ReadOnly Property EditMode As Boolean
            Get
                Return grid.IsCurrentCellInEditMode
            End Get
        End Property

        Public ReadOnly Property EditingControl As Control
            Get
                Return editor
            End Get
        End Property

        ''' <summary>
        ''' Maps start empty in this stub and hold only the keys put into them, unlike the real
        ''' control, whose input maps come with default key bindings.
        ''' </summary>
        Public Function GetInputMap(ByVal mode As InputMapMode) As InputMap
            If Not inputMaps.ContainsKey(mode) Then inputMaps(mode) = New InputMap
            Return inputMaps(mode)
        End Function

        ''' <summary>Select (and Tab) hands the focus on to the grid inside the control, once the form
        ''' has it back from a message box; so does a click on a cell.</summary>
        Protected Overrides Sub [Select](ByVal directed As Boolean, ByVal forward As Boolean)
            BeginInvoke(New MethodInvoker(Sub() grid.Focus()))
        End Sub

        Private Sub grid_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grid.MouseDown
            If Not grid.ContainsFocus Then grid.Focus()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout(True)
        End Sub

#Region "sheet to view"

        Friend Sub Attach(ByVal sheet As SheetView, ByVal old As SheetView)
            If old IsNot Nothing Then old.Owner = Nothing
            sheet.Owner = Me
            SheetChanged(Change.Structure)
        End Sub

        ''' <summary>A value repaints at once; sizes and cells are redone at the next layout, which
        ''' SuspendLayout holds back until ResumeLayout.</summary>
        Friend Sub SheetChanged(ByVal kind As Change)
            If kind = Change.Value Then
                grid.Invalidate()
                Return
            End If
            If kind > pending Then pending = kind
            PerformLayout()
        End Sub

        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            Dim kind As Change = pending
            pending = Change.Value
            If kind = Change.Structure Then Rebuild()
            If kind <> Change.Value Then ApplyLayout()
            MyBase.OnLayout(levent)
        End Sub

        Private Sub Rebuild()
            Dim sheet As SheetView = ActiveSheet
            If grid.IsCurrentCellInEditMode Then grid.CancelEdit()
            grid.Rows.Clear()
            grid.Columns.Clear()
            If sheet Is Nothing OrElse sheet.ColumnCount = 0 Then Return
            For c As Integer = 0 To sheet.ColumnCount - 1
                grid.Columns.Add(New DataGridViewTextBoxColumn With {.SortMode = DataGridViewColumnSortMode.NotSortable})
            Next
            grid.RowCount = sheet.RowCount
            For Each kv As KeyValuePair(Of Point, Cell) In sheet.Cells.Stored
                If kv.Key.Y >= sheet.RowCount OrElse kv.Key.X >= sheet.ColumnCount Then Continue For
                If TypeOf kv.Value.CellType Is CheckBoxCellType Then
                    grid.Rows(kv.Key.Y).Cells(kv.Key.X) = New DataGridViewCheckBoxCell
                ElseIf TypeOf kv.Value.CellType Is ComboBoxCellType Then
                    Dim combo As New DataGridViewComboBoxCell With {.MaxDropDownItems = Math.Max(1, CType(kv.Value.CellType, ComboBoxCellType).MaxDrop)}
                    combo.Items.AddRange(CType(kv.Value.CellType, ComboBoxCellType).Items)
                    If kv.Value.Text <> String.Empty AndAlso Not combo.Items.Contains(kv.Value.Text) Then combo.Items.Add(kv.Value.Text)
                    grid.Rows(kv.Key.Y).Cells(kv.Key.X) = combo
                End If
            Next
            ShowActiveCell()
        End Sub

        Private Sub ApplyLayout()
            Dim sheet As SheetView = ActiveSheet
            If sheet Is Nothing OrElse grid.ColumnCount = 0 Then Return
            grid.Font = Zoomed(Font)
            grid.DefaultCellStyle.Font = grid.Font
            grid.RowHeadersVisible = sheet.RowHeader.Visible
            grid.RowHeadersWidth = Math.Max(4, CInt(sheet.RowHeader.Columns(0).Width * _zoomFactor))
            grid.ColumnHeadersVisible = sheet.ColumnHeader.Visible
            Dim headerHeight As Single = 0
            For r As Integer = 0 To sheet.ColumnHeader.RowCount - 1
                headerHeight += sheet.ColumnHeader.Rows(r).Height
            Next
            grid.ColumnHeadersHeight = Math.Max(4, CInt(headerHeight * _zoomFactor))
            grid.SelectionMode = If(sheet.SelectionUnit = Model.SelectionUnit.Row, _
                DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.RowHeaderSelect)
            ' AsNeeded and Always both give a DataGridView bar that appears only when needed, and
            ' only Never removes it, whereas Always in the real control keeps the bar shown.
            grid.ScrollBars = If(HorizontalScrollBarPolicy = ScrollBarPolicy.Never, ScrollBars.None, ScrollBars.Horizontal) Or _
                              If(VerticalScrollBarPolicy = ScrollBarPolicy.Never, ScrollBars.None, ScrollBars.Vertical)
            For c As Integer = 0 To grid.ColumnCount - 1
                grid.Columns(c).Width = Math.Max(2, CInt(sheet.Columns(c).Width * _zoomFactor))
                grid.Columns(c).Visible = sheet.Columns(c).Visible
                grid.Columns(c).HeaderText = HeaderText(sheet, c)
            Next
            For r As Integer = 0 To grid.RowCount - 1
                grid.Rows(r).Height = Math.Max(3, CInt(sheet.Rows(r).Height * _zoomFactor))
                Dim header As Cell = sheet.RowHeader.Cells.Find(r, 0)
                grid.Rows(r).HeaderCell.Value = If(header Is Nothing, Nothing, header.Text)
            Next
            grid.Invalidate()
        End Sub

        ''' <summary>The texts of the header rows over a column, a spanned header counted under each
        ''' column it covers.</summary>
        Private Shared Function HeaderText(ByVal sheet As SheetView, ByVal column As Integer) As String
            Dim parts As New List(Of String)
            For r As Integer = 0 To sheet.ColumnHeader.RowCount - 1
                Dim anchor As Point? = sheet.ColumnHeader.Cells.Anchor(r, column)
                If anchor.HasValue Then
                    Dim text As String = sheet.ColumnHeader.Cells(anchor.Value.Y, anchor.Value.X).Text
                    If text <> String.Empty AndAlso Not parts.Contains(text) Then parts.Add(text)
                End If
            Next
            Return String.Join(vbLf, parts)
        End Function

        Private Function Zoomed(ByVal font As Font) As Font
            If Not zoomedFonts.ContainsKey(font) Then
                zoomedFonts(font) = New Font(font.FontFamily, font.Size * _zoomFactor, font.Style, font.Unit)
            End If
            Return zoomedFonts(font)
        End Function

        Friend Sub ShowActiveCell()
            Dim sheet As SheetView = ActiveSheet
            If sheet Is Nothing Then Return
            Dim r As Integer = sheet.ActiveRowIndex, c As Integer = sheet.ActiveColumnIndex
            If r < grid.RowCount AndAlso c < grid.ColumnCount AndAlso grid.Columns(c).Visible Then
                grid.CurrentCell = grid(c, r)
            End If
        End Sub

        ''' <summary>True where the user may change the cell: not a read-only sheet, a locked or
        ''' read-only cell, or a cell under another cell's span.</summary>
        Private Function CanEdit(ByVal row As Integer, ByVal column As Integer) As Boolean
            Dim sheet As SheetView = ActiveSheet
            If sheet.OperationMode = OperationMode.ReadOnly Then Return False
            If AnchorOf(row, column) <> New Point(column, row) Then Return False
            Dim cell As Cell = sheet.Cells.Find(row, column)
            If cell Is Nothing Then Return True
            Return Not cell.Locked AndAlso Not (TypeOf cell.CellType Is TextCellType AndAlso CType(cell.CellType, TextCellType).ReadOnly)
        End Function

        ''' <summary>The cell whose span covers (row, column): itself where no span does.</summary>
        Private Function AnchorOf(ByVal row As Integer, ByVal column As Integer) As Point
            Return If(ActiveSheet.Cells.Anchor(row, column), New Point(column, row))
        End Function

        ''' <summary>The screen block of the span that covers a cell with the given bounds.</summary>
        Private Function SpanBounds(ByVal row As Integer, ByVal column As Integer, ByVal bounds As Rectangle) As Rectangle
            Dim anchor As Point = AnchorOf(row, column)
            Dim cell As Cell = ActiveSheet.Cells(anchor.Y, anchor.X)
            Dim top As Integer = bounds.Y, left As Integer = bounds.X, height As Integer = 0, width As Integer = 0
            For r As Integer = anchor.Y To Math.Min(anchor.Y + cell.RowSpan, grid.RowCount) - 1
                If r < row Then top -= grid.Rows(r).Height
                height += grid.Rows(r).Height
            Next
            For c As Integer = anchor.X To Math.Min(anchor.X + cell.ColumnSpan, grid.ColumnCount) - 1
                If Not grid.Columns(c).Visible Then Continue For
                If c < column Then left -= grid.Columns(c).Width
                width += grid.Columns(c).Width
            Next
            Return New Rectangle(left, top, width, height)
        End Function

        Friend Function Selection() As Model.CellRange
            Dim cells As DataGridViewSelectedCellCollection = grid.SelectedCells
            If cells.Count <= 1 Then Return Nothing
            If cells.Count >= grid.RowCount * grid.Columns.Cast(Of DataGridViewColumn).Count(Function(c) c.Visible) Then
                Return New Model.CellRange(-1, -1, -1, -1)
            End If
            Dim r0 As Integer = Integer.MaxValue, r1 As Integer = -1, c0 As Integer = Integer.MaxValue, c1 As Integer = -1
            For Each cell As DataGridViewCell In cells
                r0 = Math.Min(r0, cell.RowIndex)
                r1 = Math.Max(r1, cell.RowIndex)
                c0 = Math.Min(c0, cell.ColumnIndex)
                c1 = Math.Max(c1, cell.ColumnIndex)
            Next
            If grid.SelectedRows.Count > 0 Then Return New Model.CellRange(r0, -1, r1 - r0 + 1, -1)
            Return New Model.CellRange(r0, c0, r1 - r0 + 1, c1 - c0 + 1)
        End Function

#End Region

#Region "view to sheet"

        Private Sub grid_CellValueNeeded(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs) Handles grid.CellValueNeeded
            Dim cell As Cell = ActiveSheet.Cells.Find(e.RowIndex, e.ColumnIndex)
            If cell Is Nothing OrElse cell.Text = String.Empty Then
                e.Value = Nothing
            ElseIf TypeOf cell.CellType Is CheckBoxCellType Then
                e.Value = (cell.Text = Boolean.TrueString)
            Else
                e.Value = cell.Text
            End If
        End Sub

        ''' <summary>Mono's EndEdit pushes the editor's value also when it is unchanged: only a
        ''' changed value is an EditChange.</summary>
        Private Sub grid_CellValuePushed(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs) Handles grid.CellValuePushed
            Dim cell As Cell = ActiveSheet.Cells(e.RowIndex, e.ColumnIndex)
            Dim before As String = cell.Text
            If TypeOf cell.CellType Is CheckBoxCellType Then
                cell.Value = CBool(e.Value)
            Else
                cell.Text = Convert.ToString(e.Value)
            End If
            If cell.Text <> before Then RaiseEvent EditChange(Me, New EditorNotifyEventArgs(e.RowIndex, e.ColumnIndex))
        End Sub

        Private Sub grid_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles grid.CurrentCellDirtyStateChanged
            ' A tick or a pick is in the cell at once; typed text when the edit ends.
            If grid.IsCurrentCellDirty AndAlso Not TypeOf grid.CurrentCell Is DataGridViewTextBoxCell Then
                grid.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End Sub

        ''' <summary>Text typed into an editable combo becomes one of its entries.</summary>
        Private Sub grid_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles grid.CellValidating
            Dim combo As DataGridViewComboBoxCell = TryCast(grid(e.ColumnIndex, e.RowIndex), DataGridViewComboBoxCell)
            Dim text As String = Convert.ToString(e.FormattedValue)
            If combo IsNot Nothing AndAlso text <> String.Empty AndAlso Not combo.Items.Contains(text) Then combo.Items.Add(text)
        End Sub

        ''' <summary>Keys pressed with Ctrl or Alt start no edit, also when they come up after Ctrl or
        ''' Alt: they go to the input maps.</summary>
        Private Sub grid_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles grid.CellBeginEdit
            e.Cancel = Not CanEdit(e.RowIndex, e.ColumnIndex) OrElse keyWithModifier <> Keys.None OrElse (Control.ModifierKeys And (Keys.Control Or Keys.Alt)) <> Keys.None
        End Sub

        Private Sub grid_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles grid.EditingControlShowing
            editor = e.Control
            Dim cell As Cell = ActiveSheet.Cells(grid.CurrentCell.RowIndex, grid.CurrentCell.ColumnIndex)
            editor.ImeMode = cell.ImeMode
            If TypeOf editor Is TextBox AndAlso TypeOf cell.CellType Is TextCellType Then
                CType(editor, TextBox).MaxLength = CType(cell.CellType, TextCellType).MaxLength
                CType(editor, TextBox).Multiline = CType(cell.CellType, TextCellType).Multiline
            ElseIf TypeOf editor Is ComboBox AndAlso TypeOf cell.CellType Is ComboBoxCellType Then
                CType(editor, ComboBox).DropDownStyle = If(CType(cell.CellType, ComboBoxCellType).Editable, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
                RemoveHandler CType(editor, ComboBox).SelectionChangeCommitted, AddressOf editor_Picked
                AddHandler CType(editor, ComboBox).SelectionChangeCommitted, AddressOf editor_Picked
            End If
            RaiseEvent EditModeOn(Me, EventArgs.Empty)
        End Sub

        ''' <summary>A pick in a combo is in the cell at once: the edit ends when the pick is done.</summary>
        Private Sub editor_Picked(ByVal sender As Object, ByVal e As EventArgs)
            grid.BeginInvoke(New MethodInvoker(Sub() grid.EndEdit()))
        End Sub

        Private Sub grid_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grid.CellEndEdit
            If editor Is Nothing Then Return
            RaiseEvent EditModeOff(Me, EventArgs.Empty)
            editor = Nothing
        End Sub

        Private Sub grid_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles grid.CurrentCellChanged
            If grid.CurrentCell IsNot Nothing AndAlso ActiveSheet IsNot Nothing Then
                Dim anchor As Point = AnchorOf(grid.CurrentCell.RowIndex, grid.CurrentCell.ColumnIndex)
                ActiveSheet.SetActive(anchor.Y, anchor.X)
            End If
        End Sub

        ''' <summary>A click on a cell under a span makes the span's own cell the current one.</summary>
        Private Sub grid_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grid.CellClick
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim anchor As Point = AnchorOf(e.RowIndex, e.ColumnIndex)
            If anchor <> New Point(e.ColumnIndex, e.RowIndex) Then grid.CurrentCell = grid(anchor.X, anchor.Y)
        End Sub

        Private Sub grid_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grid.CellDoubleClick
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim anchor As Point = AnchorOf(e.RowIndex, e.ColumnIndex)
                RaiseEvent CellDoubleClick(Me, New CellClickEventArgs(anchor.Y, anchor.X))
            End If
        End Sub

        Private Sub grid_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles grid.DataError
            e.ThrowException = False
        End Sub

        Private Sub grid_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles grid.CellFormatting
            Dim sheet As SheetView = ActiveSheet
            Dim anchor As Point = AnchorOf(e.RowIndex, e.ColumnIndex)
            Dim cell As Cell = sheet.Cells.Find(anchor.Y, anchor.X)
            If anchor <> New Point(e.ColumnIndex, e.RowIndex) AndAlso TypeOf grid(e.ColumnIndex, e.RowIndex) Is DataGridViewTextBoxCell Then
                e.Value = cell.Text
                e.FormattingApplied = True
            End If
            If Not sheet.SelectionBackColor.IsEmpty Then
                e.CellStyle.SelectionBackColor = sheet.SelectionBackColor
                e.CellStyle.SelectionForeColor = Color.Black
            End If
            If cell Is Nothing Then Return
            If Not cell.BackColor.IsEmpty Then e.CellStyle.BackColor = cell.BackColor
            If cell.Font IsNot Nothing Then e.CellStyle.Font = Zoomed(cell.Font)
            Dim h As Integer = If(cell.HorizontalAlignment = CellHorizontalAlignment.Center, 1, If(cell.HorizontalAlignment = CellHorizontalAlignment.Right, 2, 0))
            Dim v As Integer = If(cell.VerticalAlignment = CellVerticalAlignment.Top, 0, If(cell.VerticalAlignment = CellVerticalAlignment.Bottom, 2, 1))
            e.CellStyle.Alignment = CType((1 << h) << (4 * v), DataGridViewContentAlignment)
            If TypeOf cell.CellType Is TextCellType AndAlso CType(cell.CellType, TextCellType).WordWrap Then
                e.CellStyle.WrapMode = DataGridViewTriState.True
            End If
        End Sub

        ''' <summary>Headers are drawn by the sheet's header renderers; text cells draw as much of
        ''' their text as the cell holds, a span's cells each their part of one block.</summary>
        Private Sub grid_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles grid.CellPainting
            Dim sheet As SheetView = ActiveSheet
            Dim renderer As IRenderer = Nothing
            Dim selected As Boolean = False
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                If Not TypeOf grid(e.ColumnIndex, e.RowIndex) Is DataGridViewTextBoxCell OrElse grid(e.ColumnIndex, e.RowIndex).IsInEditMode Then Return
                Dim isSelected As Boolean = (e.State And DataGridViewElementStates.Selected) <> 0
                Using back As New SolidBrush(If(isSelected, e.CellStyle.SelectionBackColor, e.CellStyle.BackColor))
                    e.Graphics.FillRectangle(back, e.CellBounds)
                End Using
                Dim block As Rectangle = SpanBounds(e.RowIndex, e.ColumnIndex, e.CellBounds)
                Using pen As New Pen(grid.GridColor)
                    If e.CellBounds.Bottom = block.Bottom Then e.Graphics.DrawLine(pen, e.CellBounds.Left, e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
                    If e.CellBounds.Right = block.Right Then e.Graphics.DrawLine(pen, e.CellBounds.Right - 1, e.CellBounds.Top, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
                End Using
                Dim state As Drawing2D.GraphicsState = e.Graphics.Save()
                e.Graphics.SetClip(e.CellBounds, Drawing2D.CombineMode.Intersect)
                Dim align As Integer = CInt(e.CellStyle.Alignment)
                Dim v As Integer = If(align >= 256, 2, If(align >= 16, 1, 0))
                Using format As New StringFormat With {.Alignment = CType(CInt(Math.Log(align >> (4 * v), 2)), StringAlignment), _
                                                       .LineAlignment = CType(v, StringAlignment)}, _
                      brush As New SolidBrush(If(isSelected, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor))
                    If e.CellStyle.WrapMode <> DataGridViewTriState.True Then format.FormatFlags = StringFormatFlags.NoWrap
                    e.Graphics.DrawString(Convert.ToString(e.FormattedValue), e.CellStyle.Font, brush, _
                                          New RectangleF(block.X + 2, block.Y, block.Width - 4, block.Height), format)
                End Using
                e.Graphics.Restore(state)
                e.Handled = True
                Return
            ElseIf e.RowIndex = -1 AndAlso e.ColumnIndex >= 0 Then
                renderer = sheet.ColumnHeader.DefaultStyle.Renderer
                For Each cell As DataGridViewCell In grid.SelectedCells
                    selected = selected OrElse cell.ColumnIndex = e.ColumnIndex
                Next
            ElseIf e.ColumnIndex = -1 AndAlso e.RowIndex >= 0 Then
                renderer = sheet.RowHeader.DefaultStyle.Renderer
                For Each cell As DataGridViewCell In grid.SelectedCells
                    selected = selected OrElse cell.RowIndex = e.RowIndex
                Next
            End If
            If renderer Is Nothing Then Return
            renderer.PaintCell(e.Graphics, e.CellBounds, New Appearance With {.ContainsSelection = selected, .Font = grid.Font}, _
                               e.Value, selected, False, _zoomFactor)
            e.Handled = True
        End Sub

#End Region

#Region "keys"

        ''' <summary>The grid's keys reach the KeyDown event first, then the input maps.</summary>
        Private Sub grid_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles grid.KeyDown
            keyWithModifier = If(e.Control OrElse e.Alt, e.KeyCode, Keys.None)
            OnKeyDown(e)
            If Not e.Handled Then e.Handled = RunInputMap(e.KeyData, InputMapMode.WhenFocused) OrElse RunInputMap(e.KeyData, InputMapMode.WhenAncestorOfFocused)
        End Sub

        Private Sub grid_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles grid.KeyUp
            If e.KeyCode = keyWithModifier Then keyWithModifier = Keys.None
        End Sub

        ''' <summary>In a multi-line cell Ctrl+Enter adds a line; Enter ends the edit.</summary>
        Private Sub editor_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles editor.KeyDown
            If e.KeyData = (Keys.Control Or Keys.Enter) AndAlso TypeOf editor Is TextBox AndAlso CType(editor, TextBox).Multiline Then
                CType(editor, TextBox).SelectedText = vbCrLf
                e.SuppressKeyPress = True
            ElseIf RunInputMap(e.KeyData, InputMapMode.WhenAncestorOfFocused) Then
                e.Handled = True
                e.SuppressKeyPress = True
            End If
        End Sub

        Private Function RunInputMap(ByVal keyData As Keys, ByVal mode As InputMapMode) As Boolean
            Dim action As SpreadActions
            If Not inputMaps.ContainsKey(mode) OrElse Not inputMaps(mode).Actions.TryGetValue(keyData, action) Then Return False
            Dim sheet As SheetView = ActiveSheet
            If action = SpreadActions.ClearCell AndAlso CanEdit(sheet.ActiveRowIndex, sheet.ActiveColumnIndex) Then
                sheet.ActiveCell.Text = String.Empty
            ElseIf action = SpreadActions.ClipboardPasteValues Then
                ' Pastes from the active cell on and ignores ClipboardPasteToFill and the current
                ' selection, unlike the real control, which with that option fills the selected
                ' range.
                PasteValues(Clipboard.GetText())
            End If
            Return True
        End Function

        ''' <summary>Tab- and line-separated text goes into the cells from the active cell on.</summary>
        Private Sub PasteValues(ByVal text As String)
            Dim sheet As SheetView = ActiveSheet
            If text = String.Empty Then Return
            Dim lines As String() = text.TrimEnd(ControlChars.Cr, ControlChars.Lf).Split({vbCrLf, vbLf}, StringSplitOptions.None)
            For i As Integer = 0 To lines.Length - 1
                Dim fields As String() = lines(i).Split(ControlChars.Tab)
                For j As Integer = 0 To fields.Length - 1
                    Dim r As Integer = sheet.ActiveRowIndex + i, c As Integer = sheet.ActiveColumnIndex + j
                    If r < sheet.RowCount AndAlso c < sheet.ColumnCount AndAlso CanEdit(r, c) Then sheet.Cells(r, c).Text = fields(j)
                Next
            Next
            RaiseEvent ClipboardPasted(Me, New ClipboardPastedEventArgs)
        End Sub

#End Region

#Region "files"

        ''' <summary>Writes the active sheet's headers, sizes, and each cell's value and back colour.</summary>
        Public Sub Save(ByVal fileName As String, ByVal dataOnly As Boolean)
            ' Ignores dataOnly in this stub and writes only the first sheet, with only a value and
            ' back colour kept per cell; the real Save uses dataOnly to choose between data alone
            ' and data with formatting.
            Dim sheet As SheetView = ActiveSheet
            Dim root As New XElement("Sheet", New XAttribute("Name", If(sheet.SheetName, String.Empty)), _
                                     New XAttribute("RowCount", sheet.RowCount), New XAttribute("ColumnCount", sheet.ColumnCount), _
                                     New XAttribute("RowHeaderVisible", sheet.RowHeader.Visible), _
                                     New XAttribute("RowHeaderWidth", sheet.RowHeader.Columns(0).Width), _
                                     New XAttribute("ColumnHeaderRowCount", sheet.ColumnHeader.RowCount))
            For r As Integer = 0 To sheet.ColumnHeader.RowCount - 1
                root.Add(New XElement("HeaderRow", New XAttribute("Index", r), New XAttribute("Height", sheet.ColumnHeader.Rows(r).Height)))
            Next
            For c As Integer = 0 To sheet.ColumnCount - 1
                root.Add(New XElement("Column", New XAttribute("Index", c), New XAttribute("Width", sheet.Columns(c).Width)))
            Next
            For r As Integer = 0 To sheet.RowCount - 1
                root.Add(New XElement("Row", New XAttribute("Index", r), New XAttribute("Height", sheet.Rows(r).Height)))
            Next
            For Each kv As KeyValuePair(Of Point, Cell) In sheet.Cells.Stored
                Dim cell As Cell = kv.Value
                If cell.Value Is Nothing AndAlso cell.BackColor.IsEmpty Then Continue For
                Dim element As New XElement("Cell", New XAttribute("Row", kv.Key.Y), New XAttribute("Column", kv.Key.X))
                If cell.Value IsNot Nothing Then
                    element.Add(New XAttribute("Type", cell.Value.GetType().FullName), _
                                New XAttribute("Value", Convert.ToString(cell.Value, CultureInfo.InvariantCulture)))
                End If
                If Not cell.BackColor.IsEmpty Then
                    element.Add(New XAttribute("BackColor", If(cell.BackColor.IsKnownColor, cell.BackColor.Name, "#" & cell.BackColor.ToArgb().ToString("X8"))))
                End If
                root.Add(element)
            Next
            Using stream As IO.Stream = IO.File.Create(fileName)
                root.Save(stream)
            End Using
        End Sub

        ''' <summary>Reads a file that Save wrote into a new sheet, which becomes the active one.</summary>
        Public Sub Open(ByVal fileName As String)
            Dim root As XElement
            Using stream As IO.Stream = IO.File.OpenRead(fileName)
                root = XElement.Load(stream)
            End Using
            Dim sheet As New SheetView With {.SheetName = root.@Name, _
                                             .RowCount = CInt(root.@RowCount), .ColumnCount = CInt(root.@ColumnCount)}
            sheet.RowHeader.Visible = XmlConvert.ToBoolean(root.@RowHeaderVisible)
            sheet.RowHeader.Columns(0).Width = XmlConvert.ToSingle(root.@RowHeaderWidth)
            sheet.ColumnHeader.RowCount = CInt(root.@ColumnHeaderRowCount)
            For Each element As XElement In root.<HeaderRow>
                sheet.ColumnHeader.Rows(CInt(element.@Index)).Height = XmlConvert.ToSingle(element.@Height)
            Next
            For Each element As XElement In root.<Column>
                sheet.Columns(CInt(element.@Index)).Width = XmlConvert.ToSingle(element.@Width)
            Next
            For Each element As XElement In root.<Row>
                sheet.Rows(CInt(element.@Index)).Height = XmlConvert.ToSingle(element.@Height)
            Next
            For Each element As XElement In root.<Cell>
                Dim cell As Cell = sheet.Cells(CInt(element.@Row), CInt(element.@Column))
                If element.@Type IsNot Nothing Then
                    cell.Value = Convert.ChangeType(element.@Value, Type.GetType(element.@Type), CultureInfo.InvariantCulture)
                End If
                Dim back As String = element.@BackColor
                If back IsNot Nothing Then
                    cell.BackColor = If(back.StartsWith("#"), Color.FromArgb(Convert.ToInt32(back.Substring(1), 16)), Color.FromName(back))
                End If
            Next
            ' Replaces only the first sheet and leaves any others in place, whereas the real Open
            ' replaces the spread's contents with those of the file.
            If Sheets.Count = 0 Then Sheets.Add(sheet) Else Sheets(0) = sheet
        End Sub

#End Region

    End Class

End Namespace
