' Stand-in for FarPoint Spread for Windows Forms (not the real product): cell types, which turn
' a cell's value into the text it shows and back, and the header renderers.
Namespace FarPoint.Win.Spread

    Public Class Appearance
        Public Property ContainsSelection As Boolean
        Friend Property Font As Font
    End Class

End Namespace

Namespace FarPoint.Win.Spread.CellType

    Public MustInherit Class BaseCellType
        Friend Overridable Function Format(ByVal value As Object) As String
            Return Convert.ToString(value)
        End Function

        Friend Overridable Function Parse(ByVal text As String) As Object
            Return text
        End Function
    End Class

    Public Class TextCellType
        Inherits BaseCellType
        Public Property [ReadOnly] As Boolean
        Public Property MaxLength As Integer = 255
        Public Property Multiline As Boolean
        Public Property WordWrap As Boolean
    End Class

    Public Class CheckBoxCellType
        Inherits BaseCellType

        Friend Overrides Function Format(ByVal value As Object) As String
            Dim b As Boolean
            Return If(Boolean.TryParse(Convert.ToString(value), b), b.ToString(), String.Empty)
        End Function

        Friend Overrides Function Parse(ByVal text As String) As Object
            Dim b As Boolean
            Return If(Boolean.TryParse(text, b), CObj(b), Nothing)
        End Function
    End Class

    Public Enum EditorValue
        [String]
        Index
        ItemData
    End Enum

    ''' <summary>With EditorValue.ItemData the cell keeps the ItemData entry and shows its Items entry.</summary>
    Public Class ComboBoxCellType
        Inherits BaseCellType
        Public Property Items As String() = {}
        Public Property ItemData As String()
        Public Property Editable As Boolean
        Public Property EditorValue As EditorValue
        Public Property MaxDrop As Integer

        Private Function Lookup(ByVal from As String(), ByVal [to] As String(), ByVal key As String) As String
            If EditorValue <> CellType.EditorValue.ItemData OrElse ItemData Is Nothing Then Return key
            Dim index As Integer = Array.IndexOf(from, key)
            Return If(index >= 0 AndAlso index < [to].Length, [to](index), key)
        End Function

        Friend Overrides Function Format(ByVal value As Object) As String
            Return Lookup(ItemData, Items, Convert.ToString(value))
        End Function

        Friend Overrides Function Parse(ByVal text As String) As Object
            Return Lookup(Items, ItemData, text)
        End Function
    End Class

    Public Interface IRenderer
        Sub PaintCell(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As Appearance, ByVal value As Object, _
                      ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)
    End Interface

    Public Class EnhancedColumnHeaderRenderer
        Implements IRenderer

        Public Overridable Sub PaintCell(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As Appearance, ByVal value As Object, _
                                         ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single) Implements IRenderer.PaintCell
            HeaderPainter.Paint(g, r, appearance, value)
        End Sub
    End Class

    Public Class EnhancedRowHeaderRenderer
        Implements IRenderer

        Public Overridable Sub PaintCell(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As Appearance, ByVal value As Object, _
                                         ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single) Implements IRenderer.PaintCell
            HeaderPainter.Paint(g, r, appearance, value)
        End Sub
    End Class

    ''' <summary>Draws a header cell raised, or highlighted when it holds part of the selection.</summary>
    Friend Module HeaderPainter
        Sub Paint(ByVal g As Graphics, ByVal r As Rectangle, ByVal appearance As Appearance, ByVal value As Object)
            Using back As New SolidBrush(If(appearance.ContainsSelection, Color.Orange, SystemColors.Control))
                g.FillRectangle(back, r)
            End Using
            ControlPaint.DrawBorder3D(g, r, Border3DStyle.RaisedInner)
            Using format As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                g.DrawString(Convert.ToString(value), appearance.Font, SystemBrushes.ControlText, r, format)
            End Using
        End Sub
    End Module

End Namespace
