' Draws two scaled sketches onto a Graphics passed in by the caller. HASIRA draws a member between
' supports A and B, labelled with span L and load W; MOKU draws an outline labelled with
' dimensions h, B, T and H and with arrows PH and Pv. Both read model coordinates from the
' form-level X and Y arrays, set XMAX and YMAX, call GraphicsCALC, and then use SSCALE, PLANX1 and
' PLANY1 to convert to pixels, so XMAX and YMAX must be set before that call. They share the
' LINEX/LINEY point buffers and use D(1) = 1 to choose tf units over kN.
Option Strict Off
Option Explicit On
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    '***************************************************************************************
    '*       HASIRA PLAN
    '***************************************************************************************
    Private Sub HASIRA(ByVal HAS As System.Drawing.Graphics)
        ' The extent passed to GraphicsCALC: width is X(22) - X(21), and height is the magnitude
        ' of Y(23) plus Y(25), which suggests Y(23) is expected to lie at or below zero.
        XMAX = X(22) - X(21)
        YMAX = System.Math.Abs(Y(23)) + Y(25)
        GraphicsCALC()

        L1 = 0.5 : L2 = 1.0# : L3 = 1.5#

        ' Shifts the origin by the magnitudes of X(24) and Y(23) so that negative offsets land on
        ' the plan corner. For example, with X(24) = -1, SSCALE = 50 and PLANX1 = 20, LINEX(24) =
        ' 70 and point 28 lands at 20. Y is added here, so model Y grows downward on screen,
        ' unlike in MOKU.
        LINEX(24) = PLANX1 + (System.Math.Abs(X(24)) + 0) * SSCALE : LINEY(24) = PLANY1 + (System.Math.Abs(Y(23)) + 0) * SSCALE
        LINEX(25) = LINEX(24) + X(22) * SSCALE : LINEY(25) = LINEY(24) + Y(22) * SSCALE
        LINEX(26) = LINEX(24) + X(23) * SSCALE : LINEY(26) = LINEY(24) + Y(23) * SSCALE
        ' Points 27 and 30 repeat 24 and 25 so that the single polyline loop below can jump back
        ' to each support and continue without extra draw calls.
        LINEX(27) = LINEX(24) : LINEY(27) = LINEY(24)
        LINEX(28) = LINEX(24) + X(24) * SSCALE : LINEY(28) = LINEY(24) + Y(24) * SSCALE
        LINEX(29) = LINEX(24) + X(25) * SSCALE : LINEY(29) = LINEY(24) + Y(25) * SSCALE
        LINEX(30) = LINEX(25) : LINEY(30) = LINEY(25)
        LINEX(31) = LINEX(24) + X(26) * SSCALE : LINEY(31) = LINEY(24) + Y(26) * SSCALE
        LINEX(32) = LINEX(24) + X(27) * SSCALE : LINEY(32) = LINEY(24) + Y(27) * SSCALE

        ' Draws the connected chain 24→25→26→27(=24)→28→29→30(=25); I + 1 reaches 30, so every
        ' point up to 30 must be filled first.
        For I = 24 To 29
            HAS.DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
        Next

        ' Segment 31–32 is not part of the chain and is drawn separately.
        HAS.DrawLine(Pens.Black, LINEX(31), LINEY(31), LINEX(32), LINEY(32))

        ' Each support gets a triangle 10 px wide and 10 px tall, with its apex on the support
        ' point.
        HAS.DrawLine(Pens.Black, LINEX(24), LINEY(24), LINEX(24) - 5, LINEY(24) + 10)
        HAS.DrawLine(Pens.Black, LINEX(24), LINEY(24), LINEX(24) + 5, LINEY(24) + 10)
        HAS.DrawLine(Pens.Black, LINEX(24) - 5, LINEY(24) + 10, LINEX(24) + 5, LINEY(24) + 10)
        HAS.DrawLine(Pens.Black, LINEX(25), LINEY(25), LINEX(25) - 5, LINEY(25) + 10)
        HAS.DrawLine(Pens.Black, LINEX(25), LINEY(25), LINEX(25) + 5, LINEY(25) + 10)
        HAS.DrawLine(Pens.Black, LINEX(25) - 5, LINEY(25) + 10, LINEX(25) + 5, LINEY(25) + 10)

        ' Arrow barbs 4 px back and 2 px to each side. The heads at 28 and 29 open toward each
        ' other and mark the ends of the L dimension line; the head at 32 marks the X line.
        X1 = 4 : Y1 = 2
        HAS.DrawLine(Pens.Black, LINEX(28), LINEY(28), LINEX(28) + X1, LINEY(28) - Y1)
        HAS.DrawLine(Pens.Black, LINEX(28), LINEY(28), LINEX(28) + X1, LINEY(28) + Y1)
        HAS.DrawLine(Pens.Black, LINEX(29), LINEY(29), LINEX(29) - X1, LINEY(29) - Y1)
        HAS.DrawLine(Pens.Black, LINEX(29), LINEY(29), LINEX(29) - X1, LINEY(29) + Y1)
        HAS.DrawLine(Pens.Black, LINEX(32), LINEY(32), LINEX(32) - X1, LINEY(32) - Y1)
        HAS.DrawLine(Pens.Black, LINEX(32), LINEY(32), LINEX(32) - X1, LINEY(32) + Y1)

        HAS.DrawString("A", FONTAP, Brushes.Black, LINEX(24) - 16, LINEY(24) + 10)
        HAS.DrawString("B", FONTAP, Brushes.Black, LINEX(25) + 4, LINEY(25) + 10)

        TBNO = "L = " & Format(D(155), "##0.000") & " m"
        ' The span text is placed 16 px above the midpoint of 28–29 and aligned by stringFormat01.
        HAS.DrawString(TBNO, FONTAP, Brushes.Black, (LINEX(28) + LINEX(29)) / 2, LINEY(28) - 16, stringFormat01)
        HAS.DrawString("X", FONTAP, Brushes.Black, LINEX(32) + 2, LINEY(32) - 10)

        ' D(1) = 1 selects tf/m; any other value prints kN/m. The number C(83) is printed
        ' unchanged either way, with no conversion.
        If D(1) = 1.0# Then
            TBNO = "W = " & Format(C(83), "###,##0.0000") & " tf/m"
        Else
            TBNO = "W = " & Format(C(83), "###,##0.0000") & " kN/m"
        End If
        LINE1 = HAS.MeasureString(TBNO, FONTAP).Width
        ' After rotating −90° the text runs upward from the origin. Adding half its measured width
        ' centres it on points 25–26. For example, with LINEY(25) = 100, LINEY(26) = 200 and width
        ' 60, the origin is at y = 180 and the text spans 180 to 120, centred at 150.
        HAS.TranslateTransform(LINEX(26) + 8, (LINEY(25) + LINEY(26)) / 2 + (LINE1 / 2))
        HAS.RotateTransform(-90)
        HAS.DrawString(TBNO, FONTAP, Brushes.Black, 0, 0)
        ' The transform is reset so later drawing on the same Graphics is not rotated.
        HAS.ResetTransform()
    End Sub
    '***************************************************************************************
    '*       MOKUZAI PLAN
    '***************************************************************************************
    Private Sub MOKU(ByVal MO As System.Drawing.Graphics)
        ' Width is X(7) − X(9) and height is Y(7) − Y(20). These feed GraphicsCALC before LINEX(3)
        ' uses SSCALE.
        XMAX = X(7) - X(9) : YMAX = Y(7) - Y(20)
        GraphicsCALC()

        L1 = 0.5 : L2 = 1.0# : L3 = 1.5#
        ' Y is subtracted from LINEY(3) in every point below, so model Y grows upward on screen.
        ' The |Y(7)| shift puts point 17 (model Y(7)) at PLANY1 when Y(7) is positive.
        LINEX(3) = PLANX1 + (System.Math.Abs(X(9)) + 0) * SSCALE : LINEY(3) = PLANY1 + (System.Math.Abs(Y(7)) + 0) * SSCALE

        ' Point 2 is pulled 8 px left of X(8).
        LINEX(2) = LINEX(3) + X(8) * SSCALE - 8 : LINEY(2) = LINEY(3) - Y(8) * SSCALE
        LINEX(4) = LINEX(3) + X(19) * SSCALE : LINEY(4) = LINEY(3) - Y(19) * SSCALE
        LINEX(5) = LINEX(3) + X(20) * SSCALE : LINEY(5) = LINEY(3) - Y(20) * SSCALE
        LINEX(6) = LINEX(3) + X(3) * SSCALE : LINEY(6) = LINEY(3) - Y(3) * SSCALE
        LINEX(7) = LINEX(3) + X(13) * SSCALE : LINEY(7) = LINEY(3) - Y(13) * SSCALE
        LINEX(8) = LINEX(3) + X(14) * SSCALE : LINEY(8) = LINEY(3) - Y(14) * SSCALE
        LINEX(9) = LINEX(3) + X(1) * SSCALE : LINEY(9) = LINEY(3) - Y(1) * SSCALE
        LINEX(10) = LINEX(3) + X(2) * SSCALE : LINEY(10) = LINEY(3) - Y(2) * SSCALE
        LINEX(11) = LINEX(3) + X(5) * SSCALE : LINEY(11) = LINEY(3) - Y(5) * SSCALE
        LINEX(12) = LINEX(3) + X(15) * SSCALE : LINEY(12) = LINEY(3) - Y(15) * SSCALE
        LINEX(13) = LINEX(3) + X(16) * SSCALE : LINEY(13) = LINEY(3) - Y(16) * SSCALE
        LINEX(14) = LINEX(3) + X(17) * SSCALE : LINEY(14) = LINEY(3) - Y(17) * SSCALE
        ' Point 15 repeats 11 so the first loop returns to 11 before going on to 16. Points 19, 21
        ' and 22 likewise repeat 9, 6 and 10 for the second loop.
        LINEX(15) = LINEX(11) : LINEY(15) = LINEY(11)
        LINEX(16) = LINEX(3) + X(18) * SSCALE : LINEY(16) = LINEY(3) - Y(18) * SSCALE
        LINEX(17) = LINEX(3) + X(7) * SSCALE : LINEY(17) = LINEY(3) - Y(7) * SSCALE
        LINEX(18) = LINEX(3) + X(4) * SSCALE : LINEY(18) = LINEY(3) - Y(4) * SSCALE
        LINEX(19) = LINEX(3) + X(1) * SSCALE : LINEY(19) = LINEY(3) - Y(1) * SSCALE
        LINEX(20) = LINEX(3) + X(0) * SSCALE : LINEY(20) = LINEY(3) - Y(0) * SSCALE
        LINEX(21) = LINEX(3) + X(3) * SSCALE : LINEY(21) = LINEY(3) - Y(3) * SSCALE
        LINEX(22) = LINEX(3) + X(2) * SSCALE : LINEY(22) = LINEY(3) - Y(2) * SSCALE
        ' Point 23 sits at the x of point 14, two thirds of the way from point 12 toward point 13;
        ' the force arrows start there.
        LINEX(23) = LINEX(14) : LINEY(23) = LINEY(12) + (LINEY(13) - LINEY(12)) * 2 / 3
        LINEX(24) = LINEX(3) + X(21) * SSCALE : LINEY(24) = LINEY(3) - Y(21) * SSCALE
        LINEX(25) = LINEX(3) + X(22) * SSCALE : LINEY(25) = LINEY(3) - Y(22) * SSCALE

        ' Draws two separate chains, 2 through 16 and 17 through 22. There is no segment 16–17, so
        ' the chains stay disconnected.
        For I = 2 To 15
            MO.DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
        Next
        For I = 17 To 21
            MO.DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
        Next
        ' Extra edges close shapes the loops cannot reach: 6–14, and the 9–24–25–11 outline
        ' carrying the T dimension.
        MO.DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(14), LINEY(14))
        MO.DrawLine(Pens.Black, LINEX(9), LINEY(9), LINEX(24), LINEY(24))
        MO.DrawLine(Pens.Black, LINEX(11), LINEY(11), LINEX(25), LINEY(25))
        MO.DrawLine(Pens.Black, LINEX(24), LINEY(24), LINEX(25), LINEY(25))

        X1 = 2 : Y1 = 4

        MO.DrawLine(Pens.Black, LINEX(7), LINEY(7), LINEX(7) - X1, LINEY(7) - Y1)
        MO.DrawLine(Pens.Black, LINEX(7), LINEY(7), LINEX(7) + X1, LINEY(7) - Y1)
        MO.DrawLine(Pens.Black, LINEX(8), LINEY(8), LINEX(8) - X1, LINEY(8) + Y1)
        MO.DrawLine(Pens.Black, LINEX(8), LINEY(8), LINEX(8) + X1, LINEY(8) + Y1)
        MO.DrawLine(Pens.Black, LINEX(13), LINEY(13), LINEX(13) - X1, LINEY(13) - Y1)
        MO.DrawLine(Pens.Black, LINEX(13), LINEY(13), LINEX(13) + X1, LINEY(13) - Y1)
        MO.DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(12) - X1, LINEY(12) + Y1)
        MO.DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(12) + X1, LINEY(12) + Y1)

        X1 = 4 : Y1 = 2
        MO.DrawLine(Pens.Black, LINEX(4), LINEY(4), LINEX(4) + X1, LINEY(4) - Y1)
        MO.DrawLine(Pens.Black, LINEX(4), LINEY(4), LINEX(4) + X1, LINEY(4) + Y1)
        MO.DrawLine(Pens.Black, LINEX(5), LINEY(5), LINEX(5) - X1, LINEY(5) - Y1)
        MO.DrawLine(Pens.Black, LINEX(5), LINEY(5), LINEX(5) - X1, LINEY(5) + Y1)
        MO.DrawLine(Pens.Black, LINEX(24), LINEY(24), LINEX(24) + X1, LINEY(24) - Y1)
        MO.DrawLine(Pens.Black, LINEX(24), LINEY(24), LINEX(24) + X1, LINEY(24) + Y1)
        MO.DrawLine(Pens.Black, LINEX(25), LINEY(25), LINEX(25) - X1, LINEY(25) - Y1)
        MO.DrawLine(Pens.Black, LINEX(25), LINEY(25), LINEX(25) - X1, LINEY(25) + Y1)

        MO.DrawString("A", FONTAP, Brushes.Black, LINEX(19) - 18, LINEY(19) - 16)
        MO.DrawString("B", FONTAP, Brushes.Black, LINEX(3) - 18, LINEY(3) + 4)
        MO.DrawString("C", FONTAP, Brushes.Black, LINEX(6) - 4, LINEY(6) + 4)
        MO.DrawString("D", FONTAP, Brushes.Black, LINEX(10) - 4, LINEY(10) - 16)

        TBNO = "h = " & Format(D(183), "##0.000") & " m"
        LINE1 = MO.MeasureString(TBNO, FONTAP).Width
        ' The h label is rotated by −(90 + C(0)) degrees, so C(0) tilts it from vertical. Half the
        ' text width is again added to centre it on 7–8.
        MO.TranslateTransform(LINEX(7) + (LINEX(7) - LINEX(8)) / 3 - 14, (LINEY(7) + LINEY(8)) / 2 + (LINE1 / 2))
        MO.RotateTransform(-(90 + C(0)))
        MO.DrawString(TBNO, FONTAP, Brushes.Black, 0, 0)
        MO.ResetTransform()

        TBNO = "B = " & Format(D(184), "##0.000") & " m"
        LINE1 = MO.MeasureString(TBNO, FONTAP).Width
        ' B and T are centred 16 px above the midpoints of their dimension lines through
        ' stringFormat01. LINE1 is measured but not used in this placement.
        MO.DrawString(TBNO, FONTAP, Brushes.Black, (LINEX(4) + LINEX(5)) / 2, (LINEY(4) + LINEY(5)) / 2 - 16, stringFormat01)
        TBNO = "T = " & Format(D(185), "##0.000") & " m"
        LINE1 = MO.MeasureString(TBNO, FONTAP).Width
        MO.DrawString(TBNO, FONTAP, Brushes.Black, (LINEX(24) + LINEX(25)) / 2, (LINEY(24) + LINEY(25)) / 2 - 16, stringFormat01)
        TBNO = "H = " & Format(H1, "##0.000") & " m"
        LINE1 = MO.MeasureString(TBNO, FONTAP).Width
        ' H is placed 16 px left of point 12 and rotated −90°, centred on 12–13 as in HASIRA.
        MO.TranslateTransform(LINEX(12) - 16, (LINEY(12) + LINEY(13)) / 2 + (LINE1 / 2))
        MO.RotateTransform(-90)
        MO.DrawString(TBNO, FONTAP, Brushes.Black, 0, 0)
        MO.ResetTransform()

        X1 = 4 : Y1 = 2
        ' A 20 px horizontal line and a 20 px vertical line both start at point 23, each with its
        ' arrowhead at 23.
        MO.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + 20, LINEY(23))
        MO.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) - Y1)
        MO.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) + Y1)

        X1 = 2 : Y1 = 4
        MO.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23), LINEY(23) - 20)
        MO.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) - X1, LINEY(23) - Y1)
        MO.DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) - Y1)

        ' PH sums C(8) through C(10) and Pv sums C(11) through C(13); D(1) chooses only the unit
        ' text. The two labels stack 15 px and 30 px above point 23.
        If D(1) = 1.0# Then
            DAT1 = "PH= " & Format(C(8) + C(9) + C(10), "#,##0.000") & " tf"
            DAT2 = "Pv= " & Format(C(11) + C(12) + C(13), "#,##0.000") & " tf"
        Else
            DAT1 = "PH= " & Format(C(8) + C(9) + C(10), "#,##0.000") & " kN"
            DAT2 = "Pv= " & Format(C(11) + C(12) + C(13), "#,##0.000") & " kN"
        End If
        MO.DrawString(DAT1, FONTAP, Brushes.Black, LINEX(23) + 5, LINEY(23) - 15)
        MO.DrawString(DAT2, FONTAP, Brushes.Black, LINEX(23) + 5, LINEY(23) - 30)
    End Sub
End Class
