' Draws two fixed-layout sketches with dimensions onto a Graphics object supplied by the caller.
' SANKAKU draws a box over a triangular wedge, adding a horizontal dimension X and a qmax label.
' TENTO draws the same box over a closed rectangle. Both subs use the class-level LINEX/LINEY
' arrays as scratch coordinate tables and overwrite every point they use before drawing, so
' neither depends on values left by the other. Both mark point 2 with arrows labelled V, H, M and
' B, a dimension e measured from a dash-dot centre line, and a bottom width dimension whose text
' comes from C(49).
Option Strict Off
Option Explicit On
Imports System
Imports System.Drawing
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード"

#End Region

    ''' <summary>
    ''' Coordinates are absolute pixels. The upper box spans x 180 to 380 and y 180 to 240, and the
    ''' wedge below runs from (180,290) up to (330,240).
    ''' </summary>
    Private Sub SANKAKU(ByVal SAN As Graphics)

        L1 = 0.5
        L2 = 1.0
        L3 = 1.5

        ' Points 1 to 4 form the upper box, open at the top, and the first loop joins them in
        ' order.
        LINEX(1) = 180
        LINEY(1) = 180

        LINEX(2) = 180
        LINEY(2) = 240	  'P1

        LINEX(3) = 380
        LINEY(3) = 240	 'P2

        LINEX(4) = 380
        LINEY(4) = 180

        ' Points 5 to 7 trace the left edge and bottom of the lower part, and point 7 is joined
        ' back to point 3 to close the right side.
        LINEX(5) = 180
        LINEY(5) = 290	 'KD

        LINEX(6) = 180
        LINEY(6) = 340

        LINEX(7) = 380
        LINEY(7) = 340

        LINEX(8) = 330
        LINEY(8) = 240	 'K2

        ' Points 9 and 10 are the ends of the dash-dot centre line at x 280, which reaches y 350
        ' so it passes the bottom dimension at y 340.
        LINEX(9) = 280
        LINEY(9) = 170
        LINEX(10) = 280

        LINEY(10) = 350

        ' Point 11 sits on the centre line and point 12 is 30 pixels to its left; the segment
        ' between them, with a head at each end, is the dimension labelled e, and 12 to 13 is a
        ' downward arrow to the box's bottom edge.
        LINEX(11) = 280
        LINEY(11) = 190	  'YA'

        LINEX(12) = 250
        LINEY(12) = 190	  'YAP

        LINEX(13) = 250
        LINEY(13) = 240

        ' Points 14 and 15 give the 150 pixel horizontal dimension labelled X, which ends under
        ' point 8.
        LINEX(14) = 180
        LINEY(14) = 315

        LINEX(15) = 330
        LINEY(15) = 315

        ' Only this dash-dot pen is created here, so it is the only one disposed; Pens.Black is a
        ' shared stock pen.
        With SAN
            Dim CL As New Pen(Color.Black)
            CL.DashStyle = Drawing2D.DashStyle.DashDot
            .DrawLine(CL, LINEX(9), LINEY(9), LINEX(10), LINEY(10))
            CL.Dispose()
        End With
        With SAN
            For I = 1 To 3
                SAN.DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next I

            ' The loop stops at 6 so the bottom runs 5 to 6 to 7 with no segment from 7 to 8; the
            ' right side is drawn separately from 7 to 3.
            For I = 5 To 6
                SAN.DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next I

            SAN.DrawLine(Pens.Black, LINEX(7), LINEY(7), LINEX(3), LINEY(3))
            SAN.DrawLine(Pens.Black, LINEX(2), LINEY(2), LINEX(5), LINEY(5))
            ' The slanted edge from (180,290) to point 8 at (330,240) closes a triangle with
            ' points 2 and 5, and the segment from 8 to 15 below is the extension line for X.
            SAN.DrawLine(Pens.Black, LINEX(5), LINEY(5), LINEX(8), LINEY(8))
            SAN.DrawLine(Pens.Black, LINEX(14), LINEY(14), LINEX(15), LINEY(15))
            SAN.DrawLine(Pens.Black, LINEX(8), LINEY(8), LINEX(15), LINEY(15))

            SAN.DrawLine(Pens.Black, LINEX(11), LINEY(11), LINEX(12), LINEY(12))

            ' Each arrowhead is two short strokes from its tip. With X1 at 4 and Y1 at 2, point 6
            ' at (180,340) gets strokes to (184,338) and (184,342), so the head points left;
            ' subtracting X1, as at point 7, points the head right.
            X1 = 4
            Y1 = 2
            SAN.DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(6) + X1, LINEY(6) - Y1)
            SAN.DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(6) + X1, LINEY(6) + Y1)

            SAN.DrawLine(Pens.Black, LINEX(7), LINEY(7), LINEX(7) - X1, LINEY(7) - Y1)
            SAN.DrawLine(Pens.Black, LINEX(7), LINEY(7), LINEX(7) - X1, LINEY(7) + Y1)

            SAN.DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(12) + X1, LINEY(12) - Y1)  'YAP'
            SAN.DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(12) + X1, LINEY(12) + Y1)

            SAN.DrawLine(Pens.Black, LINEX(11), LINEY(11), LINEX(11) - X1, LINEY(11) - Y1)
            SAN.DrawLine(Pens.Black, LINEX(11), LINEY(11), LINEX(11) - X1, LINEY(11) + Y1)

            SAN.DrawLine(Pens.Black, LINEX(14), LINEY(14), LINEX(14) + X1, LINEY(14) - Y1)
            SAN.DrawLine(Pens.Black, LINEX(14), LINEY(14), LINEX(14) + X1, LINEY(14) + Y1)

            SAN.DrawLine(Pens.Black, LINEX(15), LINEY(15), LINEX(15) - X1, LINEY(15) - Y1)
            SAN.DrawLine(Pens.Black, LINEX(15), LINEY(15), LINEX(15) - X1, LINEY(15) + Y1)

            ' A dot of radius 4 centred on point 2 marks where the arrows meet.
            SAN.FillEllipse(Brushes.Black, LINEX(2) - 4, LINEY(2) - 4, 8, 8)

            ' The 8 by 4 head belongs to the horizontal arrow, whose tip is at (180,238) and whose
            ' shaft runs 30 pixels right, so the arrow points left at point 2.
            X1 = 8
            Y1 = 4

            SAN.DrawLine(Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + 30, LINEY(2) - 2)
            SAN.DrawLine(Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + X1, LINEY(2) - 2 - Y1)
            SAN.DrawLine(Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + X1, LINEY(2) - 2 + Y1)

            ' Switching to 4 by 8 makes the heads point down, as on the vertical arrow from
            ' (178,210) to its tip at (178,240). These values stay in force for the arc head and
            ' the 12 to 13 arrow, so reordering these blocks changes those heads.
            X1 = 4
            Y1 = 8
            SAN.DrawLine(Pens.Black, LINEX(2) - 2, LINEY(2) - 30, LINEX(2) - 2, LINEY(2))
            SAN.DrawLine(Pens.Black, LINEX(2) - 2, LINEY(2), LINEX(2) - 2 - X1, LINEY(2) - Y1)
            SAN.DrawLine(Pens.Black, LINEX(2) - 2, LINEY(2), LINEX(2) - 2 + X1, LINEY(2) - Y1)

            ' The 32 pixel box is centred on point 2, and a start of 180 with a sweep of 180 draws
            ' the upper half circle because GDI+ angles run clockwise with y downward. Its head
            ' sits at the right end, (196,240), and points down.
            SAN.DrawArc(Pens.Black, LINEX(2) - 16, LINEY(2) - 16, 32, 32, 180, 180)
            SAN.DrawLine(Pens.Black, LINEX(2) + 16, LINEY(2), LINEX(2) + 16 - X1, LINEY(2) - Y1)
            SAN.DrawLine(Pens.Black, LINEX(2) + 16, LINEY(2), LINEX(2) + 16 + X1, LINEY(2) - Y1)

            SAN.DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(13), LINEY(13))
            SAN.DrawLine(Pens.Black, LINEX(13), LINEY(13), LINEX(13) - X1, LINEY(13) - Y1)
            SAN.DrawLine(Pens.Black, LINEX(13), LINEY(13), LINEX(13) + X1, LINEY(13) - Y1)
            SAN.DrawString("V", FONTAP, Brushes.Black, LINEX(2) - 4, LINEY(2) - 48)
            SAN.DrawString("H", FONTAP, Brushes.Black, LINEX(2) + 30, LINEY(2) - 16)
            SAN.DrawString("M", FONTAP, Brushes.Black, LINEX(2) + 12, LINEY(2) + 8)
            SAN.DrawString("B", FONTAP, Brushes.Black, LINEX(2) - 16, LINEY(2) + 4)
            ' The e label is centred at x 265 over the 11 to 12 segment, 16 pixels above it.
            SAN.DrawString("e", FONTAP, Brushes.Black, (LINEX(11) + LINEX(12)) / 2, LINEY(12) - 16, stringFormat01)
            ' The qmax label is placed at point 1's x, minus 4, level with the middle of the 2 to
            ' 5 edge: y 265 minus 8.
            SAN.DrawString("qmax", FONTAP, Brushes.Black, LINEX(1) - 4, (LINEY(2) + LINEY(5)) / 2 - 8, stringFormat02)
            SAN.DrawString("X", FONTAP, Brushes.Black, (LINEX(14) + LINEX(15)) / 2, (LINEY(14) + LINEY(15)) / 2 - 16, stringFormat01)
            ' The "##0.000" format keeps at least one integer digit and exactly three decimals, so
            ' a C(49) of 2.5 prints "B = 2.500 m" and 12.3456 prints "B = 12.346 m".
            TBNO = "B = " + Format(C(49), "##0.000") + " m"
            ' The text is centred at (280,324), 16 pixels above the bottom dimension line.
            SAN.DrawString(TBNO, FONTAP, Brushes.Black, (LINEX(6) + LINEX(7)) / 2, (LINEY(6) + LINEY(7)) / 2 - 16, stringFormat01)
        End With

    End Sub


    ''' <summary>
    ''' Draws the same box, arrows and labels as SANKAKU, but the lower part is a closed 200 by 50
    ''' rectangle, with no slanted edge, qmax label or X dimension.
    ''' </summary>
    Private Sub TENTO(ByVal TEN As Graphics)

        L1 = 0.5
        L2 = 1.0
        L3 = 1.5


        LINEX(1) = 180
        LINEY(1) = 180

        LINEX(2) = 180
        LINEY(2) = 240	  'P1

        LINEX(3) = 380
        LINEY(3) = 240	 'P2

        LINEX(4) = 380
        LINEY(4) = 180

        ' Point 5 coincides with point 2, so the rectangle 5-6-7-8 shares its top edge with the
        ' bottom edge of the box.
        LINEX(5) = 180
        LINEY(5) = 240	 'KD

        LINEX(6) = 180
        LINEY(6) = 290

        LINEX(7) = 380
        LINEY(7) = 290

        LINEX(8) = 380
        LINEY(8) = 240	 'K2

        ' The centre line ends at y 300, just past the rectangle's bottom at y 290.
        LINEX(9) = 280
        LINEY(9) = 170
        LINEX(10) = 280
        LINEY(10) = 300
        LINEX(11) = 280
        LINEY(11) = 190	  'YA'

        LINEX(12) = 250
        LINEY(12) = 190	  'YAP

        LINEX(13) = 250
        LINEY(13) = 240

        With TEN
            Dim CL As New Pen(Color.Black)
            CL.DashStyle = Drawing2D.DashStyle.DashDot
            .DrawLine(CL, LINEX(9), LINEY(9), LINEX(10), LINEY(10))

            CL.Dispose()
        End With


        With TEN
            For I = 1 To 3
                TEN.DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next I
            ' The loop runs to 7 so that segment 7 to 8 closes the right side. The heads at 6 and
            ' 7 therefore sit on the rectangle's bottom edge, which also serves as the B
            ' dimension.
            For I = 5 To 7
                TEN.DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next I

            TEN.DrawLine(Pens.Black, LINEX(11), LINEY(11), LINEX(12), LINEY(12))

            X1 = 4
            Y1 = 2
            TEN.DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(6) + X1, LINEY(6) - Y1)
            TEN.DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(6) + X1, LINEY(6) + Y1)

            TEN.DrawLine(Pens.Black, LINEX(7), LINEY(7), LINEX(7) - X1, LINEY(7) - Y1)
            TEN.DrawLine(Pens.Black, LINEX(7), LINEY(7), LINEX(7) - X1, LINEY(7) + Y1)

            TEN.DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(12) + X1, LINEY(12) - Y1)  'YAP'
            TEN.DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(12) + X1, LINEY(12) + Y1)

            TEN.DrawLine(Pens.Black, LINEX(11), LINEY(11), LINEX(11) - X1, LINEY(11) - Y1)
            TEN.DrawLine(Pens.Black, LINEX(11), LINEY(11), LINEX(11) - X1, LINEY(11) + Y1)


            TEN.FillEllipse(Brushes.Black, LINEX(2) - 4, LINEY(2) - 4, 8, 8)

            X1 = 8
            Y1 = 4

            TEN.DrawLine(Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + 30, LINEY(2) - 2)
            TEN.DrawLine(Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + X1, LINEY(2) - 2 - Y1)
            TEN.DrawLine(Pens.Black, LINEX(2), LINEY(2) - 2, LINEX(2) + X1, LINEY(2) - 2 + Y1)

            X1 = 4
            Y1 = 8
            TEN.DrawLine(Pens.Black, LINEX(2) - 2, LINEY(2) - 30, LINEX(2) - 2, LINEY(2))
            TEN.DrawLine(Pens.Black, LINEX(2) - 2, LINEY(2), LINEX(2) - 2 - X1, LINEY(2) - Y1)
            TEN.DrawLine(Pens.Black, LINEX(2) - 2, LINEY(2), LINEX(2) - 2 + X1, LINEY(2) - Y1)


            TEN.DrawArc(Pens.Black, LINEX(2) - 16, LINEY(2) - 16, 32, 32, 180, 180)
            TEN.DrawLine(Pens.Black, LINEX(2) + 16, LINEY(2), LINEX(2) + 16 - X1, LINEY(2) - Y1)
            TEN.DrawLine(Pens.Black, LINEX(2) + 16, LINEY(2), LINEX(2) + 16 + X1, LINEY(2) - Y1)

            ' The downward head at point 13 (250,240) relies on the X1 of 4 and Y1 of 8 set just
            ' above.
            TEN.DrawLine(Pens.Black, LINEX(12), LINEY(12), LINEX(13), LINEY(13))
            TEN.DrawLine(Pens.Black, LINEX(13), LINEY(13), LINEX(13) - X1, LINEY(13) - Y1)
            TEN.DrawLine(Pens.Black, LINEX(13), LINEY(13), LINEX(13) + X1, LINEY(13) - Y1)
            TEN.DrawString("V", FONTAP, Brushes.Black, LINEX(2) - 4, LINEY(2) - 48)
            TEN.DrawString("H", FONTAP, Brushes.Black, LINEX(2) + 30, LINEY(2) - 16)
            TEN.DrawString("M", FONTAP, Brushes.Black, LINEX(2) + 12, LINEY(2) + 8)
            TEN.DrawString("B", FONTAP, Brushes.Black, LINEX(2) - 16, LINEY(2) + 4)
            TEN.DrawString("e", FONTAP, Brushes.Black, (LINEX(11) + LINEX(12)) / 2, LINEY(12) - 16, stringFormat01)
            TBNO = "B = " + Format(C(49), "##0.000") + " m"
            ' The text is centred at (280,274), inside the rectangle just above its bottom edge.
            TEN.DrawString(TBNO, FONTAP, Brushes.Black, (LINEX(6) + LINEX(7)) / 2, (LINEY(6) + LINEY(7)) / 2 - 16, stringFormat01)
        End With

    End Sub


End Class
