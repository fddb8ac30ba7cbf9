' Stand-in for the CorelDRAW object model: reading and writing the XML drawing file (format: see stubs/example-drawing.xml).
Imports System.Globalization

Namespace CorelDRAW

    Friend Module DrawingFile
        Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

        Private ReadOnly UnitNames As New Dictionary(Of String, cdrUnit) From {
            {"mm", cdrUnit.cdrMillimeter}, {"cm", cdrUnit.cdrCentimeter}, {"m", cdrUnit.cdrMeter}, {"km", cdrUnit.cdrKilometer},
            {"in", cdrUnit.cdrInch}, {"ft", cdrUnit.cdrFoot}, {"yd", cdrUnit.cdrYard}, {"mi", cdrUnit.cdrMile},
            {"pt", cdrUnit.cdrPoint}, {"pc", cdrUnit.cdrPica}, {"px", cdrUnit.cdrPixel}, {"didot", cdrUnit.cdrDidots},
            {"cicero", cdrUnit.cdrCicero}, {"agate", cdrUnit.cdrAgate}, {"tenthmicron", cdrUnit.cdrTenthMicron}}

        Public Sub Load(d As Document, path As String)
            Dim root = XDocument.Load(path).Root
            Dim u As cdrUnit = cdrUnit.cdrMillimeter
            ' A missing or unrecognised unit attribute silently leaves millimetres rather than
            ' failing, and that one unit becomes both the ruler unit and the document unit.
            UnitNames.TryGetValue(If(CStr(root.Attribute("unit")), "mm"), u)
            d.Rulers.HUnits = u : d.Unit = u
            Restore(d, root)
            Dim clicks = root.Element("clicks")
            If clicks IsNot Nothing Then
                For Each c In clicks.Elements("click")
                    d.Clicks.Enqueue({Num(c, "x"), Num(c, "y"), Num(c, "shift")})
                Next
            End If
        End Sub

        Public Sub Save(d As Document, path As String)
            Dim root = Snapshot(d)
            root.SetAttributeValue("unit", UnitNames.First(Function(kv) kv.Value = d.Rulers.HUnits).Key)
            If d.Clicks.Count > 0 Then
                root.Add(New XElement("clicks", d.Clicks.Select(Function(c) New XElement("click", New XAttribute("x", Fmt(c(0))),
                                                                    New XAttribute("y", Fmt(c(1))), New XAttribute("shift", Fmt(c(2)))))))
            End If
            root.Save(path)
        End Sub

        ''' <summary>The shapes of the layer (bottom first) with their selection flags.</summary>
        Public Function Snapshot(d As Document) As XElement
            ' Only the active layer's shapes and their selection flags go in. Save adds the unit
            ' and the clicks afterwards, so the undo snapshots that BeginCommandGroup takes do not
            ' cover those.
            Return New XElement("drawing", d.ActiveLayer.Items.Select(Function(s) Write(s)))
        End Function

        ''' <summary>Replaces the layer's shapes and the selection by those of a drawing element.</summary>
        Public Sub Restore(d As Document, root As XElement)
            Dim layer = d.ActiveLayer
            layer.Items.Clear() : d.Selection.Clear()
            For Each e In root.Elements().Where(Function(x) x.Name.LocalName <> "clicks")
                Dim s = Read(d, e, layer.Items)
                If s IsNot Nothing Then layer.Items.Add(s)
            Next
            ' Ids read from the file push NextId past the largest one, so shapes created
            ' afterwards get fresh ids.
            For Each s In d.AllShapes().Where(Function(q) q.Id >= d.NextId).ToList() : d.NextId = Math.Max(d.NextId, s.Id + 1) : Next
        End Sub

        Private Function Fmt(v As Double) As String
            Return Math.Round(v, 6).ToString(Inv)
        End Function

        Private Function Num(e As XElement, name As String, Optional def As Double = 0) As Double
            Dim a = e.Attribute(name)
            Return If(a Is Nothing, def, Double.Parse(a.Value, Inv))
        End Function

        Private Function Rgb(s As String) As Integer()
            Return s.Split(","c).Select(Function(p) CInt(p.Trim())).ToArray()
        End Function

        Private Function RgbText(c As Integer()) As String
            Return String.Join(",", c)
        End Function

        Private Function Write(s As Shape) As XElement
            Dim e As New XElement("x")
            e.SetAttributeValue("id", s.Id)
            If s.Name <> "" Then e.SetAttributeValue("name", s.Name)
            If s.Angle <> 0 Then e.SetAttributeValue("rotation", Fmt(s.Angle))
            If s.HasRc Then e.SetAttributeValue("rcx", Fmt(s.RcX)) : e.SetAttributeValue("rcy", Fmt(s.RcY))
            If s.Doc.Selection.Contains(s) Then e.SetAttributeValue("selected", "1")
            If s.Locked Then e.SetAttributeValue("locked", "1")
            If s.Kind = cdrShapeType.cdrGroupShape Then
                e.Name = "group"
                e.Add(s.Children.Select(Function(c) Write(c)))
                Return e
            End If
            e.SetAttributeValue("fill", If(s.FillType = cdrFillType.cdrUniformFill, RgbText(s.FillRGB), "none"))
            If s.FillType = cdrFillType.cdrFountainFill Then e.SetAttributeValue("fountain", RgbText(s.FStart) & ";" & RgbText(s.FEnd))
            e.SetAttributeValue("outline", If(s.OutlineOn, RgbText(s.OutlineRGB) & ";" & Fmt(s.OutlineWidth), "none"))
            If s.StartArrowNo <> 0 OrElse s.EndArrowNo <> 0 Then e.SetAttributeValue("arrows", s.StartArrowNo & ";" & s.EndArrowNo)
            If s.Transp <> 0 Then e.SetAttributeValue("transparency", s.Transp)
            Select Case s.Kind
                Case cdrShapeType.cdrCurveShape
                    e.Name = "curve"
                    For Each p In s.Paths
                        Dim sp As New XElement("subpath", New XAttribute("closed", If(p.Closed, "1", "0")))
                        For Each n In p.Nodes
                            Dim ne As New XElement("node", New XAttribute("x", Fmt(n.X)), New XAttribute("y", Fmt(n.Y)),
                                                   New XAttribute("type", {"cusp", "smooth", "symmetric", "cusp"}(n.Kind)),
                                                   New XAttribute("seg", If(n.IsCurve, "curve", "line")))
                            If n.Selected Then ne.Add(New XAttribute("selected", "1"))
                            If n.IsCurve Then
                                ne.Add(New XAttribute("c1x", Fmt(n.C1X)), New XAttribute("c1y", Fmt(n.C1Y)),
                                       New XAttribute("c2x", Fmt(n.C2X)), New XAttribute("c2y", Fmt(n.C2Y)))
                            End If
                            sp.Add(ne)
                        Next
                        e.Add(sp)
                    Next
                Case Else
                    ' the unrotated box: the nodes turned back by the rotation about their centre
                    Dim c = s.RefPoint(cdrReferencePoint.cdrCenter)
                    Dim p = Geo.ClonePaths(s.Paths)
                    Geo.Transform(p, Affine.Rotate(-s.Angle, c(0), c(1)))
                    Dim b = Geo.Bounds(p)
                    If s.Kind = cdrShapeType.cdrEllipseShape Then
                        e.Name = "ellipse"
                        e.Add(New XAttribute("cx", Fmt((b(0) + b(2)) / 2)), New XAttribute("cy", Fmt((b(1) + b(3)) / 2)),
                              New XAttribute("rx", Fmt((b(2) - b(0)) / 2)), New XAttribute("ry", Fmt((b(3) - b(1)) / 2)))
                    Else
                        ' A kind that is not a group, curve, ellipse, rectangle or text, such as a
                        ' polygon, is written as a bitmap element. It therefore comes back from
                        ' Read as a bitmap shape.
                        e.Name = If(s.Kind = cdrShapeType.cdrRectangleShape, "rectangle", If(s.Kind = cdrShapeType.cdrTextShape, "text", "bitmap"))
                        e.Add(New XAttribute("x", Fmt(b(0))), New XAttribute("y", Fmt(b(1))),
                              New XAttribute("w", Fmt(b(2) - b(0))), New XAttribute("h", Fmt(b(3) - b(1))))
                        If s.Kind = cdrShapeType.cdrTextShape Then e.Add(s.TextContent)
                    End If
            End Select
            Return e
        End Function

        Private Function Read(d As Document, e As XElement, container As List(Of Shape)) As Shape
            Dim kinds As New Dictionary(Of String, cdrShapeType) From {
                {"rectangle", cdrShapeType.cdrRectangleShape}, {"ellipse", cdrShapeType.cdrEllipseShape}, {"curve", cdrShapeType.cdrCurveShape},
                {"text", cdrShapeType.cdrTextShape}, {"group", cdrShapeType.cdrGroupShape}, {"bitmap", cdrShapeType.cdrBitmapShape}}
            Dim kind As cdrShapeType
            If Not kinds.TryGetValue(e.Name.LocalName, kind) Then Return Nothing
            Dim s As New Shape(d, kind) With {.Container = container, .Name = If(CStr(e.Attribute("name")), "")}
            If e.Attribute("id") IsNot Nothing Then s.Id = CInt(Num(e, "id"))
            s.Angle = Num(e, "rotation")
            Select Case kind
                Case cdrShapeType.cdrGroupShape
                    For Each c In e.Elements()
                        Dim k = Read(d, c, s.Children)
                        If k IsNot Nothing Then s.Children.Add(k)
                    Next
                Case cdrShapeType.cdrCurveShape
                    For Each sp In e.Elements("subpath")
                        Dim p As New PPath With {.Closed = CStr(sp.Attribute("closed")) = "1"}
                        For Each n In sp.Elements("node")
                            Dim t = If(CStr(n.Attribute("type")), "cusp")
                            p.Nodes.Add(New PNode(Num(n, "x"), Num(n, "y")) With {
                                .IsCurve = CStr(n.Attribute("seg")) = "curve",
                                .Kind = If(t = "smooth", cdrNodeType.cdrSmoothNode, If(t = "symmetric", cdrNodeType.cdrSymmetricalNode, cdrNodeType.cdrCuspNode)),
                                .C1X = Num(n, "c1x"), .C1Y = Num(n, "c1y"), .C2X = Num(n, "c2x"), .C2Y = Num(n, "c2y"),
                                .Selected = CStr(n.Attribute("selected")) = "1"})
                        Next
                        s.Paths.Add(p)
                    Next
                Case Else
                    Dim p As PPath
                    If kind = cdrShapeType.cdrEllipseShape Then
                        p = Geo.EllipsePath(Num(e, "cx"), Num(e, "cy"), Num(e, "rx"), Num(e, "ry"), 90)
                    Else
                        p = Geo.RectPath(Num(e, "x"), Num(e, "y"), Num(e, "w"), Num(e, "h"))
                        If kind = cdrShapeType.cdrTextShape Then s.TextContent = e.Value
                    End If
                    s.Paths.Add(p)
                    Dim c = s.RefPoint(cdrReferencePoint.cdrCenter)
                    ' Turns the rebuilt box by the stored rotation about its centre, the reverse
                    ' of Write's turn, so the nodes come back where they were before saving.
                    Geo.Transform(s.Paths, Affine.Rotate(s.Angle, c(0), c(1)))
            End Select
            Dim fill = If(CStr(e.Attribute("fill")), "none")
            If fill <> "none" Then s.FillType = cdrFillType.cdrUniformFill : s.FillRGB = Rgb(fill)
            Dim fountain = CStr(e.Attribute("fountain"))
            If fountain IsNot Nothing Then
                s.FillType = cdrFillType.cdrFountainFill
                s.FStart = Rgb(fountain.Split(";"c)(0)) : s.FEnd = Rgb(fountain.Split(";"c)(1))
            End If
            ' A shape without an outline attribute gets a black outline of width 0.2 instead of no
            ' outline.
            Dim outline = If(CStr(e.Attribute("outline")), "0,0,0;0.2")
            s.OutlineOn = outline <> "none"
            If s.OutlineOn Then s.OutlineRGB = Rgb(outline.Split(";"c)(0)) : s.OutlineWidth = Double.Parse(outline.Split(";"c)(1), Inv)
            If e.Attribute("rcx") IsNot Nothing Then s.HasRc = True : s.RcX = Num(e, "rcx") : s.RcY = Num(e, "rcy")
            If CStr(e.Attribute("selected")) = "1" Then d.Selection.Add(s)
            s.Locked = CStr(e.Attribute("locked")) = "1"
            Dim arrows = CStr(e.Attribute("arrows"))
            If arrows IsNot Nothing Then s.StartArrowNo = CInt(arrows.Split(";"c)(0)) : s.EndArrowNo = CInt(arrows.Split(";"c)(1))
            s.Transp = CInt(Num(e, "transparency"))
            Return s
        End Function
    End Module

End Namespace
