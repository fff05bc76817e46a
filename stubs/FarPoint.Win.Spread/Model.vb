' Stand-in for FarPoint Spread for Windows Forms (not the real product): the sheet model that
' the forms fill, read, save and reopen. FpSpread.vb shows it through a DataGridView.
Imports FarPoint.Win.Spread.CellType

Namespace FarPoint.Win

    ''' <summary>
    ''' Only three side styles are defined here, while the library's ComplexBorderSideStyle has
    ''' more, such as ThinLine and MediumLine, so code that names those styles does not compile
    ''' against this stub.
    ''' </summary>
    Public Enum ComplexBorderSideStyle
        None
        Hair
        Dotted
    End Enum

    Public Class ComplexBorderSide
        Public ReadOnly Property Style As ComplexBorderSideStyle
        Public Sub New(ByVal style As ComplexBorderSideStyle)
            _Style = style
        End Sub
    End Class

    Public Class ComplexBorder
        Public ReadOnly Property Sides As ComplexBorderSide()
        Public Sub New(ByVal left As ComplexBorderSide, ByVal top As ComplexBorderSide, _
                       ByVal right As ComplexBorderSide, ByVal bottom As ComplexBorderSide)
            _Sides = {left, top, right, bottom}
        End Sub
    End Class

End Namespace

Namespace FarPoint.Win.Spread.Model

    Public Enum SelectionUnit
        Cell
        Row
    End Enum

    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum

    ''' <summary>A block of cells; -1 in Row or Column stands for whole columns or whole rows.</summary>
    Public Class CellRange
        Public Property Row As Integer
        Public Property Column As Integer
        Public Property RowCount As Integer
        Public Property ColumnCount As Integer
        Public Sub New(ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer)
            Me.Row = row
            Me.Column = column
            Me.RowCount = rowCount
            Me.ColumnCount = columnCount
        End Sub
    End Class

End Namespace

Namespace FarPoint.Win.Spread

    Public Enum SelectionStyles
        None
        Both
    End Enum

    ''' <summary>
    ''' Only Normal and ReadOnly exist in this stub, while Spread's OperationMode also offers
    ''' RowMode, SingleSelect, MultiSelect and ExtendedSelect.
    ''' </summary>
    Public Enum OperationMode
        Normal
        [ReadOnly]
    End Enum

    Public Enum CellHorizontalAlignment
        General
        Left
        Center
        Right
    End Enum

    Public Enum CellVerticalAlignment
        General
        Top
        Center
        Bottom
    End Enum

    ''' <summary>What a change asks of the view: a repaint, new sizes, or a new set of cells.</summary>
    Friend Enum Change
        Value
        Layout
        [Structure]
    End Enum

    Public Class Cell
        Private ReadOnly notify As Action(Of Change)
        Private _value As Object
        Private _backColor As Color = Color.Empty
        Private _cellType As BaseCellType
        Private _rowSpan As Integer = 1
        Private _columnSpan As Integer = 1

        Friend Sub New(ByVal notify As Action(Of Change))
            Me.notify = notify
        End Sub

        Public Property Value As Object
            Get
                Return _value
            End Get
            Set(ByVal v As Object)
                _value = v
                notify(Change.Value)
            End Set
        End Property

        ''' <summary>The value as its cell type shows it; setting it stores the matching value.</summary>
        Public Property Text As String
            Get
                Return If(_cellType Is Nothing, Convert.ToString(_value), _cellType.Format(_value))
            End Get
            Set(ByVal v As String)
                Value = If(_cellType Is Nothing, v, _cellType.Parse(v))
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(ByVal v As Color)
                _backColor = v
                notify(Change.Value)
            End Set
        End Property

        Public Property CellType As BaseCellType
            Get
                Return _cellType
            End Get
            Set(ByVal v As BaseCellType)
                _cellType = v
                notify(Change.Structure)
            End Set
        End Property

        Public Property RowSpan As Integer
            Get
                Return _rowSpan
            End Get
            Set(ByVal v As Integer)
                _rowSpan = v
                notify(Change.Layout)
            End Set
        End Property

        Public Property ColumnSpan As Integer
            Get
                Return _columnSpan
            End Get
            Set(ByVal v As Integer)
                _columnSpan = v
                notify(Change.Layout)
            End Set
        End Property

        ''' <summary>
        ''' Unlike Value, BackColor, CellType and the spans above, these are plain stored values
        ''' that call no notify, so changing a cell's font or alignment sends no change to the owner
        ''' in this stub, whereas Spread redraws the cell when they change.
        ''' </summary>
        Public Property Font As Font
        Public Property Locked As Boolean
        Public Property CanFocus As Boolean = True
        Public Property TabStop As Boolean = True
        Public Property ImeMode As ImeMode
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
    End Class

    Public Class Cells
        Private ReadOnly notify As Action(Of Change)
        Friend ReadOnly Stored As New Dictionary(Of Point, Cell)

        Friend Sub New(ByVal notify As Action(Of Change))
            Me.notify = notify
        End Sub

        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer) As Cell
            Get
                Dim cell As Cell = Find(row, column)
                If cell Is Nothing Then
                    cell = New Cell(notify)
                    Stored(New Point(column, row)) = cell
                End If
                Return cell
            End Get
        End Property

        Friend Function Find(ByVal row As Integer, ByVal column As Integer) As Cell
            Dim cell As Cell = Nothing
            Stored.TryGetValue(New Point(column, row), cell)
            Return cell
        End Function

        ''' <summary>The cell whose span covers (row, column), that cell itself included.</summary>
        Friend Function Anchor(ByVal row As Integer, ByVal column As Integer) As Point?
            For Each kv As KeyValuePair(Of Point, Cell) In Stored
                If kv.Key.Y <= row AndAlso row < kv.Key.Y + kv.Value.RowSpan AndAlso _
                   kv.Key.X <= column AndAlso column < kv.Key.X + kv.Value.ColumnSpan Then Return kv.Key
            Next
            Return Nothing
        End Function
    End Class

    Public Class Row
        Private ReadOnly notify As Action(Of Change)
        Private _height As Single = 20

        Friend Sub New(ByVal notify As Action(Of Change))
            Me.notify = notify
        End Sub

        Public Property Height As Single
            Get
                Return _height
            End Get
            Set(ByVal v As Single)
                _height = v
                notify(Change.Layout)
            End Set
        End Property

        Public Property Resizable As Boolean = True
        Public Property Border As ComplexBorder
    End Class

    Public Class Column
        Private ReadOnly notify As Action(Of Change)
        Private _width As Single = 64
        Private _visible As Boolean = True

        Friend Sub New(ByVal notify As Action(Of Change))
            Me.notify = notify
        End Sub

        Public Property Width As Single
            Get
                Return _width
            End Get
            Set(ByVal v As Single)
                _width = v
                notify(Change.Layout)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal v As Boolean)
                _visible = v
                notify(Change.Layout)
            End Set
        End Property

        Public Property Resizable As Boolean = True
        ''' <summary>
        ''' Font and HorizontalAlignment on a column are stored without calling notify, so setting
        ''' them sends no change to the owner in this stub, whereas Spread redraws the column's
        ''' cells when they change.
        ''' </summary>
        Public Property Font As Font
        Public Property HorizontalAlignment As CellHorizontalAlignment
    End Class

    ''' <summary>Rows or columns by index, made when first asked for; Default is the template.</summary>
    Public Class BandCollection(Of T)
        Private ReadOnly create As Func(Of T)
        Private ReadOnly items As New Dictionary(Of Integer, T)

        Friend Sub New(ByVal create As Func(Of T))
            Me.create = create
            _Default = create()
        End Sub

        Public ReadOnly Property [Default] As T

        Default Public ReadOnly Property Item(ByVal index As Integer) As T
            Get
                If Not items.ContainsKey(index) Then items(index) = create()
                Return items(index)
            End Get
        End Property

        Public Function [Get](ByVal index As Integer) As T
            Return Item(index)
        End Function
    End Class

    Public Class StyleInfo
        Public Property Renderer As IRenderer
    End Class

    ''' <summary>The column header, row header or column footer of a sheet.</summary>
    Public Class SheetHeader
        Private ReadOnly notify As Action(Of Change)
        Private _rowCount As Integer = 1
        Private _visible As Boolean = True

        Friend Sub New(ByVal notify As Action(Of Change), ByVal columns As BandCollection(Of Column), ByVal rows As BandCollection(Of Row))
            Me.notify = notify
            _Cells = New Cells(Sub(kind) notify(Change.Layout))
            _Columns = If(columns, New BandCollection(Of Column)(Function() New Column(notify)))
            _Rows = If(rows, New BandCollection(Of Row)(Function() New Row(notify)))
        End Sub

        Public ReadOnly Property Cells As Cells
        Public ReadOnly Property Columns As BandCollection(Of Column)
        Public ReadOnly Property Rows As BandCollection(Of Row)
        Public ReadOnly Property DefaultStyle As New StyleInfo

        Public Property RowCount As Integer
            Get
                Return _rowCount
            End Get
            Set(ByVal v As Integer)
                _rowCount = v
                notify(Change.Layout)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal v As Boolean)
                _visible = v
                notify(Change.Layout)
            End Set
        End Property
    End Class

    Public Class SheetView
        Implements System.ComponentModel.ISupportInitialize

        Friend Owner As FpSpread
        Private _rowCount As Integer
        Private _columnCount As Integer
        Private _activeRow As Integer
        Private _activeColumn As Integer

        Public Sub New()
            Reset()
        End Sub

        Public Property SheetName As String
        Public Property ReferenceStyle As Model.ReferenceStyle
        Public Property ShowRowSelector As Boolean
        Public Property SelectionStyle As SelectionStyles
        Public Property SelectionUnit As Model.SelectionUnit
        Public Property OperationMode As OperationMode
        Public Property SelectionBackColor As Color
        Public ReadOnly Property Cells As Cells
        Public ReadOnly Property Rows As BandCollection(Of Row)
        Public ReadOnly Property Columns As BandCollection(Of Column)
        Public ReadOnly Property ColumnHeader As SheetHeader
        Public ReadOnly Property RowHeader As SheetHeader
        Public ReadOnly Property ColumnFooter As SheetHeader

        ''' <summary>Empties the sheet: no cells, no sizes, default headers.</summary>
        Public Sub Reset()
            _Cells = New Cells(AddressOf Notify)
            _Rows = New BandCollection(Of Row)(Function() New Row(AddressOf Notify))
            _Columns = New BandCollection(Of Column)(Function() New Column(AddressOf Notify))
            _ColumnHeader = New SheetHeader(AddressOf Notify, _Columns, Nothing)
            _RowHeader = New SheetHeader(AddressOf Notify, Nothing, _Rows)
            _RowHeader.Columns(0).Width = 40
            _ColumnFooter = New SheetHeader(AddressOf Notify, _Columns, Nothing)
            Notify(Change.Structure)
        End Sub

        Public Property RowCount As Integer
            Get
                Return _rowCount
            End Get
            Set(ByVal v As Integer)
                _rowCount = v
                Notify(Change.Structure)
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return _columnCount
            End Get
            Set(ByVal v As Integer)
                _columnCount = v
                Notify(Change.Structure)
            End Set
        End Property

        Public Property ActiveRowIndex As Integer
            Get
                Return _activeRow
            End Get
            Set(ByVal v As Integer)
                _activeRow = v
                If Owner IsNot Nothing Then Owner.ShowActiveCell()
            End Set
        End Property

        Public Property ActiveColumnIndex As Integer
            Get
                Return _activeColumn
            End Get
            Set(ByVal v As Integer)
                _activeColumn = v
                If Owner IsNot Nothing Then Owner.ShowActiveCell()
            End Set
        End Property

        Public ReadOnly Property ActiveCell As Cell
            Get
                Return Cells(_activeRow, _activeColumn)
            End Get
        End Property

        ''' <summary>The user's selected block, or Nothing when only the active cell is selected.</summary>
        Public Function GetSelection(ByVal index As Integer) As Model.CellRange
            Return If(Owner Is Nothing OrElse index <> 0, Nothing, Owner.Selection())
        End Function

        Friend Sub SetActive(ByVal row As Integer, ByVal column As Integer)
            _activeRow = row
            _activeColumn = column
        End Sub

        Friend Sub Notify(ByVal kind As Change)
            If Owner IsNot Nothing Then Owner.SheetChanged(kind)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
