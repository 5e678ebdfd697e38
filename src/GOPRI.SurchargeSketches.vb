' Draws three sketch figures onto a Graphics surface supplied by the caller, working through
' class-level fields such as the LINEX and LINEY pixel arrays, L1 to L3, X1 and Y1, SSCALE, PLANX1
' and PLANY1. The first two scale model coordinates from X and Y into pixels around one anchor
' point and draw the same outline labeled B, D, E and F. The second also adds a hatched band
' labeled q. The third ignores X and Y and draws a fixed-pixel trapezoid diagram with force arrows
' and a width label taken from C(49). Each routine overwrites shared LINEX and LINEY entries, so
' points left by one call are not valid for another.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D

Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Outline sketch with margins: XMAX and YMAX get extra room (0.5 across, 2 down), and the
    ''' anchor is shifted by L1 and L3 to sit inside that room.
    ''' </summary>
    Private Sub ZYOUSAIDO(ByVal ZY As Graphics)
        ' The extents must be set before GraphicsCALC, which runs before PLANX1, PLANY1 and SSCALE
        ' are read below.
        XMAX = (X(7) - X(9)) + 0.5
        YMAX = (Y(7) - Y(20) + 2)
        Call GraphicsCALC()
        L1 = 0.5 : L2 = 1 : L3 = 1.5
        ' Anchor point B. With PLANX1 = PLANY1 = 10, SSCALE = 20, X(9) = -2 and Y(7) = 3, LINEX(3)
        ' = 10 + 2.5*20 = 60 and LINEY(3) = 10 + 4.5*20 = 100. Point 1 then lands at x 20, which
        ' is 0.5 units right of PLANX1. Point 17 lands at y 40, which is 1.5 units below PLANY1.
        LINEX(3) = CInt(PLANX1 + (Math.Abs(X(9)) + L1) * SSCALE) : LINEY(3) = CInt(PLANY1 + (Math.Abs(Y(7)) + L3) * SSCALE)
        ' Each point is the anchor plus the model offset times SSCALE. Y is subtracted because
        ' screen y grows downward, so Y(8) = 1 at SSCALE 20 puts point 2 20 pixels above B.
        LINEX(1) = CInt(LINEX(3) + X(9) * SSCALE) : LINEY(1) = CInt(LINEY(3) - Y(9) * SSCALE)
        LINEX(2) = CInt(LINEX(3) + X(8) * SSCALE) : LINEY(2) = CInt(LINEY(3) - Y(8) * SSCALE)
        LINEX(4) = CInt(LINEX(3) + X(19) * SSCALE) : LINEY(4) = CInt(LINEY(3) - Y(19) * SSCALE)
        LINEX(5) = CInt(LINEX(3) + X(20) * SSCALE) : LINEY(5) = CInt(LINEY(3) - Y(20) * SSCALE)
        LINEX(6) = CInt(LINEX(3) + X(3) * SSCALE) : LINEY(6) = CInt(LINEY(3) - Y(3) * SSCALE)
        LINEX(7) = CInt(LINEX(3) + X(13) * SSCALE) : LINEY(7) = CInt(LINEY(3) - Y(13) * SSCALE)
        LINEX(8) = CInt(LINEX(3) + X(14) * SSCALE) : LINEY(8) = CInt(LINEY(3) - Y(14) * SSCALE)
        LINEX(9) = CInt(LINEX(3) + X(1) * SSCALE) : LINEY(9) = CInt(LINEY(3) - Y(1) * SSCALE)
        LINEX(10) = CInt(LINEX(3) + X(2) * SSCALE) : LINEY(10) = CInt(LINEY(3) - Y(2) * SSCALE)
        LINEX(11) = CInt(LINEX(3) + X(5) * SSCALE) : LINEY(11) = CInt(LINEY(3) - Y(5) * SSCALE)
        ' Points 12 and 13 get an extra fixed 48-pixel shift right that does not follow SSCALE.
        LINEX(12) = CInt(LINEX(3) + X(15) * SSCALE + 48) : LINEY(12) = CInt(LINEY(3) - Y(15) * SSCALE)
        LINEX(13) = CInt(LINEX(3) + X(16) * SSCALE + 48) : LINEY(13) = CInt(LINEY(3) - Y(16) * SSCALE)
        LINEX(14) = CInt(LINEX(3) + X(17) * SSCALE) : LINEY(14) = CInt(LINEY(3) - Y(17) * SSCALE)
        LINEX(15) = LINEX(11) : LINEY(15) = LINEY(11)
        LINEX(16) = CInt(LINEX(3) + X(18) * SSCALE) : LINEY(16) = CInt(LINEY(3) - Y(18) * SSCALE)
        LINEX(17) = CInt(LINEX(3) + X(7) * SSCALE) : LINEY(17) = CInt(LINEY(3) - Y(7) * SSCALE)
        LINEX(18) = CInt(LINEX(3) + X(4) * SSCALE) : LINEY(18) = CInt(LINEY(3) - Y(4) * SSCALE)
        LINEX(19) = CInt(LINEX(3) + X(1) * SSCALE) : LINEY(19) = CInt(LINEY(3) - Y(1) * SSCALE)
        LINEX(20) = CInt(LINEX(3) + X(0) * SSCALE) : LINEY(20) = CInt(LINEY(3) - Y(0) * SSCALE)
        LINEX(21) = CInt(LINEX(3) + X(3) * SSCALE) : LINEY(21) = CInt(LINEY(3) - Y(3) * SSCALE)
        LINEX(22) = CInt(LINEX(3) + X(2) * SSCALE) : LINEY(22) = CInt(LINEY(3) - Y(2) * SSCALE)
        '基本
        With ZY
            ' Closed outline through points 1, 2, B(3), 6, D(10), 9 and back to B, then the branch
            ' E(18) to 17 and the segment D to F(11).
            .DrawLine(Pens.Black, LINEX(1), LINEY(1), LINEX(2), LINEY(2))
            .DrawLine(Pens.Black, LINEX(2), LINEY(2), LINEX(3), LINEY(3))
            .DrawLine(Pens.Black, LINEX(3), LINEY(3), LINEX(6), LINEY(6))
            .DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(10), LINEY(10))
            .DrawLine(Pens.Black, LINEX(10), LINEY(10), LINEX(9), LINEY(9))
            .DrawLine(Pens.Black, LINEX(9), LINEY(9), LINEX(3), LINEY(3))
            .DrawLine(Pens.Black, LINEX(18), LINEY(18), LINEX(17), LINEY(17))
            .DrawLine(Pens.Black, LINEX(18), LINEY(18), LINEX(10), LINEY(10))
            .DrawLine(Pens.Black, LINEX(10), LINEY(10), LINEX(11), LINEY(11))
            ' Labels use fixed pixel nudges from their points, so their spacing does not scale.
            .DrawString("B", FONTAP, Brushes.Black, LINEX(3) - 4, LINEY(3) + 4)
            .DrawString("D", FONTAP, Brushes.Black, LINEX(10) - 4, LINEY(10) - 16)
            .DrawString("E", FONTAP, Brushes.Black, LINEX(18) - 4, LINEY(18) - 16)
            .DrawString("F", FONTAP, Brushes.Black, LINEX(11) - 4, LINEY(11) - 16)
        End With
    End Sub

    ''' <summary>
    ''' Same outline as ZYOUSAIDO but with no margins, plus a band of height L1 drawn above F and E.
    ''' </summary>
    Private Sub ZYOUSAI(ByVal ZS As Graphics)
        XMAX = (X(7) - X(9))
        YMAX = (Y(7) - Y(20))
        Call GraphicsCALC()
        L1 = 0.8 : L2 = 1 : L3 = 1.5
        ' The + 0 terms replace the L1 and L3 margins, so with X(9) negative point 1 falls exactly
        ' on PLANX1.
        LINEX(3) = CInt(PLANX1 + (Math.Abs(X(9)) + 0) * SSCALE) : LINEY(3) = CInt(PLANY1 + (Math.Abs(Y(7)) + 0) * SSCALE)
        LINEX(1) = CInt(LINEX(3) + X(9) * SSCALE) : LINEY(1) = CInt(LINEY(3) - Y(9) * SSCALE)
        LINEX(2) = CInt(LINEX(3) + X(8) * SSCALE) : LINEY(2) = CInt(LINEY(3) - Y(8) * SSCALE)
        LINEX(4) = CInt(LINEX(3) + X(19) * SSCALE) : LINEY(4) = CInt(LINEY(3) - Y(19) * SSCALE)
        LINEX(5) = CInt(LINEX(3) + X(20) * SSCALE) : LINEY(5) = CInt(LINEY(3) - Y(20) * SSCALE)
        LINEX(6) = CInt(LINEX(3) + X(3) * SSCALE) : LINEY(6) = CInt(LINEY(3) - Y(3) * SSCALE)
        LINEX(7) = CInt(LINEX(3) + X(13) * SSCALE) : LINEY(7) = CInt(LINEY(3) - Y(13) * SSCALE)
        LINEX(8) = CInt(LINEX(3) + X(14) * SSCALE) : LINEY(8) = CInt(LINEY(3) - Y(14) * SSCALE)
        LINEX(9) = CInt(LINEX(3) + X(1) * SSCALE) : LINEY(9) = CInt(LINEY(3) - Y(1) * SSCALE)
        LINEX(10) = CInt(LINEX(3) + X(2) * SSCALE) : LINEY(10) = CInt(LINEY(3) - Y(2) * SSCALE)
        LINEX(11) = CInt(LINEX(3) + X(5) * SSCALE) : LINEY(11) = CInt(LINEY(3) - Y(5) * SSCALE)
        LINEX(12) = CInt(LINEX(3) + X(15) * SSCALE + 48) : LINEY(12) = CInt(LINEY(3) - Y(15) * SSCALE)
        LINEX(13) = CInt(LINEX(3) + X(16) * SSCALE + 48) : LINEY(13) = CInt(LINEY(3) - Y(16) * SSCALE)
        LINEX(14) = CInt(LINEX(3) + X(17) * SSCALE) : LINEY(14) = CInt(LINEY(3) - Y(17) * SSCALE)
        LINEX(15) = LINEX(11) : LINEY(15) = LINEY(11)
        LINEX(16) = CInt(LINEX(3) + X(18) * SSCALE) : LINEY(16) = CInt(LINEY(3) - Y(18) * SSCALE)
        LINEX(17) = CInt(LINEX(3) + X(7) * SSCALE) : LINEY(17) = CInt(LINEY(3) - Y(7) * SSCALE)
        LINEX(18) = CInt(LINEX(3) + X(4) * SSCALE) : LINEY(18) = CInt(LINEY(3) - Y(4) * SSCALE)
        LINEX(19) = CInt(LINEX(3) + X(1) * SSCALE) : LINEY(19) = CInt(LINEY(3) - Y(1) * SSCALE)
        LINEX(20) = CInt(LINEX(3) + X(0) * SSCALE) : LINEY(20) = CInt(LINEY(3) - Y(0) * SSCALE)
        LINEX(21) = CInt(LINEX(3) + X(3) * SSCALE) : LINEY(21) = CInt(LINEY(3) - Y(3) * SSCALE)
        LINEX(22) = CInt(LINEX(3) + X(2) * SSCALE) : LINEY(22) = CInt(LINEY(3) - Y(2) * SSCALE)
        ' Point 23 is L1 = 0.8 model units straight above F; at SSCALE 20 that is 16 pixels.
        LINEX(23) = LINEX(11) : LINEY(23) = CInt(LINEY(11) - L1 * SSCALE)
        ' Point 24 takes E's x and point 23's y, so 23-24 is a level line at the band top between
        ' E and F.
        LINEX(24) = LINEX(18) : LINEY(24) = LINEY(23)
        ' The pen and hatch brush are created per call and disposed after drawing.
        Dim pn As New Pen(Color.Black)
        Dim hb As New HatchBrush(HatchStyle.Vertical, Color.Black, Color.White)
        '基本
        With ZS
            .DrawLine(Pens.Black, LINEX(1), LINEY(1), LINEX(2), LINEY(2))
            .DrawLine(Pens.Black, LINEX(2), LINEY(2), LINEX(3), LINEY(3))
            .DrawLine(Pens.Black, LINEX(3), LINEY(3), LINEX(6), LINEY(6))
            .DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(10), LINEY(10))
            .DrawLine(Pens.Black, LINEX(10), LINEY(10), LINEX(9), LINEY(9))
            .DrawLine(Pens.Black, LINEX(9), LINEY(9), LINEX(3), LINEY(3))
            .DrawLine(Pens.Black, LINEX(18), LINEY(18), LINEX(17), LINEY(17))
            .DrawLine(Pens.Black, LINEX(18), LINEY(18), LINEX(10), LINEY(10))
            .DrawLine(Pens.Black, LINEX(10), LINEY(10), LINEX(11), LINEY(11))
            .DrawLine(Pens.Black, LINEX(18), LINEY(18), LINEX(24), LINEY(24))
            .DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(11), LINEY(11))
            .DrawLine(Pens.Black, LINEX(23), LINEY(23), LINEX(24), LINEY(24))
            ' The hatched strip is a fixed 16 pixels tall, hanging down from the band top. Its
            ' width LINEX(23) - LINEX(24) is positive only when F lies right of E. The strip
            ' matches the band height only when 0.8*SSCALE is 16.
            .FillRectangle(hb, LINEX(24), LINEY(24), LINEX(23) - LINEX(24), 16)
            .DrawRectangle(pn, LINEX(24), LINEY(24), LINEX(23) - LINEX(24) - 0, 16)
            ' The q label is centred across the band, 24 pixels above its top.
            .DrawString("q", FONTAP, Brushes.Black, (LINEX(23) + LINEX(24)) / 2, LINEY(24) - 24, stringFormat01)
            .DrawString("B", FONTAP, Brushes.Black, LINEX(3) - 4, LINEY(3) + 4)
            .DrawString("D", FONTAP, Brushes.Black, CInt(LINEX(10)), LINEY(10) - 16)
            .DrawString("E", FONTAP, Brushes.Black, LINEX(18) - 12, LINEY(18) - 16)
            .DrawString("F", FONTAP, Brushes.Black, CInt(LINEX(11)), LINEY(11) - 18)

        End With
        pn.Dispose()
        hb.Dispose()
    End Sub

    ''' <summary>
    ''' Fixed-pixel diagram that reads nothing from X, Y or SSCALE; only the width text depends on
    ''' C(49).
    ''' </summary>
    Private Sub DAIKEI(ByVal DAI As Graphics)
        L1 = 0.5 : L2 = 1 : L3 = 1.5
        ' Points 1 to 4 form the open top block and 5 to 8 the lower outline. Points 9 and 10 end
        ' the centre line, 11 and 12 end the e offset, and 13 is the foot of the downward arrow.
        LINEX(1) = 180 : LINEY(1) = 180
        LINEX(2) = 180 : LINEY(2) = 240
        LINEX(3) = 380 : LINEY(3) = 240
        LINEX(4) = 380 : LINEY(4) = 180
        LINEX(5) = 180 : LINEY(5) = 290
        LINEX(6) = 180 : LINEY(6) = 340
        LINEX(7) = 380 : LINEY(7) = 340
        LINEX(8) = 380 : LINEY(8) = 275
        LINEX(9) = 280 : LINEY(9) = 170
        LINEX(10) = 280 : LINEY(10) = 350
        LINEX(11) = 280 : LINEY(11) = 190
        LINEX(12) = 250 : LINEY(12) = 190
        LINEX(13) = 250 : LINEY(13) = 240
        Dim CL As Pen
        With DAI
            CL = New Pen(Color.Black)
            CL.DashStyle = DashStyle.DashDot
            .DrawLine(CL, LINEX(9), LINEY(9), LINEX(10), LINEY(10))
            For I = 1 To 3
                .DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next
            For I = 5 To 7
                .DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next
            .DrawLine(Pens.Black, LINEX(2), LINEY(2), LINEX(5), LINEY(5))
            .DrawLine(Pens.Black, LINEX(5), LINEY(5), LINEX(8), LINEY(8))
            .DrawLine(Pens.Black, LINEX(8), LINEY(8), LINEX(3), LINEY(3))
            .DrawLine(Pens.Black, LINEX(11), LINEY(11), LINEX(12), LINEY(12))
            ' X1 and Y1 are reused as arrowhead length and half-width. Here 4 and 2 give small
            ' horizontal heads at points 6, 7, 11 and 12.
            X1 = 4 : Y1 = 2
            .DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(6) + X1, LINEY(6) - Y1)
            .DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(6) + X1, LINEY(6) + Y1)
            .DrawLine(Pens.Black, LINEX(7), LINEY(7), LINEX(7) - X1, LINEY(7) - Y1)
            .DrawLine(Pens.Black, LINEX(7), LINEY(7), LINEX(7) - X1, LINEY(7) + Y1)
            .DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(12) + X1, LINEY(12) - Y1)
            .DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(12) + X1, LINEY(12) + Y1)
            .DrawLine(Pens.Black, LINEX(11), LINEY(11), LINEX(11) - X1, LINEY(11) - Y1)
            .DrawLine(Pens.Black, LINEX(11), LINEY(11), LINEX(11) - X1, LINEY(11) + Y1)
            ' Filled dot of radius 4 centred on point 2, the point the V, H and M arrows are drawn
            ' around.
            .FillEllipse(Brushes.Black, LINEX(2) - 4, LINEY(2) - 4, 8, 8)
            X1 = 8 : Y1 = 4
            ' The H arrow is 30 pixels long, 2 pixels above the point, with an 8 by 4 head at its
            ' left end.
            .DrawLine(Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + 30, LINEY(2) - 2)
            .DrawLine(Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + X1, LINEY(2) - 2 - Y1)
            .DrawLine(Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + X1, LINEY(2) - 2 + Y1)
            X1 = 4 : Y1 = 8
            ' The V arrow comes down 30 pixels, 2 pixels left of the point, with its head at the
            ' point.
            .DrawLine(Pens.Black, LINEX(2) - 2, LINEY(2) - 30, LINEX(2) - 2, LINEY(2))
            .DrawLine(Pens.Black, LINEX(2) - 2, LINEY(2), LINEX(2) - 2 - X1, LINEY(2) - Y1)
            .DrawLine(Pens.Black, LINEX(2) - 2, LINEY(2), LINEX(2) - 2 + X1, LINEY(2) - Y1)
            ' GDI+ measures angles clockwise from the x axis, so start 180 with sweep 180 traces
            ' the upper half circle of radius 16. The head at its right end makes the M arrow.
            .DrawArc(Pens.Black, LINEX(2) - 16, LINEY(2) - 16, 32, 32, 180, 180)
            .DrawLine(Pens.Black, LINEX(2) + 16, LINEY(2), LINEX(2) + 16 - X1, LINEY(2) - Y1)
            .DrawLine(Pens.Black, LINEX(2) + 16, LINEY(2), LINEX(2) + 16 + X1, LINEY(2) - Y1)
            ' Downward arrow from the end of offset e to the trapezoid top at y 240.
            .DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(13), LINEY(13))
            .DrawLine(Pens.Black, LINEX(13), LINEY(13), LINEX(13) - X1, LINEY(13) - Y1)
            .DrawLine(Pens.Black, LINEX(13), LINEY(13), LINEX(13) + X1, LINEY(13) - Y1)
            .DrawString("V", FONTAP, Brushes.Black, LINEX(2) - 4, LINEY(2) - 48)
            .DrawString("H", FONTAP, Brushes.Black, LINEX(2) + 30, LINEY(2) - 16)
            .DrawString("M", FONTAP, Brushes.Black, LINEX(2) + 12, LINEY(2) + 8)
            .DrawString("B", FONTAP, Brushes.Black, LINEX(2) - 16, LINEY(2) + 4)
            .DrawString("e", FONTAP, Brushes.Black, (LINEX(11) + LINEX(12)) / 2, LINEY(12) - 16, stringFormat01)
            ' qmax is aligned by stringFormat02 against the left edge, near the middle of edge
            ' 2-5. qmin sits 4 pixels right of edge 3-8.
            .DrawString("qmax", FONTAP, Brushes.Black, CInt(LINEX(1) - 4), (LINEY(2) + LINEY(5)) / 2 - 8, stringFormat02)
            .DrawString("qmin", FONTAP, Brushes.Black, CInt(LINEX(3) + 4), (LINEY(3) + LINEY(8)) / 2 - 8)
            TBNO = "B = " & VB.Format(C(49), "##0.000") & " m"
            .DrawString(TBNO, FONTAP, Brushes.Black, (LINEX(6) + LINEX(7)) / 2, (LINEY(6) + LINEY(7)) / 2 - 16, stringFormat01)
        End With

        CL.Dispose()
    End Sub

End Class
