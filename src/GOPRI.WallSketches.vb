' Draws a scaled outline sketch onto a supplied Graphics surface from the form's shared X and Y
' coordinate arrays, then adds point letters, dimension texts and the summed horizontal and
' vertical load values. DODOME and KIWAKU each set XMAX and YMAX from the coordinates first,
' because GraphicsCALC reads them to choose the integer scale SSCALE. Only after that are the
' screen points in LINEX and LINEY computed and drawn. All of this passes through class-level
' fields, so LINEX, LINEY, SSCALE, X1 and Y1 keep their last values between calls. KIWAKU differs
' by placing the load-arrow point 23, marking points 7 and 8 with arrowheads instead of dots, and
' reading h from D(142) rather than D(110).
Option Strict Off
Option Explicit On

Partial Public Class GOPRI
	Inherits System.Windows.Forms.Form
	


    ''' <summary>
    ''' Draws the sketch onto DM. The load arrows and their texts are placed at LINEX(23) and
    ''' LINEY(23) as they currently stand in the shared arrays, because this method does not assign
    ''' them; KIWAKU does.
    ''' </summary>
    Private Sub DODOME(ByVal DM As System.Drawing.Graphics)

        ' Extents of the drawing in model units, with X(9) as the left edge, X(7) the right, Y(20)
        ' the bottom and Y(7) the top. GraphicsCALC divides the plan size by these, so they must
        ' be set before the call.
        XMAX = X(7) - X(9)
        YMAX = Y(7) - Y(20)

        'CALCULATE GRAPHICS SCALE 
        Call GraphicsCALC()

        L1 = 0.5
        L2 = 1
        L3 = 1.5

        ' Screen position of model (0,0). Shifting by |X(9)| and |Y(7)| puts a negative X(9) at
        ' PLANX1 and a positive Y(7) at PLANY1. Example: PLANX1=20, X(9)=-1.2 and SSCALE=33 give
        ' LINEX(3)=59.6, and then LINEX(1)=59.6-39.6=20.
        LINEX(3) = PLANX1 + (Math.Abs(X(9)) + 0) * SSCALE
        LINEY(3) = PLANY1 + (Math.Abs(Y(7)) + 0) * SSCALE

        ' Each point is an offset from the origin. Y is subtracted because screen Y grows downward
        ' while model Y grows upward.
        LINEX(1) = LINEX(3) + X(9) * SSCALE
        LINEY(1) = LINEY(3) - Y(9) * SSCALE

        LINEX(2) = LINEX(3) + X(8) * SSCALE
        LINEY(2) = LINEY(3) - Y(8) * SSCALE

        LINEX(4) = LINEX(3) + X(19) * SSCALE
        LINEY(4) = LINEY(3) - Y(19) * SSCALE

        LINEX(5) = LINEX(3) + X(20) * SSCALE
        LINEY(5) = LINEY(3) - Y(20) * SSCALE

        LINEX(6) = LINEX(3) + X(3) * SSCALE
        LINEY(6) = LINEY(3) - Y(3) * SSCALE

        LINEX(7) = LINEX(3) + X(13) * SSCALE
        LINEY(7) = LINEY(3) - Y(13) * SSCALE

        LINEX(8) = LINEX(3) + X(14) * SSCALE
        LINEY(8) = LINEY(3) - Y(14) * SSCALE

        LINEX(9) = LINEX(3) + X(1) * SSCALE
        LINEY(9) = LINEY(3) - Y(1) * SSCALE

        LINEX(10) = LINEX(3) + X(2) * SSCALE
        LINEY(10) = LINEY(3) - Y(2) * SSCALE

        LINEX(11) = LINEX(3) + X(5) * SSCALE
        LINEY(11) = LINEY(3) - Y(5) * SSCALE

        LINEX(12) = LINEX(3) + X(15) * SSCALE
        LINEY(12) = LINEY(3) - Y(15) * SSCALE

        LINEX(13) = LINEX(3) + X(16) * SSCALE
        LINEY(13) = LINEY(3) - Y(16) * SSCALE

        LINEX(14) = LINEX(3) + X(17) * SSCALE
        LINEY(14) = LINEY(3) - Y(17) * SSCALE

        ' Point 15 repeats point 11, so the chain drawn below returns to that corner before it
        ' continues to point 16.
        LINEX(15) = LINEX(11)
        LINEY(15) = LINEY(11)

        LINEX(16) = LINEX(3) + X(18) * SSCALE
        LINEY(16) = LINEY(3) - Y(18) * SSCALE

        LINEX(17) = LINEX(3) + X(7) * SSCALE
        LINEY(17) = LINEY(3) - Y(7) * SSCALE

        LINEX(18) = LINEX(3) + X(4) * SSCALE
        LINEY(18) = LINEY(3) - Y(4) * SSCALE

        ' Points 19 to 22 reuse X(1), X(0), X(3) and X(2), so this second chain meets the first
        ' one at points 9, 6 and 10.
        LINEX(19) = LINEX(3) + X(1) * SSCALE
        LINEY(19) = LINEY(3) - Y(1) * SSCALE

        LINEX(20) = LINEX(3) + X(0) * SSCALE
        LINEY(20) = LINEY(3) - Y(0) * SSCALE

        LINEX(21) = LINEX(3) + X(3) * SSCALE
        LINEY(21) = LINEY(3) - Y(3) * SSCALE

        LINEX(22) = LINEX(3) + X(2) * SSCALE
        LINEY(22) = LINEY(3) - Y(2) * SSCALE

        'UPPER and LOWER WALL **********

        'BACK WALL

        With DM
            For I = 1 To 15
                .DrawLine(System.Drawing.Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next I
            ' A separate chain from point 17 to point 22. No segment joins 16 to 17.
            For I = 17 To 21
                .DrawLine(System.Drawing.Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next I

            ' Extra edge from point 6 to point 14, outside both chains.
            .DrawLine(System.Drawing.Pens.Black, LINEX(6), LINEY(6), LINEX(14), LINEY(14))

            ' Arrowheads on the vertical 12–13 segment. Wings 2 px sideways and 4 px up at point
            ' 13 make that arrow point down. Wings 4 px down at point 12 make it point up.
            X1 = +2
            Y1 = +4
            .DrawLine(System.Drawing.Pens.Black, LINEX(13), LINEY(13), LINEX(13) - X1, LINEY(13) - Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(13), LINEY(13), LINEX(13) + X1, LINEY(13) - Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(12), LINEY(12), LINEX(12) - X1, LINEY(12) + Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(12), LINEY(12), LINEX(12) + X1, LINEY(12) + Y1)

            ' Arrowheads on the horizontal 4–5 segment. Wings toward +X at point 4 point the arrow
            ' left, and wings toward −X at point 5 point it right.
            X1 = +4
            Y1 = +2
            .DrawLine(System.Drawing.Pens.Black, LINEX(4), LINEY(4), LINEX(4) + X1, LINEY(4) - Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(4), LINEY(4), LINEX(4) + X1, LINEY(4) + Y1)

            .DrawLine(System.Drawing.Pens.Black, LINEX(5), LINEY(5), LINEX(5) - X1, LINEY(5) - Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(5), LINEY(5), LINEX(5) - X1, LINEY(5) + Y1)

            'POINT
            .FillEllipse(System.Drawing.Brushes.Black, LINEX(7) - 2, LINEY(7) - 2, 4, 4)
            .FillEllipse(System.Drawing.Brushes.Black, LINEX(8) - 2, LINEY(8) - 2, 4, 4)

            ' WRITE THE NUMBER OF A POINT
            .DrawString("A", FONTAP, Brushes.Black, LINEX(19) - 18, LINEY(19) - 16)
            ' Letter B sits at the model origin, and the other letters use points 19, 6 and 10.
            ' The pixel offsets move each letter off the line.
            .DrawString("B", FONTAP, Brushes.Black, LINEX(3) - 18, LINEY(3) + 4)
            .DrawString("C", FONTAP, Brushes.Black, LINEX(6) - 4, LINEY(6) + 4)
            .DrawString("D", FONTAP, Brushes.Black, LINEX(10) - 4, LINEY(10) - 16)


            'DIMENSION INDICATION
            ''h
            TBNO = "h = " & Format(D(110), "##0.000") & " m"
            ' Text width in pixels, used below to centre the rotated label on its segment.
            LINE1 = CInt(.MeasureString(TBNO, FONTAP).Width)

            ' Moves the origin beside the 7–8 segment, one third of their X gap past point 7, and
            ' to their mid-height plus half the text width. After rotating by -(90+C(0)) degrees
            ' the text runs upward, so it ends up centred on that midpoint. Example: a width of 60
            ' starts the text 30 px below the midpoint.
            .TranslateTransform(LINEX(7) + (LINEX(7) - LINEX(8)) / 3 - 14, (LINEY(7) + LINEY(8)) / 2 + LINE1 / 2 - 4)
            .RotateTransform(-(90 + C(0)))
            .DrawString(TBNO, FONTAP, Brushes.Black, 0, 0)
            ' The reset is required, or the following DrawString calls would still be translated
            ' and rotated.
            .ResetTransform()

            ''b
            TBNO = "B = " & Format(C(49), "##0.000") & " m"
            LINE1 = CInt(.MeasureString(TBNO, FONTAP).Width)
            ' Places the label between points 4 and 5, 16 px above them, laid out by
            ' stringFormat01.
            .DrawString(TBNO, FONTAP, Brushes.Black, (LINEX(4) + LINEX(5)) / 2, (LINEY(4) + LINEY(5)) / 2 - 16, stringFormat01)

            'H
            TBNO = "H = " & Format(H1, "##0.000") & " m"
            LINE1 = CInt(.MeasureString(TBNO, FONTAP).Width)
            ' Uses the same centring as h but with a plain -90 degree turn, 16 px left of point
            ' 12.
            .TranslateTransform(LINEX(12) - 16, (LINEY(12) + LINEY(13)) / 2 + LINE1 / 2)
            .RotateTransform(-90)
            .DrawString(TBNO, FONTAP, Brushes.Black, 0, 0)
            .ResetTransform()

            X1 = +4
            Y1 = +2
            ' Load arrows at point 23. A 20 px stem runs right with its head at point 23 pointing
            ' left, then a 20 px stem runs up with its head pointing down.
            .DrawLine(System.Drawing.Pens.Black, LINEX(23), LINEY(23), LINEX(23) + 20, LINEY(23))
            .DrawLine(System.Drawing.Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) - Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) + Y1)

            X1 = +2
            Y1 = +4
            .DrawLine(System.Drawing.Pens.Black, LINEX(23), LINEY(23), LINEX(23), LINEY(23) - 20)
            .DrawLine(System.Drawing.Pens.Black, LINEX(23), LINEY(23), LINEX(23) - X1, LINEY(23) - Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) - Y1)

            ' D(1)=1 selects tf as the unit and any other value selects kN. The values shown are
            ' C(8)+C(9)+C(10) and C(11)+C(12)+C(13), formatted with a thousands separator and
            ' three decimals, so 1234.5 shows as 1,234.500.
            If D(1) = 1 Then
                DAT1 = "PH= " & Format((C(8) + C(9) + C(10)), "#,##0.000") & " tf"
                DAT2 = "Pv= " & Format((C(11) + C(12) + C(13)), "#,##0.000") & " tf"
            Else
                DAT1 = "PH= " & Format((C(8) + C(9) + C(10)), "#,##0.000") & " kN"
                DAT2 = "Pv= " & Format((C(11) + C(12) + C(13)), "#,##0.000") & " kN"
            End If

            ' The two texts are stacked 15 and 30 px above point 23, just right of the vertical
            ' stem.
            .DrawString(DAT1, FONTAP, Brushes.Black, LINEX(23) + 5, LINEY(23) - 15)
            .DrawString(DAT2, FONTAP, Brushes.Black, LINEX(23) + 5, LINEY(23) - 30)


        End With
    End Sub


    ''' <summary>
    ''' Chooses one pixels-per-unit scale for both axes. Int truncates each ratio and the smaller
    ''' one is kept so the sketch fits both ways. Example: PLANSIZEX=300 with XMAX=4.5 gives 66, and
    ''' PLANSIZEY=200 with YMAX=6 gives 33, so SSCALE=33.
    ''' </summary>
    Private Sub GraphicsCALC()
        SSCALE = 1
        XSCALE = Int(PLANSIZEX / XMAX)
        YSCALE = Int(PLANSIZEY / YMAX)

        ' A ratio below 1 truncates to 0. Forcing 1 still draws the sketch at one pixel per unit,
        ' which can then run past the plan area.
        If XSCALE = 0 Then
            XSCALE = 1
        End If

        If YSCALE = 0 Then
            YSCALE = 1
        End If

        If XSCALE > YSCALE Then
            SSCALE = YSCALE
        Else
            SSCALE = XSCALE
        End If

    End Sub

    ''' <summary>
    ''' Draws the same sketch as DODOME onto KI and also computes point 23 for the load arrows. The
    ''' two methods each carry their own copy of the point table, so a change to one layout does not
    ''' reach the other.
    ''' </summary>
    Private Sub KIWAKU(ByVal KI As System.Drawing.Graphics)

        XMAX = X(7) - X(9)
        YMAX = Y(7) - Y(20)

        'CALCULATE GRAPHICS SCALE 
        Call GraphicsCALC()

        L1 = 0.5
        L2 = 1
        L3 = 1.5

        LINEX(3) = PLANX1 + (Math.Abs(X(9)) + 0) * SSCALE
        LINEY(3) = PLANY1 + (Math.Abs(Y(7)) + 0) * SSCALE

        LINEX(1) = LINEX(3) + X(9) * SSCALE
        LINEY(1) = LINEY(3) - Y(9) * SSCALE

        LINEX(2) = LINEX(3) + X(8) * SSCALE
        LINEY(2) = LINEY(3) - Y(8) * SSCALE

        LINEX(4) = LINEX(3) + X(19) * SSCALE
        LINEY(4) = LINEY(3) - Y(19) * SSCALE

        LINEX(5) = LINEX(3) + X(20) * SSCALE
        LINEY(5) = LINEY(3) - Y(20) * SSCALE

        LINEX(6) = LINEX(3) + X(3) * SSCALE
        LINEY(6) = LINEY(3) - Y(3) * SSCALE

        LINEX(7) = LINEX(3) + X(13) * SSCALE
        LINEY(7) = LINEY(3) - Y(13) * SSCALE

        LINEX(8) = LINEX(3) + X(14) * SSCALE
        LINEY(8) = LINEY(3) - Y(14) * SSCALE

        LINEX(9) = LINEX(3) + X(1) * SSCALE
        LINEY(9) = LINEY(3) - Y(1) * SSCALE

        LINEX(10) = LINEX(3) + X(2) * SSCALE
        LINEY(10) = LINEY(3) - Y(2) * SSCALE

        LINEX(11) = LINEX(3) + X(5) * SSCALE
        LINEY(11) = LINEY(3) - Y(5) * SSCALE

        LINEX(12) = LINEX(3) + X(15) * SSCALE
        LINEY(12) = LINEY(3) - Y(15) * SSCALE

        LINEX(13) = LINEX(3) + X(16) * SSCALE
        LINEY(13) = LINEY(3) - Y(16) * SSCALE

        LINEX(14) = LINEX(3) + X(17) * SSCALE
        LINEY(14) = LINEY(3) - Y(17) * SSCALE

        LINEX(15) = LINEX(11)
        LINEY(15) = LINEY(11)

        LINEX(16) = LINEX(3) + X(18) * SSCALE
        LINEY(16) = LINEY(3) - Y(18) * SSCALE

        LINEX(17) = LINEX(3) + X(7) * SSCALE
        LINEY(17) = LINEY(3) - Y(7) * SSCALE

        LINEX(18) = LINEX(3) + X(4) * SSCALE
        LINEY(18) = LINEY(3) - Y(4) * SSCALE

        LINEX(19) = LINEX(3) + X(1) * SSCALE
        LINEY(19) = LINEY(3) - Y(1) * SSCALE

        LINEX(20) = LINEX(3) + X(0) * SSCALE
        LINEY(20) = LINEY(3) - Y(0) * SSCALE

        LINEX(21) = LINEX(3) + X(3) * SSCALE
        LINEY(21) = LINEY(3) - Y(3) * SSCALE

        LINEX(22) = LINEX(3) + X(2) * SSCALE
        LINEY(22) = LINEY(3) - Y(2) * SSCALE

        LINEX(23) = LINEX(14)
        ' Point 23 takes point 14's X and lies two thirds of the way from point 12 toward point 13
        ' vertically. Example: LINEY(12)=200 and LINEY(13)=50 give 200+(-150)*2/3=100.
        LINEY(23) = LINEY(12) + (LINEY(13) - LINEY(12)) * 2 / 3


        'UPPER and LOWER WALL **********

        'BACK WALL

        Dim CL As New System.Drawing.Pen(System.Drawing.Color.Black)

        CL.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot

        With KI
            For I = 1 To 15
                .DrawLine(System.Drawing.Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next I
            For I = 17 To 21
                .DrawLine(System.Drawing.Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next I

            .DrawLine(System.Drawing.Pens.Black, LINEX(6), LINEY(6), LINEX(14), LINEY(14))

            X1 = +2
            Y1 = +4
            ' Here points 7 and 8 get arrowheads, pointing down at 7 and up at 8, where DODOME
            ' draws dots.
            .DrawLine(System.Drawing.Pens.Black, LINEX(7), LINEY(7), LINEX(7) - X1, LINEY(7) - Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(7), LINEY(7), LINEX(7) + X1, LINEY(7) - Y1)

            .DrawLine(System.Drawing.Pens.Black, LINEX(8), LINEY(8), LINEX(8) - X1, LINEY(8) + Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(8), LINEY(8), LINEX(8) + X1, LINEY(8) + Y1)

            .DrawLine(System.Drawing.Pens.Black, LINEX(13), LINEY(13), LINEX(13) - X1, LINEY(13) - Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(13), LINEY(13), LINEX(13) + X1, LINEY(13) - Y1)

            .DrawLine(System.Drawing.Pens.Black, LINEX(12), LINEY(12), LINEX(12) - X1, LINEY(12) + Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(12), LINEY(12), LINEX(12) + X1, LINEY(12) + Y1)

            X1 = +4
            Y1 = +2
            .DrawLine(System.Drawing.Pens.Black, LINEX(4), LINEY(4), LINEX(4) + X1, LINEY(4) - Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(4), LINEY(4), LINEX(4) + X1, LINEY(4) + Y1)

            .DrawLine(System.Drawing.Pens.Black, LINEX(5), LINEY(5), LINEX(5) - X1, LINEY(5) - Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(5), LINEY(5), LINEX(5) - X1, LINEY(5) + Y1)

            ' WRITE THE NUMBER OF A POINT
            .DrawString("A", FONTAP, Brushes.Black, LINEX(19) - 18, LINEY(19) - 16)
            .DrawString("B", FONTAP, Brushes.Black, LINEX(3) - 18, LINEY(3) + 4)
            .DrawString("C", FONTAP, Brushes.Black, LINEX(6) - 4, LINEY(6) + 4)
            .DrawString("D", FONTAP, Brushes.Black, LINEX(10) - 4, LINEY(10) - 16)


            'DIMENSION INDICATION
            ''h
            TBNO = "h = " & Format(D(142), "##0.000") & " m"
            LINE1 = CInt(.MeasureString(TBNO, FONTAP).Width)

            ' The offset is 16 px, with no -4 vertical adjustment, so this label sits slightly
            ' differently from the one in DODOME.
            .TranslateTransform(LINEX(7) + (LINEX(7) - LINEX(8)) / 3 - 16, (LINEY(7) + LINEY(8)) / 2 + LINE1 / 2)

            .RotateTransform(-(90 + C(0)))
            .DrawString(TBNO, FONTAP, Brushes.Black, 0, 0)
            .ResetTransform()

            ''b
            TBNO = "B = " & Format(C(49), "##0.000") & " m"
            LINE1 = CInt(.MeasureString(TBNO, FONTAP).Width)

            .DrawString(TBNO, FONTAP, Brushes.Black, (LINEX(4) + LINEX(5)) / 2, (LINEY(4) + LINEY(5)) / 2 - 16, stringFormat01)

            'H
            TBNO = "H = " & Format(H1, "##0.000") & " m"
            LINE1 = CInt(.MeasureString(TBNO, FONTAP).Width)
            .TranslateTransform(LINEX(12) - 16, (LINEY(12) + LINEY(13)) / 2 + LINE1 / 2)
            .RotateTransform(-90)
            .DrawString(TBNO, FONTAP, Brushes.Black, 0, 0)
            .ResetTransform()

            X1 = +4
            Y1 = +2
            ' Point 23 is set earlier in this method, so these arrows follow the current 12–13
            ' segment.
            .DrawLine(System.Drawing.Pens.Black, LINEX(23), LINEY(23), LINEX(23) + 20, LINEY(23))
            .DrawLine(System.Drawing.Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) - Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) + Y1)

            X1 = +2
            Y1 = +4
            .DrawLine(System.Drawing.Pens.Black, LINEX(23), LINEY(23), LINEX(23), LINEY(23) - 20)
            .DrawLine(System.Drawing.Pens.Black, LINEX(23), LINEY(23), LINEX(23) - X1, LINEY(23) - Y1)
            .DrawLine(System.Drawing.Pens.Black, LINEX(23), LINEY(23), LINEX(23) + X1, LINEY(23) - Y1)

            ' Same unit choice and sums as in DODOME: tf when D(1)=1, otherwise kN.
            If D(1) = 1 Then
                DAT1 = "PH= " & Format((C(8) + C(9) + C(10)), "#,##0.000") & " tf"
                DAT2 = "Pv= " & Format((C(11) + C(12) + C(13)), "#,##0.000") & " tf"
            Else
                DAT1 = "PH= " & Format((C(8) + C(9) + C(10)), "#,##0.000") & " kN"
                DAT2 = "Pv= " & Format((C(11) + C(12) + C(13)), "#,##0.000") & " kN"
            End If

            .DrawString(DAT1, FONTAP, Brushes.Black, LINEX(23) + 5, LINEY(23) - 15)
            .DrawString(DAT2, FONTAP, Brushes.Black, LINEX(23) + 5, LINEY(23) - 30)

        End With

        CL.Dispose()
    End Sub
End Class
