' Stand-in for the Hos.CnDraw report engine (not the real product). It reads a report template
' (an XML file of layers and positioned objects, see src/Coreports), lets the program fill the
' objects, and PrintOut writes the form as a PDF through PDFsharp with the IPA Gothic font.
Imports System.IO
Imports System.Linq
Imports System.Xml
Imports System.Xml.Linq
Imports Hos.CnDraw.Constants
Imports Hos.CnDraw.Document
Imports Hos.CnDraw.Object
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf

Namespace Hos.CnDraw.Constants
    Public Enum ConFileType
        TYPE_PDFDOCUMENT
    End Enum
End Namespace

Namespace Hos.CnDraw.Document
    Public Class CnPdfDocument
        Public Property Compress As Boolean
    End Class
End Namespace

Namespace Hos.CnDraw.Object

    Public Class CnObject
        Public Property BackColor As Color = Color.Empty
        Friend Bounds As XRect
        Friend FontSize As Double
        Friend Border As Boolean

        Friend Overridable Sub Clear()
            BackColor = Color.Empty
        End Sub

        Friend Overridable Sub Draw(ByVal gfx As XGraphics)
            If Not BackColor.IsEmpty Then gfx.DrawRectangle(New XSolidBrush(XColor.FromArgb(BackColor.ToArgb())), Bounds)
            If Border Then gfx.DrawRectangle(XPens.Black, Bounds)
        End Sub

        ''' <summary>Writes text into a box, breaking lines at line feeds and where the box ends;
        ''' what passes the box's lower edge is cut off.</summary>
        Friend Sub DrawText(ByVal gfx As XGraphics, ByVal text As String, ByVal box As XRect)
            If String.IsNullOrEmpty(text) Then Return
            Dim font As New XFont(CnDraw.FontName, FontSize)
            Dim y As Double = box.Y + 1
            Dim state As XGraphicsState = gfx.Save()
            gfx.IntersectClip(box)
            For Each paragraph As String In text.Replace(vbCrLf, vbLf).Split(ControlChars.Lf)
                Dim line As String = String.Empty
                For Each ch As Char In paragraph
                    If line <> String.Empty AndAlso gfx.MeasureString(line & ch, font).Width > box.Width - 2 Then
                        If y < box.Bottom Then gfx.DrawString(line, font, XBrushes.Black, box.X + 1, y, XStringFormats.TopLeft)
                        y += font.Height
                        line = String.Empty
                    End If
                    line &= ch
                Next
                If y < box.Bottom Then gfx.DrawString(line, font, XBrushes.Black, box.X + 1, y, XStringFormats.TopLeft)
                y += font.Height
            Next
            gfx.Restore(state)
        End Sub
    End Class

    Public Class CnText
        Inherits CnObject
        Public Property Text As String = String.Empty

        Friend Overrides Sub Clear()
            MyBase.Clear()
            Text = String.Empty
        End Sub

        Friend Overrides Sub Draw(ByVal gfx As XGraphics)
            MyBase.Draw(gfx)
            DrawText(gfx, Text, Bounds)
        End Sub
    End Class

    ''' <summary>A table of Rows by Columns cells over the object's box, the columns equal or as
    ''' wide as the template's ColumnWidths give.</summary>
    Public Class CnListField
        Inherits CnObject
        Friend Rows As Integer = 1
        Friend Columns As Integer = 1
        Friend ColumnWidths As Double()
        Private ReadOnly texts As New Dictionary(Of Point, String)

        Public Sub ListText(ByVal col As Integer, ByVal row As Integer, ByVal text As String)
            If row >= Rows OrElse col >= Columns Then Throw New ArgumentOutOfRangeException("row")
            texts(New Point(col, row)) = text
        End Sub

        Friend Overrides Sub Clear()
            MyBase.Clear()
            texts.Clear()
        End Sub

        Friend Overrides Sub Draw(ByVal gfx As XGraphics)
            MyBase.Draw(gfx)
            Dim h As Double = Bounds.Height / Rows
            For r As Integer = 0 To Rows - 1
                Dim x As Double = Bounds.X
                For c As Integer = 0 To Columns - 1
                    Dim w As Double = If(ColumnWidths Is Nothing, Bounds.Width / Columns, ColumnWidths(c))
                    Dim cell As New XRect(x, Bounds.Y + r * h, w, h)
                    x += w
                    If Border Then gfx.DrawRectangle(XPens.Black, cell)
                    Dim text As String = Nothing
                    If texts.TryGetValue(New Point(c, r), text) Then DrawText(gfx, text, cell)
                Next
            Next
        End Sub
    End Class

End Namespace

Namespace Hos.CnDraw

    Public Class CnCollection(Of T)
        Public ReadOnly Property Items As New Dictionary(Of String, T)
    End Class

    Public Class CnLayer
        Public Property VisibleAtPrint As Boolean = True
        Friend ReadOnly Objects As New List(Of CnObject)

        Public Sub ClearAllFields()
            For Each item As CnObject In Objects
                item.Clear()
            Next
        End Sub
    End Class

    Public Class CnPrinter
        Friend PageSize As XSize

        Public Sub SetFormSize(ByVal form As CnForm)
            PageSize = form.Size
        End Sub
    End Class

    Public Class CnFileOutJob
        Public ReadOnly Property Document As New CnPdfDocument
        Public ReadOnly Property CnPrinter As New CnPrinter
        Friend ReadOnly FileName As String

        Public Sub New(ByVal fileType As ConFileType, ByVal fileName As String)
            Me.FileName = fileName
        End Sub
    End Class

    ''' <summary>A template opened by CnDraw.OpenForm: its layers in drawing order and its named objects.</summary>
    Public Class CnForm
        Public ReadOnly Property CnLayers As New CnCollection(Of CnLayer)
        Public ReadOnly Property CnObjects As New CnCollection(Of CnObject)
        Friend Title As String
        Friend Size As XSize
        Private ReadOnly engine As CnDraw

        Friend Sub New(ByVal engine As CnDraw, ByVal root As XElement)
            Me.engine = engine
            Title = root.@Title
            Size = New XSize(XmlConvert.ToDouble(root.@Width), XmlConvert.ToDouble(root.@Height))
            For Each layerElement As XElement In root.<Layer>
                Dim layer As New CnLayer
                CnLayers.Items(layerElement.@Name) = layer
                For Each element As XElement In layerElement.Elements()
                    Select Case element.Name.LocalName
                        Case "Text"
                            Add(layer, element, element.@Name, New CnText With {.Text = element.Value})
                        Case "List"
                            Add(layer, element, element.@Name, New CnListField With {.Rows = CInt(element.@Rows), .Columns = CInt(element.@Columns), _
                                .ColumnWidths = element.@ColumnWidths?.Split(","c).Select(AddressOf XmlConvert.ToDouble).ToArray()})
                        Case "Grid"
                            ' A grid of text objects named Prefix, column, then row in two digits.
                            For r As Integer = 0 To CInt(element.@Rows) - 1
                                For c As Integer = 0 To CInt(element.@Columns) - 1
                                    Dim cell As New CnText
                                    Add(layer, element, element.@Prefix & c.ToString("#0") & r.ToString("#00"), cell)
                                    cell.Bounds = New XRect(cell.Bounds.X + c * cell.Bounds.Width, cell.Bounds.Y + r * cell.Bounds.Height, _
                                                            cell.Bounds.Width, cell.Bounds.Height)
                                Next
                            Next
                    End Select
                Next
            Next
        End Sub

        Private Sub Add(ByVal layer As CnLayer, ByVal element As XElement, ByVal name As String, ByVal item As CnObject)
            item.Bounds = New XRect(XmlConvert.ToDouble(element.@X), XmlConvert.ToDouble(element.@Y), _
                                    XmlConvert.ToDouble(element.@Width), XmlConvert.ToDouble(element.@Height))
            item.FontSize = If(element.@Size Is Nothing, 9, XmlConvert.ToDouble(element.@Size))
            item.Border = element.@Border = "1"
            layer.Objects.Add(item)
            If name IsNot Nothing Then CnObjects.Items(name) = item
        End Sub

        ''' <summary>Writes the form, title and printable layers, to the active job's PDF file.</summary>
        Public Sub PrintOut()
            Dim job As CnFileOutJob = engine.ActiveJobs(0)
            Using pdf As New PdfDocument
                pdf.Options.CompressContentStreams = job.Document.Compress
                pdf.Info.Title = Title
                Dim page As PdfPage = pdf.AddPage()
                Dim pageSize As XSize = If(job.CnPrinter.PageSize.IsEmpty, Size, job.CnPrinter.PageSize)
                page.Width = XUnit.FromPoint(pageSize.Width)
                page.Height = XUnit.FromPoint(pageSize.Height)
                Using gfx As XGraphics = XGraphics.FromPdfPage(page)
                    gfx.DrawString(Title, New XFont(CnDraw.FontName, 14), XBrushes.Black, _
                                   New XRect(0, 10, pageSize.Width, 20), XStringFormats.Center)
                    For Each layer As CnLayer In CnLayers.Items.Values
                        If Not layer.VisibleAtPrint Then Continue For
                        For Each item As CnObject In layer.Objects
                            item.Draw(gfx)
                        Next
                    Next
                End Using
                pdf.Save(engine.DocumentPath & job.FileName)
            End Using
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public Class CnDraw
        Implements IDisposable

        Friend Const FontName As String = "IPAGothic"
        Public Property FormPath As String
        Public Property DocumentPath As String
        Public ReadOnly Property ActiveJobs As New List(Of CnFileOutJob)

        Public Sub Initialize()
            If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New IpaFontResolver
        End Sub

        Public Function OpenForm(ByVal formName As String) As CnForm
            Using stream As Stream = File.OpenRead(FormPath & formName)
                Return New CnForm(Me, XElement.Load(stream))
            End Using
        End Function

        Public Sub StartJob(ByVal job As CnFileOutJob)
            ActiveJobs.Add(job)
        End Sub

        Public Sub EndJob()
            ActiveJobs.Clear()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ActiveJobs.Clear()
        End Sub
    End Class

    ''' <summary>Every face is IPA Gothic, the font Debian's fonts-ipafont-gothic installs.</summary>
    Friend Class IpaFontResolver
        Implements IFontResolver

        Private Const FontFile As String = "/usr/share/fonts/opentype/ipafont-gothic/ipag.ttf"

        Public Function ResolveTypeface(ByVal familyName As String, ByVal bold As Boolean, ByVal italic As Boolean) As FontResolverInfo _
            Implements IFontResolver.ResolveTypeface
            Return New FontResolverInfo(CnDraw.FontName)
        End Function

        Public Function GetFont(ByVal faceName As String) As Byte() Implements IFontResolver.GetFont
            Return File.ReadAllBytes(FontFile)
        End Function
    End Class

End Namespace
