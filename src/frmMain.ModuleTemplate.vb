' Draws one module template as a named shape on the active layer of the CorelDRAW document in VG,
' using the settings on this form. PrepareForGeneration only forwards to MakeModuleTemplate, which
' reads the size, colour, dot and rotation controls and branches on cmbShape.SelectedIndex. Each
' branch draws a white base outline, optionally adds dots at computed points, and groups the
' result. Every branch ends with a shape whose Name packs the chosen settings into a
' colon-separated record that starts with "+Rd:". The code depends on the form-level VG,
' Active_unit and htt. It also changes the document's ReferencePoint and the active selection.
Imports CorelDRAW

Partial Public Class frmMain

    ''' <summary>
    ''' Each cmbShape index from 0 to 7 has its own If block, and the blocks are separate Ifs rather
    ''' than ElseIf. Because SelectedIndex holds one value, at most one block runs. An index outside
    ''' 0 to 7, including -1 when nothing is selected, draws nothing.
    ''' </summary>
    Private Sub MakeModuleTemplate()

        ' This is set first so that every size typed in txtStdL, and every coordinate passed to
        ' CreateEllipse2 and CreateRectangle2, is read in Active_unit.
        VG.ActiveDocument.Unit = Active_unit

        Dim env_col As System.Drawing.Color

        env_col = New System.Drawing.Color

        Dim position_on_sheet As String
        Dim repeat As String = txtRepeat.Text
        position_on_sheet = cmbPosition.Text
        ' Only the text before the first colon is kept, so a thickness entry "3:thin" gives T_par
        ' "3". Text with no colon is kept whole.
        Dim T_par As String = Split(cmbThk.Text, ":")(0)
        Dim hdt As Double
        Dim node_circle As CorelDRAW.Shape
        Dim node_circle2 As CorelDRAW.Shape
        Dim gl_rec2 As CorelDRAW.Shape
        Dim msl As Double
        Dim dotSize As Single

        Dim PL4r As CorelDRAW.Shape
        Dim centreDot As CorelDRAW.Shape
        Dim pltop4r As CorelDRAW.Shape

        Dim msh5 As Double
        Dim hdt5 As Double

        Dim msh3 As Double

        Dim hdt3 As Double
        Dim gl_rec3 As CorelDRAW.Shape
        Dim led_circle3 As CorelDRAW.Shape
        Dim led_circle13 As CorelDRAW.Shape
        Dim led_circle23 As CorelDRAW.Shape

        Dim blendDots As CorelDRAW.ShapeRange

        ' For the round module, txtStdL holds a single diameter. CDbl throws if the trimmed text
        ' is not a number.
        If cmbShape.SelectedIndex = 0 Then

            Dim CD_dia As Double = CDbl(Trim(txtStdL.Text))
            Dim CDL As CorelDRAW.Shape
            ' The circle is centred on the origin with half the typed diameter as its radius; a
            ' diameter of 60 gives radius 30, spanning -30 to 30.
            CDL = VG.ActiveLayer.CreateEllipse2(0, 0, CD_dia / 2, 0, 90, 90)
            env_col = btnColor.BackColor
            CDL.Fill.UniformColor.RGBAssign(env_col.R, env_col.G, env_col.B)
            ' The record fields are shape text, size, thickness, repeat and position. For example,
            ' diameter 60, T_par "3", repeat "2" and position "Top" give "+Rd:<shape>:60:3:2:Top".
            CDL.Name = "+Rd:" & cmbShape.Text & ":" & Format(CD_dia.ToString) & ":" & T_par & ":" & repeat & ":" & position_on_sheet
            ' The empty Then branch means a pure white (255,255,255) fill keeps its outline,
            ' likely so it remains visible. Every other colour loses the outline.
            If env_col.R = 255 And env_col.G = 255 And env_col.B = 255 Then
            Else
                CDL.Outline.SetNoOutline()
            End If

            CDL.ConvertToCurves()
        End If


        ' For the three-colour round module, a white circle with a grey outline gets red, green
        ' and blue dots spaced around an inner ring.
        If cmbShape.SelectedIndex = 7 Then

            Dim y As Double = CDbl(Trim(txtStdL.Text))
            ' htt is taken as millimetres and converted into the document unit, so the dot
            ' diameter does not depend on Active_unit.
            Dim P_h As Single = VG.ActiveDocument.ToUnits(htt, cdrUnit.cdrMillimeter)
            Dim CDL As CorelDRAW.Shape
            CDL = VG.ActiveLayer.CreateEllipse2(0, 0, y / 2, 0, 90, 90)
            CDL.Fill.UniformColor.RGBAssign(255, 255, 255)
            CDL.Outline.Color.RGBAssign(178, 178, 178)
            CDL.ConvertToCurves()
            Dim act_circle As CorelDRAW.Shape
            ' The guide is a copy of the active shape. The dot positions below come from this
            ' copy, so the active shape must be the circle just drawn.
            act_circle = VG.ActiveShape.Duplicate(0, 0)
            VG.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrCenter
            ' Resizing about the centre keeps the guide concentric with the module. With y = 60,
            ' the guide becomes 60/2/1.2 = 25 wide and high, a ring of radius 12.5.
            act_circle.SetSize(y / 2 / 1.2, y / 2 / 1.2)
            ' The reference point is put back to bottom-left after the centred resize.
            VG.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrBottomLeft
            act_circle.ConvertToCurves()
            Dim LEDr_circle As CorelDRAW.Shape
            ' The first dot is centred on the first node of the curved guide, which lies on the
            ' inner ring. Its radius is half of P_h.
            LEDr_circle = VG.ActiveLayer.CreateEllipse2(act_circle.Curve.Nodes.All.FirstNode.PositionX, act_circle.Curve.Nodes.All.FirstNode.PositionY, P_h / 2, 0, 90, 90)
            ' Placing the rotation centre at the origin, the module's centre, makes each
            ' 120-degree Rotate below swing a dot around the module instead of spinning it in
            ' place.
            LEDr_circle.RotationCenterX = 0
            LEDr_circle.RotationCenterY = 0
            LEDr_circle.Fill.UniformColor.RGBAssign(255, 0, 0)
            LEDr_circle.Outline.SetNoOutline()
            Dim LED_CIRCLE2 As CorelDRAW.Shape
            LED_CIRCLE2 = LEDr_circle.Duplicate(0, 0)
            ' Each later dot is copied from the one before and turned 120 degrees more. This gives
            ' red, green and blue fills, provided the copies keep the origin as their rotation
            ' centre.
            LED_CIRCLE2.Rotate(120)
            LED_CIRCLE2.Fill.UniformColor.RGBAssign(0, 255, 0)
            LED_CIRCLE2.Outline.SetNoOutline()
            Dim LED_CIRCLE22 As CorelDRAW.Shape
            LED_CIRCLE22 = LED_CIRCLE2.Duplicate(0, 0)
            LED_CIRCLE22.Rotate(120)
            LED_CIRCLE22.Fill.UniformColor.RGBAssign(0, 0, 255)
            LED_CIRCLE22.Outline.SetNoOutline()
            ' The guide only supplied a node position, so it is removed before grouping and does
            ' not end up in the template.
            act_circle.Delete()
            ' CreateSelection replaces the selection with the base circle and AddToSelection
            ' appends each dot. Group then joins exactly these four shapes into one named shape.
            CDL.CreateSelection()
            LEDr_circle.AddToSelection()
            LED_CIRCLE2.AddToSelection()
            LED_CIRCLE22.AddToSelection()
            Dim Restd_GP As CorelDRAW.Shape
            Restd_GP = VG.ActiveSelection.Group
            Restd_GP.Name = "+Rd:" & Format(cmbShape.Text) & ":" & y & ":" & T_par & ":" & repeat & ":" & position_on_sheet

        End If
        If cmbShape.SelectedIndex = 1 Then

            ' Rectangular sizes are typed as "width x length", and spaces are trimmed, so "40 x
            ' 20" gives 40 and 20. Text without an "x" makes index (1) throw, and a non-numeric
            ' part makes CDbl throw.
            Dim cd_w As Double = CDbl(Trim(Split(txtStdL.Text, "x")(0)))
            Dim cd_l As Double = CDbl(Trim(Split(txtStdL.Text, "x")(1)))
            Dim LED_CIRCLE As CorelDRAW.Shape
            Dim LED_CIRCLE2 As CorelDRAW.Shape
            LED_CIRCLE = Nothing
            LED_CIRCLE2 = Nothing
            Dim gl_rec As CorelDRAW.Shape
            ' The base rectangle runs from the origin to (cd_w, cd_l) with all four corner radii
            ' at 0.
            gl_rec = VG.ActiveLayer.CreateRectangle2(0, 0, cd_w, cd_l, 0, 0, 0, 0)
            gl_rec.Fill.UniformColor.RGBAssign(255, 255, 255)
            gl_rec.Outline.Color.RGBAssign(178, 178, 178)
            gl_rec.ConvertToCurves()
            Dim P_h As Single = VG.ActiveDocument.ToUnits(htt, cdrUnit.cdrMillimeter)

            If chkDots.Checked Then
                ' The single dot sits at the rectangle's centre, so "40x20" puts it at (20,10).
                LED_CIRCLE = VG.ActiveLayer.CreateEllipse2(cd_w / 2, cd_l / 2, P_h / 2, 0, 90, 90)
                env_col = btnColor.BackColor
                LED_CIRCLE.Fill.UniformColor.RGBAssign(env_col.R, env_col.G, env_col.B)
                ' As for the round module, only a pure white dot keeps its outline.
                If env_col.R < 255 Or env_col.G < 255 Or env_col.B < 255 Then
                    LED_CIRCLE.Outline.SetNoOutline()
                End If

                ' The base rectangle is selected first and the dot added, so the group holds just
                ' these two shapes.
                gl_rec.CreateSelection()
                LED_CIRCLE.AddToSelection()
                Dim Restd_GP As CorelDRAW.Shape
                Restd_GP = VG.ActiveSelection.Group
                Restd_GP.Name = "+Rd:" & cmbShape.Text & ":" & txtStdL.Text & ":" & T_par & ":" & repeat & ":" & position_on_sheet

                ' When chkTurn90 is ticked, the whole current selection is rotated by 90 degrees.
                If chkTurn90.Checked Then
                    VG.ActiveSelection.Rotate(90)
                End If
            Else
                ' Without dots, the bare rectangle itself carries the record name. Here the size
                ' field is the raw txtStdL text, not the parsed numbers.
                Dim ReSTDL As CorelDRAW.Shape
                ReSTDL = gl_rec
                ReSTDL.Name = "+Rd:" & cmbShape.Text & ":" & txtStdL.Text & ":" & T_par & ":" & repeat & ":" & position_on_sheet
                ' Without a group, only the rectangle is turned.
                If chkTurn90.Checked Then
                    gl_rec.Rotate(90)
                End If
            End If


        End If
        ' Two dots sit on the long centre line, each inset half the length from a short end. For
        ' "60x20" they land at (10,10) and (50,10).
        If cmbShape.SelectedIndex = 2 Then
            Dim cd_w As Double = CDbl(Trim(Split(txtStdL.Text, "x")(0)))
            Dim cd_l As Double = CDbl(Trim(Split(txtStdL.Text, "x")(1)))
            Dim LED_CIRCLE_S As CorelDRAW.Shape
            Dim LED_CIRCLE As CorelDRAW.Shape
            LED_CIRCLE_S = Nothing
            LED_CIRCLE = Nothing
            Dim gl_rec As CorelDRAW.Shape
            gl_rec = VG.ActiveLayer.CreateRectangle2(0, 0, cd_w, cd_l, 0, 0, 0, 0)
            gl_rec.Fill.UniformColor.RGBAssign(255, 255, 255)
            gl_rec.Outline.Color.RGBAssign(178, 178, 178)
            gl_rec.ConvertToCurves()
            Dim P_h As Single = VG.ActiveDocument.ToUnits(htt, cdrUnit.cdrMillimeter)

            If chkDots.Checked Then
                LED_CIRCLE_S = VG.ActiveLayer.CreateEllipse2(cd_l / 2, cd_l / 2, P_h / 2, 0, 90, 90)
                env_col = btnColor.BackColor
                LED_CIRCLE_S.Fill.UniformColor.RGBAssign(env_col.R, env_col.G, env_col.B)
                If env_col.R < 255 Or env_col.G < 255 Or env_col.B < 255 Then
                    LED_CIRCLE_S.Outline.SetNoOutline()
                End If
                ' The second dot mirrors the first from the far end at cd_w - cd_l/2. When cd_w
                ' equals cd_l, both dots coincide at the centre.
                LED_CIRCLE = VG.ActiveLayer.CreateEllipse2(cd_w - cd_l / 2, cd_l / 2, P_h / 2, 0, 90, 90)
                env_col = btnColor.BackColor
                LED_CIRCLE.Fill.UniformColor.RGBAssign(env_col.R, env_col.G, env_col.B)
                If env_col.R < 255 Or env_col.G < 255 Or env_col.B < 255 Then
                    LED_CIRCLE.Outline.SetNoOutline()
                End If

                ' The group holds the rectangle and both dots.
                gl_rec.CreateSelection()
                LED_CIRCLE_S.AddToSelection()
                LED_CIRCLE.AddToSelection()
                Dim Restd_GP As CorelDRAW.Shape
                Restd_GP = VG.ActiveSelection.Group
                Restd_GP.Name = "+Rd:" & cmbShape.Text & ":" & txtStdL.Text & ":" & T_par & ":" & repeat & ":" & position_on_sheet

                If chkTurn90.Checked Then
                    VG.ActiveSelection.Rotate(90)
                End If
            Else
                Dim ReSTDL As CorelDRAW.Shape
                ReSTDL = gl_rec
                ReSTDL.Name = "+Rd:" & cmbShape.Text & ":" & txtStdL.Text & ":" & T_par & ":" & repeat & ":" & position_on_sheet
                If chkTurn90.Checked Then
                    gl_rec.Rotate(90)
                End If
            End If


        End If
        ' Index 3 draws the two end dots of index 2 and adds a third dot at the centre.
        If cmbShape.SelectedIndex = 3 Then
            Dim cd_w As Double = CDbl(Trim(Split(txtStdL.Text, "x")(0)))
            Dim cd_l As Double = CDbl(Trim(Split(txtStdL.Text, "x")(1)))
            Dim LED_CIRCLE_S As CorelDRAW.Shape
            Dim LED_CIRCLE As CorelDRAW.Shape
            Dim RED_CIRCLE As CorelDRAW.Shape
            LED_CIRCLE_S = Nothing
            LED_CIRCLE = Nothing
            RED_CIRCLE = Nothing
            Dim gl_rec As CorelDRAW.Shape
            gl_rec = VG.ActiveLayer.CreateRectangle2(0, 0, cd_w, cd_l, 0, 0, 0, 0)
            gl_rec.Fill.UniformColor.RGBAssign(255, 255, 255)
            gl_rec.Outline.Color.RGBAssign(178, 178, 178)
            gl_rec.ConvertToCurves()
            Dim P_h As Single = VG.ActiveDocument.ToUnits(htt, cdrUnit.cdrMillimeter)

            If chkDots.Checked Then
                LED_CIRCLE_S = VG.ActiveLayer.CreateEllipse2(cd_l / 2, cd_l / 2, P_h / 2, 0, 90, 90)
                env_col = btnColor.BackColor
                LED_CIRCLE_S.Fill.UniformColor.RGBAssign(env_col.R, env_col.G, env_col.B)
                If env_col.R < 255 Or env_col.G < 255 Or env_col.B < 255 Then
                    LED_CIRCLE_S.Outline.SetNoOutline()
                End If
                LED_CIRCLE = VG.ActiveLayer.CreateEllipse2(cd_w - cd_l / 2, cd_l / 2, P_h / 2, 0, 90, 90)
                env_col = btnColor.BackColor
                LED_CIRCLE.Fill.UniformColor.RGBAssign(env_col.R, env_col.G, env_col.B)
                If env_col.R < 255 Or env_col.G < 255 Or env_col.B < 255 Then
                    LED_CIRCLE.Outline.SetNoOutline()
                End If
                ' The middle dot sits at the rectangle's centre, so "60x20" gives dots at x = 10,
                ' 30 and 50, all at y = 10.
                RED_CIRCLE = VG.ActiveLayer.CreateEllipse2(cd_w / 2, cd_l / 2, P_h / 2, 0, 90, 90)
                env_col = btnColor.BackColor
                RED_CIRCLE.Fill.UniformColor.RGBAssign(env_col.R, env_col.G, env_col.B)
                If env_col.R < 255 Or env_col.G < 255 Or env_col.B < 255 Then
                    RED_CIRCLE.Outline.SetNoOutline()
                End If

                gl_rec.CreateSelection()
                LED_CIRCLE_S.AddToSelection()
                LED_CIRCLE.AddToSelection()
                RED_CIRCLE.AddToSelection()
                Dim Restd_GP As CorelDRAW.Shape
                Restd_GP = VG.ActiveSelection.Group
                Restd_GP.Name = "+Rd:" & cmbShape.Text & ":" & txtStdL.Text & ":" & T_par & ":" & repeat & ":" & position_on_sheet

                If chkTurn90.Checked Then
                    VG.ActiveSelection.Rotate(90)
                End If
            Else
                Dim ReSTDL As CorelDRAW.Shape
                ReSTDL = gl_rec
                ReSTDL.Name = "+Rd:" & cmbShape.Text & ":" & txtStdL.Text & ":" & T_par & ":" & repeat & ":" & position_on_sheet
                If chkTurn90.Checked Then
                    gl_rec.Rotate(90)
                End If
            End If

        End If

        ' Four dots are placed at the corners of a rectangle that is half the module's width and
        ' height and shares its centre.
        If cmbShape.SelectedIndex = 4 Then


            hdt = CDbl(Trim(Split(txtStdL.Text, "x")(0)))
            msl = CDbl(Trim(Split(txtStdL.Text, "x")(1)))
            node_circle = Nothing
            node_circle2 = Nothing
            gl_rec2 = VG.ActiveLayer.CreateRectangle2(0, 0, hdt, msl, 0, 0, 0, 0)
            gl_rec2.Fill.UniformColor.RGBAssign(255, 255, 255)
            gl_rec2.Outline.Color.RGBAssign(178, 178, 178)
            gl_rec2.ConvertToCurves()
            dotSize = VG.ActiveDocument.ToUnits(htt, cdrUnit.cdrMillimeter)

            If chkDots.Checked Then

                ' The guide is a copy of the active shape, which must be the base rectangle just
                ' converted to curves.
                node_circle = VG.ActiveShape.Duplicate(0, 0)
                VG.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrCenter
                ' Halving about the centre turns a 40x20 module into a 20x10 guide. Its corners
                ' are (10,5), (30,5), (30,15) and (10,15), which become the dot centres.
                node_circle.SetSize(hdt / 2, msl / 2)
                node_circle.ConvertToCurves()
                VG.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrBottomLeft

                ' The array runs from 0 to 4, but only slots 1 to 4 are filled, matching the
                ' curve's one-based node indices.
                Dim st_circle(4) As CorelDRAW.Shape

                env_col = btnColor.BackColor
                For i As Integer = 1 To 4
                    ' Node i of the guide supplies dot i's centre. Node.Item would fail if the
                    ' curve had fewer than four nodes.
                    st_circle(i) = VG.ActiveLayer.CreateEllipse2(node_circle.Curve.Nodes.Item(i).PositionX, node_circle.Curve.Nodes.Item(i).PositionY, dotSize / 2, 0, 90, 90)
                    st_circle(i).Fill.UniformColor.RGBAssign(env_col.R, env_col.G, env_col.B)
                    If env_col.R < 255 Or env_col.G < 255 Or env_col.B < 255 Then
                        st_circle(i).Outline.SetNoOutline()
                    End If
                Next

                ' The guide is deleted once its node positions are read.
                node_circle.Delete()


                ' The group holds the base rectangle and dots 1 to 4.
                gl_rec2.CreateSelection()
                For sp As Integer = 1 To 4

                    st_circle(sp).AddToSelection()
                Next

                Dim Restd_GP As CorelDRAW.Shape
                Restd_GP = VG.ActiveSelection.Group
                Restd_GP.Name = "+Rd:" & cmbShape.Text & ":" & txtStdL.Text & ":" & T_par & ":" & repeat & ":" & position_on_sheet

                If chkTurn90.Checked Then
                    VG.ActiveSelection.Rotate(90)
                End If
            Else
                Dim ReSTDL As CorelDRAW.Shape
                ReSTDL = gl_rec2
                ReSTDL.Name = "+Rd:" & cmbShape.Text & ":" & txtStdL.Text & ":" & T_par & ":" & repeat & ":" & position_on_sheet
                If chkTurn90.Checked Then
                    gl_rec2.Rotate(90)
                End If
            End If


        End If
        ' Index 5 uses the four-corner layout of index 4 and adds a fifth dot at the module's
        ' centre.
        If cmbShape.SelectedIndex = 5 Then
            msh5 = CDbl(Trim(Split(txtStdL.Text, "x")(0)))
            hdt5 = CDbl(Trim(Split(txtStdL.Text, "x")(1)))

            pltop4r = Nothing
            PL4r = Nothing
            Dim gl_rec4r As CorelDRAW.Shape
            gl_rec4r = VG.ActiveLayer.CreateRectangle2(0, 0, msh5, hdt5, 0, 0, 0, 0)
            gl_rec4r.Fill.UniformColor.RGBAssign(255, 255, 255)
            gl_rec4r.Outline.Color.RGBAssign(178, 178, 178)
            gl_rec4r.ConvertToCurves()

            dotSize = VG.ActiveDocument.ToUnits(htt, cdrUnit.cdrMillimeter)

            If chkDots.Checked Then

                pltop4r = VG.ActiveShape.Duplicate(0, 0)
                VG.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrCenter
                pltop4r.SetSize(msh5 / 2, hdt5 / 2)
                pltop4r.ConvertToCurves()
                VG.ActiveDocument.ReferencePoint = cdrReferencePoint.cdrBottomLeft

                Dim st_circle4r(4) As CorelDRAW.Shape

                env_col = btnColor.BackColor
                For i As Integer = 1 To 4
                    st_circle4r(i) = VG.ActiveLayer.CreateEllipse2(pltop4r.Curve.Nodes.Item(i).PositionX, pltop4r.Curve.Nodes.Item(i).PositionY, dotSize / 2, 0, 90, 90)
                    st_circle4r(i).Fill.UniformColor.RGBAssign(env_col.R, env_col.G, env_col.B)
                    If env_col.R < 255 Or env_col.G < 255 Or env_col.B < 255 Then
                        st_circle4r(i).Outline.SetNoOutline()
                    End If
                Next

                pltop4r.Delete()
                ' For "40x20", the centre dot lands at (20,10), inside the four guide-corner dots.
                centreDot = VG.ActiveLayer.CreateEllipse2(msh5 / 2, hdt5 / 2, dotSize / 2, 0, 90, 90)
                centreDot.Fill.UniformColor.RGBAssign(env_col.R, env_col.G, env_col.B)
                If env_col.R < 255 Or env_col.G < 255 Or env_col.B < 255 Then
                    centreDot.Outline.SetNoOutline()
                End If

                gl_rec4r.CreateSelection()
                centreDot.AddToSelection()
                For sp As Integer = 1 To 4

                    st_circle4r(sp).AddToSelection()
                Next

                Dim Restd_GP As CorelDRAW.Shape
                Restd_GP = VG.ActiveSelection.Group
                Restd_GP.Name = "+Rd:" & cmbShape.Text & ":" & txtStdL.Text & ":" & T_par & ":" & repeat & ":" & position_on_sheet

                If chkTurn90.Checked Then
                    VG.ActiveSelection.Rotate(90)
                End If
            Else
                Dim ReSTDL As CorelDRAW.Shape
                ReSTDL = gl_rec4r
                ReSTDL.Name = "+Rd:" & cmbShape.Text & ":" & txtStdL.Text & ":" & T_par & ":" & repeat & ":" & position_on_sheet
                If chkTurn90.Checked Then
                    gl_rec4r.Rotate(90)
                End If
            End If


        End If

        ' The two end dots of index 2 are drawn first, and a blend then fills the gap between them
        ' with more dots.
        If cmbShape.SelectedIndex = 6 Then
            msh3 = CDbl(Trim(Split(txtStdL.Text, "x")(0)))
            hdt3 = CDbl(Trim(Split(txtStdL.Text, "x")(1)))

            led_circle3 = Nothing
            led_circle23 = Nothing
            led_circle13 = Nothing
            gl_rec3 = VG.ActiveLayer.CreateRectangle2(0, 0, msh3, hdt3, 0, 0, 0, 0)
            gl_rec3.Fill.UniformColor.RGBAssign(255, 255, 255)
            gl_rec3.Outline.Color.RGBAssign(178, 178, 178)
            gl_rec3.ConvertToCurves()
            dotSize = VG.ActiveDocument.ToUnits(htt, cdrUnit.cdrMillimeter)

            If chkDots.Checked Then


                ' End dots sit half the height in from each end. For "70x10", they land at x = 5
                ' and x = 65.
                led_circle3 = VG.ActiveLayer.CreateEllipse2(hdt3 / 2, hdt3 / 2, dotSize / 2, 0, 90, 90)
                env_col = btnColor.BackColor
                led_circle3.Fill.UniformColor.RGBAssign(env_col.R, env_col.G, env_col.B)
                If env_col.R < 255 Or env_col.G < 255 Or env_col.B < 255 Then
                    led_circle3.Outline.SetNoOutline()
                End If
                led_circle23 = VG.ActiveLayer.CreateEllipse2(msh3 - hdt3 / 2, hdt3 / 2, dotSize / 2, 0, 90, 90)
                env_col = btnColor.BackColor
                led_circle23.Fill.UniformColor.RGBAssign(env_col.R, env_col.G, env_col.B)
                If env_col.R < 255 Or env_col.G < 255 Or env_col.B < 255 Then
                    led_circle23.Outline.SetNoOutline()
                End If
                led_circle23.AddToSelection()
                ' The blend runs from the active shape to led_circle3 with four steps. Separate
                ' breaks it into plain shapes in blendDots. With evenly spaced direct steps,
                ' "70x10" would add dots at x = 17, 29, 41 and 53.
                blendDots = VG.ActiveShape.CreateBlend(led_circle3, 4, cdrFountainFillBlendType.cdrDirectFountainFillBlend, cdrBlendMode.cdrBlendSteps, 0, 0, False, Nothing, False, 0, 0, False).Separate
                ' The selection is rebuilt from scratch, so the group holds the rectangle, both
                ' end dots and the separated blend shapes.
                gl_rec3.CreateSelection()
                led_circle3.AddToSelection()
                led_circle23.AddToSelection()
                blendDots.AddToSelection()
                Dim Restd_GP As CorelDRAW.Shape
                Restd_GP = VG.ActiveSelection.Group
                Restd_GP.Name = "+Rd:" & cmbShape.Text & ":" & txtStdL.Text & ":" & T_par & ":" & repeat & ":" & position_on_sheet

                If chkTurn90.Checked Then
                    VG.ActiveSelection.Rotate(90)
                End If
            Else
                Dim ReSTDL As CorelDRAW.Shape
                ReSTDL = gl_rec3
                ReSTDL.Name = "+Rd:" & cmbShape.Text & ":" & txtStdL.Text & ":" & T_par & ":" & repeat & ":" & position_on_sheet
                If chkTurn90.Checked Then
                    gl_rec3.Rotate(90)
                End If
            End If


        End If
    End Sub

    ''' <summary>The name the fill tool uses for MakeModuleTemplate(), the module template.</summary>
    Private Sub PrepareForGeneration()
        ' Parsing errors from MakeModuleTemplate are not caught here, so they reach the caller
        ' unchanged.
        MakeModuleTemplate()
    End Sub

End Class
