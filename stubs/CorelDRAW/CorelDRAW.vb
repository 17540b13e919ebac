' Stand-in for CorelDRAW, the drawing host program, which cannot run here. CreateObject finds these
' classes by their ProgId beside App.exe. All Application objects share one state, as they would
' reach one running CorelDRAW. Coordinates are in document units (cm), y upwards. Each
' ActiveWindow.ActiveView.ToFitPage (or FullScreen = True) writes the active document as <Document.Name>.svg ("Graphic1.svg",
' "Graphic2.svg", … in the order the documents were created) into the folder named by the environment
' variable CORELDRAW_STANDIN_OUT, or else the working folder. The classes sit in CorelDRAW.StandIn, so
' that App's import of CorelDRAW (for the two enums) hides no Application or Color of the framework.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Public Enum cdrUnit
    cdrCentimeter = 4
End Enum
Public Enum cdrWindowState
    cdrWindowMaximized = 3
End Enum

Namespace StandIn
    <ProgId("CorelDraw.Application.12")>
    Public Class Application
        ''' <summary>
        ''' Assigning Unit or Visible here only stores the value, and Unit is never read, so
        ''' coordinates are taken as centimetres whatever unit is set; CorelDRAW converts
        ''' coordinates by the chosen unit and shows or hides its window.
        ''' </summary>
        Public Shared Visible As Boolean, Unit As Object, AppWindow As New Window, ActiveWindow As Window = AppWindow, ActiveDocument As Document
        Friend Shared Sel As New List(Of Shape), Documents As Integer
        Function CreateDocument() As Document
            Documents += 1
            ActiveDocument = New Document With {.Name = "Graphic" & Documents}
            Sel = New List(Of Shape)
            Return ActiveDocument
        End Function
        Function ActivePage() As Page
            Return ActiveDocument.ActivePage
        End Function
        Function ActiveLayer() As Layer
            Return ActiveDocument.ActiveLayer
        End Function
        Function ActiveSelection() As ShapeRange
            Return ShapeRange.Of(Sel)
        End Function
        Function ActiveSelectionRange() As ShapeRange
            Return ShapeRange.Of(Sel)
        End Function
        Function CreateSnapPoint(x#, y#) As SnapPoint
            Return New SnapPoint With {.PositionX = x, .PositionY = y}
        End Function
        Function CreateCMYKColor(c%, m%, y%, k%) As Color
            CreateCMYKColor = New Color
            CreateCMYKColor.CMYKAssign(c, m, y, k)
        End Function
        ''' <summary>
        ''' Every index gives a new, empty ArrowHead or OutlineStyle, and nothing draws them; in
        ''' CorelDRAW the index picks one of the installed arrowheads or outline styles.
        ''' </summary>
        Function ArrowHeads(i%) As ArrowHead
            Return New ArrowHead
        End Function
        Function OutlineStyles(i%) As OutlineStyle
            Return New OutlineStyle
        End Function
    End Class
    <ProgId("CorelDraw.Application.13")>
    Public Class Application13 : Inherits Application : End Class
    <ProgId("CorelDraw.Application.14")>
    Public Class Application14 : Inherits Application : End Class

    ''' <summary>AppWindow, ActiveWindow and its ActiveView in one.</summary>
    Public Class Window
        ''' <summary>
        ''' WindowState is only stored in this stub, whereas CorelDRAW resizes its window when it is
        ''' set.
        ''' </summary>
        Public WindowState As Object
        Private F As Boolean
        ''' <summary>Full screen shows the drawing too: it is written as by ToFitPage.</summary>
        Property FullScreen As Boolean
            Get
                Return F
            End Get
            Set(v As Boolean)
                F = v
                If v Then ToFitPage()
            End Set
        End Property
        Function ActiveView() As Window
            Return Me
        End Function
        Sub ToFitPage()
            Application.ActiveDocument.Save()
        End Sub
    End Class

    ''' <summary>Pages, layers, shapes, subpaths, nodes: 1-based; a String finds the first of that Name.</summary>
    Public Class Coll(Of T As Class)
        Friend L As New List(Of T)
        Default Public ReadOnly Property Item(i) As T
            Get
                If Not TypeOf i Is String Then Return L(i - 1)
                Item = L.Find(Function(x) CObj(x).Name = i)
                If Item Is Nothing Then Throw New ArgumentException("CorelDRAW: nothing named " & i)
            End Get
        End Property
        Function Count() As Integer
            Return L.Count
        End Function
    End Class

    Public Class Document
        Public Name As String, Unit As Object, Pages As New Coll(Of Page), ActivePage As Page, ActiveLayer As Layer
        Friend W, H As Double
        Sub New()
            Pages.L.Add(New Page With {.Doc = Me})
            ActivePage = Pages(1)
        End Sub
        ''' <summary>The master page shows the layers of page 1.</summary>
        Function MasterPage() As Page
            Return Pages(1)
        End Function
        Function CreateCurve() As Curve
            Return New Curve
        End Function
        Sub CreateSelection(ParamArray a())
            Application.Sel = New List(Of Shape)
            For Each o In a
                For Each s In If(TypeOf o Is Shape, {o}, DirectCast(o, ShapeRange).L.ToArray)
                    s.Selected = True
                Next
            Next
        End Sub
        Friend Sub Save()
            Dim all = ShapeRange.Of(ActivePage.Layers.L.Where(Function(l) l.Visible).SelectMany(Function(l) l.Shapes.L.AsEnumerable.Reverse))
            Dim b = ShapeRange.Of(all.L.Where(Function(s) s.Layer.Name <> "Guides")).Box(), x0 = Math.Min(b(0), 0) - 1, y0 = Math.Min(b(1), 0) - 1, wd = Math.Max(b(2), W) + 1 - x0, ht = Math.Max(b(3), H) + 1 - y0
            Dim o As New StringBuilder(Inv($"<svg xmlns='http://www.w3.org/2000/svg' width='{wd}cm' height='{ht}cm' viewBox='{x0} {-y0 - ht} {wd} {ht}'>"))
            o.Append(Inv($"<rect y='{-H}' width='{W}' height='{H}' fill='none' stroke='#ccc' stroke-width='.05'/>"))
            For Each s In all.L
                s.Svg(o)
            Next
            File.WriteAllText(Path.Combine(If(Environment.GetEnvironmentVariable("CORELDRAW_STANDIN_OUT"), ""), Name & ".svg"), o.Append("</svg>").ToString)
        End Sub
    End Class

    Public Class Page
        Public Name As String, Layers As New Coll(Of Layer)
        Friend Doc As Document
        Function CreateLayer(Name$) As Layer
            CreateLayer = New Layer With {.Name = Name, .Page = Me}
            Layers.L.Add(CreateLayer)
            CreateLayer.Activate()
        End Function
        Sub SetSize(w#, h#)
            Doc.W = w : Doc.H = h
        End Sub
        ''' <summary>The layer of the guidelines: not printable, made on first use without becoming active.</summary>
        Function GuidesLayer() As Layer
            GuidesLayer = Layers.L.Find(Function(l) l.Name = "Guides")
            If GuidesLayer Is Nothing Then
                GuidesLayer = New Layer With {.Name = "Guides", .Page = Me, .Printable = False}
                Layers.L.Add(GuidesLayer)
            End If
        End Function
    End Class

    ''' <summary>Layers later in Page.Layers lie above; Shapes(1) is the front-most shape.</summary>
    <ProgId("CorelDRAW.Layer")>
    Public Class Layer
        Public Name As String, Editable As Boolean = True, Printable As Boolean = True, Visible As Boolean = True
        Public Shapes As New ShapeRange, SelectableShapes As ShapeRange = Shapes
        Friend Page As Page
        Sub Activate()
            Page.Doc.ActivePage = Page
            Page.Doc.ActiveLayer = Me
        End Sub
        Sub MoveAbove(l As Layer)
            Page.Layers.L.Remove(Me)
            Page.Layers.L.Insert(Page.Layers.L.IndexOf(l) + 1, Me)
        End Sub
        ''' <summary>A new shape goes in front and becomes the selection.</summary>
        Friend Function Add(s As Shape) As Shape
            s.Layer = Me
            Shapes.L.Insert(0, s)
            Application.Sel = New List(Of Shape) From {s}
            Return s
        End Function
        Function CreateLineSegment(x1#, y1#, x2#, y2#) As Shape
            Dim s As New Shape
            s.Curve.CreateSubPath(x1, y1).AppendLineSegment(x2, y2)
            Return Add(s)
        End Function
        ''' <summary>A guideline through the two points, drawn as that segment in blue.</summary>
        Function CreateGuide(x1#, y1#, x2#, y2#) As Shape
            CreateGuide = CreateLineSegment(x1, y1, x2, y2)
            CreateGuide.Outline.Color = New Color With {.CMYKCyan = 100}
        End Function
        ''' <summary>Corner roundness in percent of half the shorter side.</summary>
        Function CreateRectangle(l#, t#, r#, b#, Optional ul# = 0, Optional ur# = 0, Optional lr# = 0, Optional ll# = 0) As Shape
            Dim s As New Shape, m = Math.Min(Math.Abs(r - l), Math.Abs(t - b)) / 200
            Dim x0 = Math.Min(l, r), x1 = Math.Max(l, r), y0 = Math.Min(t, b), y1 = Math.Max(t, b)
            ul *= m : ur *= m : lr *= m : ll *= m
            With s.Curve.CreateSubPath(x0 + ll, y0)
                .AppendLineSegment(x1 - lr, y0) : .Arc(x1 - lr, y0 + lr, lr, lr, 270)
                .AppendLineSegment(x1, y1 - ur) : .Arc(x1 - ur, y1 - ur, ur, ur, 0)
                .AppendLineSegment(x0 + ul, y1) : .Arc(x0 + ul, y1 - ul, ul, ul, 90)
                .AppendLineSegment(x0, y0 + ll) : .Arc(x0 + ll, y0 + ll, ll, ll, 180)
                .Closed = True
            End With
            Return Add(s)
        End Function
        ''' <summary>Always the whole ellipse; a missing or zero second radius gives a circle.</summary>
        Function CreateEllipse2(x#, y#, r1#, Optional r2# = 0, Optional a1 As Object = 0, Optional a2 As Object = 0, Optional pie As Object = False) As Shape
            Dim s As New Shape
            r1 = Math.Abs(r1) : r2 = If(r2 = 0, r1, Math.Abs(r2))
            With s.Curve.CreateSubPath(x + r1, y)
                For a = 0 To 270 Step 90
                    .Arc(x, y, r1, r2, a)
                Next
                .Closed = True
            End With
            Return Add(s)
        End Function
        Function CreateArtisticText(x#, y#, Text$, Optional Font As Object = "", Optional Size# = 12) As Shape
            ' The Font argument is not kept in this stub, so the text is written with the SVG
            ' default font; CorelDRAW applies the named font.
            Dim s As New Shape With {.Text = Text, .Size = Size}
            s.Curve.CreateSubPath(x, y)
            Return Add(s)
        End Function
        ''' <summary>The dimension line at TextY (horizontal, Type 0) or TextX (vertical), labelled with its length.</summary>
        Function CreateLinearDimension(Type%, Point1 As SnapPoint, Point2 As SnapPoint, Optional TextCentered As Object = True, Optional TextX# = 0, Optional TextY# = 0, Optional Style As Object = 0,
                                       Optional Units As Object = 0, Optional Placement As Object = 0, Optional OutlineWidth As Object = 0, Optional Arrows As Object = Nothing, Optional OutlineColor As Color = Nothing, Optional TextFont As Object = "", Optional TextSize# = 12) As Shape
            ' Style, Units, Placement, OutlineWidth, Arrows and TextFont are ignored in this stub,
            ' and only OutlineColor and TextSize take effect; CorelDRAW applies each one given.
            Dim a = Point1, b = Point2, s = If(Type = 0, CreateLineSegment(a.PositionX, TextY, b.PositionX, TextY), CreateLineSegment(TextX, a.PositionY, TextX, b.PositionY))
            s.Text = Inv($"{Math.Round(s.SizeWidth + s.SizeHeight, 2)}")
            s.Size = TextSize
            If OutlineColor IsNot Nothing Then s.Outline.Color = OutlineColor
            Return s
        End Function
    End Class

    ''' <summary>Shapes (a selection, Layer.Shapes, a group's members) and their geometry.</summary>
    <ProgId("CorelDRAW.ShapeRange")>
    Public Class ShapeRange
        Inherits Coll(Of Shape)
        Friend Shared Function [Of](s As IEnumerable(Of Shape)) As ShapeRange
            [Of] = New ShapeRange
            [Of].L.AddRange(s)
        End Function
        Friend Overridable Function Paths() As IEnumerable(Of SubPath)
            Return L.SelectMany(Function(s) s.Paths)
        End Function
        Function All() As ShapeRange
            Return [Of](L)
        End Function
        ''' <summary>Left, bottom, right, top over every node and control point.</summary>
        Friend Function Box() As Double()
            Dim p = Paths.SelectMany(Function(s) s.Nodes.L).SelectMany(Function(n) n.P).ToArray, b(3) As Double
            For i = 0 To p.Length - 1 Step 2
                If i = 0 Then b = {p(0), p(1), p(0), p(1)}
                b(0) = Math.Min(b(0), p(i)) : b(1) = Math.Min(b(1), p(i + 1)) : b(2) = Math.Max(b(2), p(i)) : b(3) = Math.Max(b(3), p(i + 1))
            Next
            Return b
        End Function
        Function LeftX() As Double
            Return Box()(0)
        End Function
        Function TopY() As Double
            Return Box()(3)
        End Function
        Function SizeWidth() As Double
            Return Box()(2) - Box()(0)
        End Function
        Function SizeHeight() As Double
            Return Box()(3) - Box()(1)
        End Function
        Sub Move(dx#, dy#)
            Transform(1, 0, dx, dy)
        End Sub
        ''' <summary>About the centre of the bounding box, counter-clockwise in degrees.</summary>
        Sub Rotate(a#)
            Dim b = Box()
            RotateEx(a, (b(0) + b(2)) / 2, (b(1) + b(3)) / 2)
        End Sub
        Sub RotateEx(a#, x#, y#)
            Dim c = Math.Cos(a * Math.PI / 180), s = Math.Sin(a * Math.PI / 180)
            Transform(c, s, x - c * x + s * y, y - s * x - c * y)
        End Sub
        Private Sub Transform(c#, s#, dx#, dy#)
            For Each n In Paths.SelectMany(Function(p) p.Nodes.L)
                For i = 0 To n.P.Length - 1 Step 2
                    Dim x = n.P(i)
                    n.P(i) = c * x - s * n.P(i + 1) + dx
                    n.P(i + 1) = s * x + c * n.P(i + 1) + dy
                Next
            Next
        End Sub
        ''' <summary>The group takes the members off their layers and goes on the first one's.</summary>
        Function Group() As Shape
            Dim g As New Shape, ly = L(0).Layer
            g.L.AddRange(L)
            Delete()
            Return ly.Add(g)
        End Function
        ''' <summary>The combined curve keeps the first shape's name, outline and fill.</summary>
        Function Combine() As Shape
            Dim c As New Shape With {.Name = L(0).Name, .Outline = L(0).Outline, .Fill = L(0).Fill}, ly = L(0).Layer
            c.Curve.SubPaths.L.AddRange(Paths)
            Delete()
            Return ly.Add(c)
        End Function
        Overridable Sub Delete()
            For Each s In L
                s.Delete()
            Next
        End Sub
    End Class

    ''' <summary>A group's members are its items (Shapes).</summary>
    <ProgId("CorelDRAW.Shape")>
    Public Class Shape
        Inherits ShapeRange
        Public Name As String, Curve As New Curve, Outline As New Outline, Fill As New Fill
        Friend Layer As Layer, Text As String, Size As Double
        Function Shapes() As ShapeRange
            Return Me
        End Function
        Friend Overrides Function Paths() As IEnumerable(Of SubPath)
            Return Curve.SubPaths.L.Concat(MyBase.Paths)
        End Function
        Property Selected As Boolean
            Get
                Return Application.Sel.Contains(Me)
            End Get
            Set(v As Boolean)
                Application.Sel.Remove(Me)
                If v Then Application.Sel.Add(Me)
            End Set
        End Property
        Overrides Sub Delete()
            Layer.Shapes.L.Remove(Me)
            Application.Sel.Remove(Me)
        End Sub
        Sub OrderToFront()
            Layer.Shapes.L.Remove(Me)
            Layer.Shapes.L.Insert(0, Me)
        End Sub
        ''' <summary>A copy in place, with the name, in front.</summary>
        Function Duplicate() As Shape
            Return Layer.Add(Copy())
        End Function
        Private Function Copy() As Shape
            ' MemberwiseClone leaves the copy sharing the original's Fill object, so a fill set on
            ' either one shows on both; in CorelDRAW a duplicate's fill belongs to it alone.
            Copy = MemberwiseClone()
            Copy.L = L.ConvertAll(Function(s) s.Copy)
            Copy.Curve = New Curve
            Copy.Curve.CopyAssign(Curve)
            Copy.Outline = New Outline With {.Width = Outline.Width, .Color = New Color}
            Copy.Outline.Color.CMYKAssign(Outline.Color.CMYKCyan, Outline.Color.CMYKMagenta, Outline.Color.CMYKYellow, Outline.Color.CMYKBlack)
        End Function
        ''' <summary>The outlines are joined into one curve, not merged: the stand-in does no path arithmetic.</summary>
        Function Weld(t As Shape, Optional leaveSource As Object = False, Optional leaveTarget As Object = False) As Shape
            Return [Of]({Duplicate(), t.Duplicate()}).Combine()
        End Function
        Friend Sub Svg(o As StringBuilder)
            For Each s In L
                s.Svg(o)
            Next
            Dim d As New StringBuilder
            For Each p In Curve.SubPaths.L
                For Each n In p.Nodes.L
                    d.Append(If(n Is p.Nodes.L(0), "M", If(n.P.Length > 2, "C", "L")))
                    For i = 0 To n.P.Length - 1 Step 2
                        d.Append(Inv($"{n.P(i)},{-n.P(i + 1)} "))
                    Next
                Next
                If p.Closed Then d.Append("Z")
            Next
            If d.Length > 0 Then o.Append(Inv($"<path d='{d}' fill='{If(Fill.Color Is Nothing, "none", Fill.Color.Rgb)}' fill-rule='evenodd' stroke='{If(Outline.Width > 0, Outline.Color.Rgb, "none")}' stroke-width='{Outline.Width}'/>"))
            If Text IsNot Nothing Then o.Append(Inv($"<text transform='translate({LeftX() + SizeWidth() / 2},{-TopY() + SizeHeight() / 2}) scale(.01)' font-size='{Size * 2.54 / 0.72}'>{Security.SecurityElement.Escape(Text)}</text>"))
        End Sub
    End Class

    <ProgId("CorelDRAW.Curve")>
    Public Class Curve
        Public SubPaths As New Coll(Of SubPath)
        Function CreateSubPath(x#, y#) As SubPath
            CreateSubPath = New SubPath
            CreateSubPath.Nodes.L.Add(New Node With {.P = {x, y}})
            SubPaths.L.Add(CreateSubPath)
        End Function
        Sub CopyAssign(c As Curve)
            SubPaths.L = c.SubPaths.L.ConvertAll(Function(p) New SubPath With {.Closed = p.Closed, .Nodes = New Coll(Of Node) With {.L = p.Nodes.L.ConvertAll(Function(n) New Node With {.P = n.P.Clone})}})
        End Sub
    End Class

    Public Class SubPath
        Public Nodes As New Coll(Of Node), Closed As Boolean
        Sub AppendLineSegment(x#, y#)
            Nodes.L.Add(New Node With {.P = {x, y}})
        End Sub
        ''' <summary>End point, then the control points by the start and by the end.</summary>
        Sub AppendCurveSegment2(x#, y#, x1#, y1#, x2#, y2#)
            Nodes.L.Add(New Node With {.P = {x1, y1, x2, y2, x, y}})
        End Sub
        ''' <summary>A quarter of the ellipse about (x, y) from angle a (degrees) on; none for radius 0.</summary>
        Friend Sub Arc(x#, y#, rx#, ry#, a#)
            Dim c = Math.Cos(a * Math.PI / 180), s = Math.Sin(a * Math.PI / 180), k = 0.5523
            If rx > 0 Then AppendCurveSegment2(x - rx * s, y + ry * c, x + rx * (c - k * s), y + ry * (s + k * c), x - rx * (s - k * c), y + ry * (c + k * s))
        End Sub
    End Class

    Public Class Node
        Friend P As Double()
        Function PositionX() As Double
            Return P(P.Length - 2)
        End Function
        Function PositionY() As Double
            Return P(P.Length - 1)
        End Function
    End Class

    Public Class Outline
        Public Width As Double = 0.0076, Color As New Color With {.CMYKBlack = 100}
        Sub SetProperties(Optional Width# = -1, Optional Style As Object = Nothing, Optional Color As Color = Nothing, Optional StartArrow As Object = Nothing, Optional EndArrow As Object = Nothing, Optional BehindFill As Object = False,
                          Optional ScaleWithShape As Object = False, Optional LineCaps As Object = 0, Optional LineJoin As Object = 0, Optional NibAngle As Object = 0, Optional NibStretch As Object = 100)
            ' This stub uses only Width and Color, with -1 meaning no width was given; Style, the
            ' arrows, BehindFill, ScaleWithShape, caps, joins and nib settings are ignored,
            ' whereas CorelDRAW applies them.
            If Width >= 0 Then Me.Width = Width
            If Color IsNot Nothing Then Me.Color = Color
        End Sub
        Sub SetNoOutline()
            Width = 0
        End Sub
    End Class

    Public Class Fill
        Friend Color As Color
        Sub ApplyNoFill()
            Color = Nothing
        End Sub
        Function UniformColor() As Color
            If Color Is Nothing Then Color = New Color
            Return Color
        End Function
    End Class

    <ProgId("CorelDRAW.Color")>
    Public Class Color
        Public CMYKCyan, CMYKMagenta, CMYKYellow, CMYKBlack As Integer
        Sub CMYKAssign(c%, m%, y%, k%)
            CMYKCyan = c : CMYKMagenta = m : CMYKYellow = y : CMYKBlack = k
        End Sub
        Friend Function Rgb() As String
            Dim f = Function(v%) CInt(255 * (100 - v) * (100 - CMYKBlack) / 10000)
            Return $"rgb({f(CMYKCyan)},{f(CMYKMagenta)},{f(CMYKYellow)})"
        End Function
    End Class

    <ProgId("CorelDRAW.SnapPoint")>
    Public Class SnapPoint
        Public PositionX, PositionY As Double
    End Class
    <ProgId("CorelDRAW.ArrowHead")>
    Public Class ArrowHead
    End Class
    Public Class OutlineStyle
    End Class
    <ProgId("CorelDRAW.Effect")>
    Public Class Effect
    End Class

    Friend Module Invariant
        Function Inv(s As FormattableString) As String
            Return FormattableString.Invariant(s)
        End Function
    End Module
End Namespace
