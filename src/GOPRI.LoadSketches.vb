' Draws schematic sketches onto a supplied Graphics surface, one routine per sketch. All of them
' read and write the class-wide LINEX/LINEY pixel coordinate arrays. GDOATU and SDOATU derive
' helper points 23, 26 and 27 from points 6, 10, 12, 13 and 14, which must already be set. They
' then draw an outline, dimension arrows with rotated height labels, and a labelled force arrow
' pair whose unit depends on D(1). ZAHYOU draws dash-dot axes from point 3, while ANTEI fixes
' points 1 to 8 itself, so calling ANTEI first moves the origin and edges the others draw from.
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Drawing.Drawing2D

Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form


    '===============================================================
    Private Sub GDOATU(ByVal GD As Graphics)
        ' Point 26 sits 24 px left of point 13 at the height of point 14, and point 27 is in the
        ' same column at two thirds of the way from LINEY(12) to LINEY(13), so the 26–27 line is a
        ' vertical dimension beside the outline.
        LINEX(26) = LINEX(13) - 24 : LINEY(26) = LINEY(14)
        LINEX(27) = LINEX(26) : LINEY(27) = LINEY(12) + (LINEY(13) - LINEY(12)) * 2 / 3
        LINEY(23) = LINEY(12) + (LINEY(13) - LINEY(12)) * 2 / 3
        ' Interpolates along the line from point 6 to point 10 at height LINEY(23): with 6 at
        ' (180, 290), 10 at (230, 100) and LINEY(23) = 200, the result is 180 + 90 × 50 / 190 ≈
        ' 203.7. Points 6 and 10 need different Y values, or the divisor is zero.
        LINEX(23) = LINEX(6) + ((LINEY(6) - LINEY(23)) * (LINEX(10) - LINEX(6))) / (LINEY(6) - LINEY(10))
        ' Draws segments 11–12, 12–13 and 13–14; the next line closes the outline from 14 back to
        ' 11.
        For I = 11 To 13
            GD.DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
        Next
        GD.DrawLine(Pens.Black, LINEX(11), LINEY(11), LINEX(14), LINEY(14))
        GD.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(27), LINEY(27))
        GD.DrawLine(Pens.Black, LINEX(26), LINEY(26), LINEX(27), LINEY(27))
        GD.DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(14), LINEY(14))
        ' Each pair of short strokes forms an open arrowhead at its point. Wings offset by −Y1
        ' make the head point down, and wings offset by +Y1 make it point up, so 12–13 and 26–27
        ' read as double-headed dimension lines.
        X1 = 2 : Y1 = 4
        GD.DrawLine(Pens.Black, LINEX(13), LINEY(13), LINEX(13) - X1, LINEY(13) - Y1)
        GD.DrawLine(Pens.Black, LINEX(13), LINEY(13), LINEX(13) + X1, LINEY(13) - Y1)
        GD.DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(12) - X1, LINEY(12) + Y1)
        GD.DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(12) + X1, LINEY(12) + Y1)
        GD.DrawLine(Pens.Black, LINEX(26), LINEY(26), LINEX(26) - X1, LINEY(26) - Y1)
        GD.DrawLine(Pens.Black, LINEX(26), LINEY(26), LINEX(26) + X1, LINEY(26) - Y1)
        GD.DrawLine(Pens.Black, LINEX(27), LINEY(27), LINEX(27) - X1, LINEY(27) + Y1)
        GD.DrawLine(Pens.Black, LINEX(27), LINEY(27), LINEX(27) + X1, LINEY(27) + Y1)
        TBNO = "H = " & Format$(H1, "##0.000") & " m"
        LINE1 = CInt(GD.MeasureString(TBNO, FONTAP).Width)
        ' After the −90° rotation, text runs bottom to top from the origin. Starting half the
        ' measured width below the midpoint of 12 and 13 centres the label on that span; for
        ' example, a 60 px string starts 30 px below it. ResetTransform must follow so later
        ' drawing is not rotated.
        GD.TranslateTransform(LINEX(12) - 16, (LINEY(12) + LINEY(13)) / 2 + (LINE1 / 2))
        GD.RotateTransform(-90)
        GD.DrawString(TBNO, FONTAP, Brushes.Black, 0, 0)
        GD.ResetTransform()
        ' The value shown is H1/3, computed from H1 and not from the pixel length of the 26–27
        ' span the label is centred on.
        TBNO = "Yp = " & Format$(H1 / 3, "##0.000") & " m"
        LINE1 = CInt(GD.MeasureString(TBNO, FONTAP).Width)
        GD.TranslateTransform(LINEX(27) - 16, (LINEY(27) + LINEY(26)) / 2 + (LINE1 / 2))
        GD.RotateTransform(-90)
        GD.DrawString(TBNO, FONTAP, Brushes.Black, 0, 0)
        GD.ResetTransform()
        ' Two arrows end on point 23. The first is a 20 px horizontal shaft whose wings lie to its
        ' right, so its head points left. The second is a 20 px vertical shaft whose wings lie
        ' above, so its head points down.
        X1 = 4 : Y1 = 2
        GD.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + 20, LINEY(23))
        GD.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) - Y1)
        GD.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) + Y1)
        X1 = 2 : Y1 = 4
        GD.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23), LINEY(23) - 20)
        GD.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) - X1, LINEY(23) - Y1)
        GD.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) - Y1)
        ' D(1) = 1 selects tf and any other value selects kN, while the sums of C entries are the
        ' same either way. The two labels sit 15 and 30 px above point 23.
        If D(1) = 1 Then
            DAT1 = "PH= " & Format$(C(8) + C(10), "#,##0.000") & " tf"
            DAT2 = "Pv= " & Format$(C(11) + C(13), "#,##0.000") & " tf"
        Else
            DAT1 = "PH= " & Format$(C(8) + C(10), "#,##0.000") & " kN"
            DAT2 = "Pv= " & Format$(C(11) + C(13), "#,##0.000") & " kN"
        End If
        GD.DrawString(DAT1, FONTAP, Brushes.Black, LINEX(23) + 5, LINEY(23) - 15)
        GD.DrawString(DAT2, FONTAP, Brushes.Black, LINEX(23) + 5, LINEY(23) - 30)
    End Sub
    '===============================================================
    Private Sub SDOATU(ByVal SD As Graphics)

        ' Same construction as GDOATU, except that points 23 and 27 sit halfway between LINEY(12)
        ' and LINEY(13) instead of at two thirds. The X of point 23 again needs LINEY(6) ≠
        ' LINEY(10).
        LINEX(26) = LINEX(13) - 24 : LINEY(26) = LINEY(14)
        LINEX(27) = LINEX(26) : LINEY(27) = LINEY(12) + (LINEY(13) - LINEY(12)) / 2
        LINEY(23) = LINEY(12) + (LINEY(13) - LINEY(12)) / 2
        LINEX(23) = LINEX(6) + ((LINEY(6) - LINEY(23)) * (LINEX(10) - LINEX(6))) / (LINEY(6) - LINEY(10))

        ' PENA and BRU are created on each call and disposed at the end of the routine, unlike the
        ' shared Pens.Black.
        Dim PENA As New Pen(Color.Black)
        Dim BRU As New HatchBrush(HatchStyle.Vertical, Color.Black, Color.White)
        For I = 11 To 13
            SD.DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
        Next
        SD.DrawLine(Pens.Black, LINEX(11), LINEY(11), LINEX(14), LINEY(14))
        SD.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(27), LINEY(27))
        SD.DrawLine(Pens.Black, LINEX(26), LINEY(26), LINEX(27), LINEY(27))
        SD.DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(14), LINEY(14))
        ' A 16 px high vertically hatched band spans from LINEX(18) to LINEX(17), with its top 26
        ' px above LINEY(17). The "q" label goes 50 px above LINEY(17) at the band's horizontal
        ' midpoint, laid out by stringFormat01.
        SD.FillRectangle(BRU, LINEX(18), LINEY(17) - 26, LINEX(17) - LINEX(18), 16)
        SD.DrawRectangle(PENA, LINEX(18), LINEY(17) - 26, LINEX(17) - LINEX(18) - 0, 16)
        SD.DrawString("q", FONTAP, Brushes.Black, (LINEX(18) + LINEX(17)) / 2, LINEY(17) - 50, stringFormat01)

        X1 = 2 : Y1 = 4
        SD.DrawLine(Pens.Black, LINEX(13), LINEY(13), LINEX(13) - X1, LINEY(13) - Y1)
        SD.DrawLine(Pens.Black, LINEX(13), LINEY(13), LINEX(13) + X1, LINEY(13) - Y1)
        SD.DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(12) - X1, LINEY(12) + Y1)
        SD.DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(12) + X1, LINEY(12) + Y1)
        SD.DrawLine(Pens.Black, LINEX(26), LINEY(26), LINEX(26) - X1, LINEY(26) - Y1)
        SD.DrawLine(Pens.Black, LINEX(26), LINEY(26), LINEX(26) + X1, LINEY(26) - Y1)
        SD.DrawLine(Pens.Black, LINEX(27), LINEY(27), LINEX(27) - X1, LINEY(27) + Y1)
        SD.DrawLine(Pens.Black, LINEX(27), LINEY(27), LINEX(27) + X1, LINEY(27) + Y1)
        TBNO = "H = " & Format$(H1, "##0.000") & " m"
        LINE1 = CInt(SD.MeasureString(TBNO, FONTAP).Width)
        SD.TranslateTransform(LINEX(12) - 16, (LINEY(12) + LINEY(13)) / 2 + (LINE1 / 2))
        SD.RotateTransform(-90)
        SD.DrawString(TBNO, FONTAP, Brushes.Black, 0, 0)
        SD.ResetTransform()
        ' The value is H1/2, matching the halfway placement of point 27.
        TBNO = "Yq = " & Format$(H1 / 2, "##0.000") & " m"
        LINE1 = CInt(SD.MeasureString(TBNO, FONTAP).Width)
        SD.TranslateTransform(LINEX(27) - 16, (LINEY(27) + LINEY(26)) / 2 + (LINE1 / 2))
        SD.RotateTransform(-90)
        SD.DrawString(TBNO, FONTAP, Brushes.Black, 0, 0)
        SD.ResetTransform()

        X1 = 4 : Y1 = 2
        SD.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + 20, LINEY(23))
        SD.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) - Y1)
        SD.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) + Y1)
        X1 = 2 : Y1 = 4
        SD.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23), LINEY(23) - 20)
        SD.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) - X1, LINEY(23) - Y1)
        SD.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) - Y1)

        ' Unlike GDOATU, this shows the single entries C(9) and C(12) rather than sums.
        If D(1) = 1 Then
            DAT1 = "PH= " & Format$(C(9), "#,##0.000") & " tf"
            DAT2 = "Pv= " & Format$(C(12), "#,##0.000") & " tf"
        Else
            DAT1 = "PH= " & Format$(C(9), "#,##0.000") & " kN"
            DAT2 = "Pv= " & Format$(C(12), "#,##0.000") & " kN"
        End If
        SD.DrawString(DAT1, FONTAP, Brushes.Black, LINEX(23) + 5, LINEY(23) - 15)
        SD.DrawString(DAT2, FONTAP, Brushes.Black, LINEX(23) + 5, LINEY(23) - 30)
        PENA.Dispose()
        BRU.Dispose()
    End Sub
    '===============================================================
    Private Sub ZAHYOU(ByVal ZAG As Graphics)
        ' The axes start at point 3 and run right to 40 px past LINEX(17) and up to 20 px above
        ' LINEY(17), so points 3 and 17 must be set first. After ANTEI, point 3 is (380, 240).
        Dim Pena = New Pen(Color.Black)
        Pena.DashStyle = Drawing2D.DashStyle.DashDot

        ZAG.DrawLine(Pena, LINEX(3), LINEY(3), LINEX(17) + 40, LINEY(3))
        ZAG.DrawLine(Pena, LINEX(3), LINEY(3), LINEX(3), LINEY(17) - 20)
        ZAG.DrawString("X", FONTAP, Brushes.Black, LINEX(17) + 40, LINEY(3) + 8)
        ZAG.DrawString("Y", FONTAP, Brushes.Black, LINEX(3) - 12, LINEY(17) - 28)
        Pena.Dispose()
    End Sub
    '===============================================================
    Private Sub ANTEI(ByVal ANG As Graphics)
        L1 = 0.5
        L2 = 1
        L3 = 1.5
        ' Fixed pixel coordinates for two bands, both 200 px wide. Points 1–4 trace the left,
        ' bottom and right sides of an upper band from y 180 to 240, and points 5–8 the same sides
        ' of a lower band from 240 to 290. Each loop below draws three segments, leaving the tops
        ' open.
        LINEX(1) = 180 : LINEY(1) = 180
        LINEX(2) = 180 : LINEY(2) = 240
        LINEX(3) = 380 : LINEY(3) = 240
        LINEX(4) = 380 : LINEY(4) = 180
        LINEX(5) = 180 : LINEY(5) = 240
        LINEX(6) = 180 : LINEY(6) = 290
        LINEX(7) = 380 : LINEY(7) = 290
        LINEX(8) = 380 : LINEY(8) = 240

        For I = 1 To 3
            ANG.DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
        Next
        For I = 5 To 7
            ANG.DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
        Next

        ' Arrowheads at points 6 and 7 point outward, with wings toward the centre, turning the
        ' lower band's bottom edge into the dimension labelled B.
        X1 = 4 : Y1 = 2
        ANG.DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(6) + X1, LINEY(6) - Y1)
        ANG.DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(6) + X1, LINEY(6) + Y1)
        ANG.DrawLine(Pens.Black, LINEX(7), LINEY(7), LINEX(7) - X1, LINEY(7) - Y1)
        ANG.DrawLine(Pens.Black, LINEX(7), LINEY(7), LINEX(7) - X1, LINEY(7) + Y1)
        ' Point 2 is the corner the bands share and gets a filled 8 px dot. The H shaft runs 30 px
        ' to its right, 2 px above, with its head pointing left onto it. The V shaft comes 30 px
        ' down from above with its head pointing down onto it.
        ANG.FillEllipse(Brushes.Black, LINEX(2) - 4, LINEY(2) - 4, 8, 8)
        X1 = 8 : Y1 = 4
        ANG.DrawLine(Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + 30, LINEY(2) - 2)
        ANG.DrawLine(Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + X1, LINEY(2) - 2 - Y1)
        ANG.DrawLine(Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + X1, LINEY(2) - 2 + Y1)
        X1 = 4 : Y1 = 8
        ANG.DrawLine(Pens.Black, LINEX(2) - 2, LINEY(2) - 30, LINEX(2) - 2, LINEY(2))
        ANG.DrawLine(Pens.Black, LINEX(2) - 2, LINEY(2), LINEX(2) - 2 - X1, LINEY(2) - Y1)
        ANG.DrawLine(Pens.Black, LINEX(2) - 2, LINEY(2), LINEX(2) - 2 + X1, LINEY(2) - Y1)
        ' Draws the upper half of a 32 px circle around point 2, because GDI+ angles run clockwise
        ' from +X, so 180° to 360° passes through the top. The arc's right end at LINEX(2) + 16
        ' gets a downward head.
        ANG.DrawArc(Pens.Black, LINEX(2) - 16, LINEY(2) - 16, 32, 32, 180, 180)
        ANG.DrawLine(Pens.Black, LINEX(2) + 16, LINEY(2), LINEX(2) + 16 - X1, LINEY(2) - Y1)
        ANG.DrawLine(Pens.Black, LINEX(2) + 16, LINEY(2), LINEX(2) + 16 + X1, LINEY(2) - Y1)

        ' Labels are placed at fixed pixel offsets from point 2 so they sit beside the V and H
        ' arrows, the arc and the dot.
        ANG.DrawString("V", FONTAP, Brushes.Black, LINEX(2) - 4, LINEY(2) - 48)
        ANG.DrawString("H", FONTAP, Brushes.Black, LINEX(2) + 30, LINEY(2) - 16)
        ANG.DrawString("M", FONTAP, Brushes.Black, LINEX(2) + 12, LINEY(2) + 8)
        ANG.DrawString("B", FONTAP, Brushes.Black, LINEX(2) - 16, LINEY(2) + 4)

        ' C(49) gives the width in metres, drawn with stringFormat01 at the midpoint of the 6–7
        ' line, 16 px above it.
        TBNO = "B = " & Format$(C(49), "##0.000") & " m"
        ANG.DrawString(TBNO, FONTAP, Brushes.Black, (LINEX(6) + LINEX(7)) / 2, (LINEY(6) + LINEY(7)) / 2 - 16, stringFormat01)
    End Sub
End Class
