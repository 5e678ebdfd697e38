' Draws three dimensioned sketches onto a Graphics supplied by the caller: a plan outline with an
' inset frame, a member with two supports, a span and a distributed load, and a beam with supports
' and point loads numbered from P0. Each routine follows the same order: it sets XMAX and YMAX
' from the extents of the X and Y coordinate arrays, calls GraphicsCALC, and then turns model
' coordinates into pixel positions in the LINEX and LINEY arrays. Lines and labels are then drawn
' from those positions. Each sketch writes its own range of LINEX/LINEY slots: 1 to 23, 24 to 32,
' and 40 onward. Label text comes from the D and C arrays.
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

#Region " Fields "
    'StringFormat オブジェクト
#End Region

    '==========================
    '　　金物個所略図作成
    '==========================
    Private Sub KIWAKUTUME(ByVal GR_LINE As System.Drawing.Graphics)
        ' XMAX is the span from X(9) to X(7) and YMAX the span from Y(20) to Y(7). Both are set
        ' before GraphicsCALC, and PLANX1, PLANY1 and SSCALE are read only after it, so the call
        ' must stay between these steps.
        XMAX = X(7) - X(9)
        YMAX = Y(7) - Y(20)
        Call GraphicsCALC()
        L1 = 0.5
        L2 = 1.0#
        L3 = 1.5
        'しろし図のX,y座標へ値をとる
        LINEX(3) = PLANX1 + (Math.Abs(X(9)) + 0.0#) * SSCALE
        LINEY(3) = PLANY1 + (Math.Abs(Y(7)) + 0.0#) * SSCALE
        '地点: A' 
        LINEX(1) = LINEX(3) + (X(9) * SSCALE)
        ' Model Y is subtracted because screen Y grows downward, so positive Y appears above the
        ' origin. Likewise LINEY(17) = PLANY1 + Y(7)*SSCALE - Y(7)*SSCALE = PLANY1 puts point 17
        ' on the top edge.
        LINEY(1) = LINEY(3) - (Y(9) * SSCALE)
        '地点: B'
        LINEX(2) = LINEX(3) + (X(8) * SSCALE)
        LINEY(2) = LINEY(3) - (Y(8) * SSCALE)
        '地点: C' 
        LINEX(6) = LINEX(3) + (X(3) * SSCALE)
        LINEY(6) = LINEY(3) - (Y(3) * SSCALE)
        'B B'
        LINEX(9) = LINEX(3) + (X(1) * SSCALE)
        LINEY(9) = LINEY(3) - (Y(1) * SSCALE)
        'B C'
        LINEX(10) = LINEX(3) + (X(2) * SSCALE)
        LINEY(10) = LINEY(3) - (Y(2) * SSCALE)
        '地点: D' 
        LINEX(11) = LINEX(3) + (X(5) * SSCALE)
        LINEY(11) = LINEY(3) - (Y(5) * SSCALE)
        'AB A'
        LINEX(12) = LINEX(3) + ((D(141) + D(135) / 2.0#) * SSCALE)
        LINEY(12) = LINEY(9)
        'AB B' 
        LINEX(13) = LINEX(12)
        ' The difference is added, so a positive value places point 13 below point 12 on screen.
        ' Point 14 takes 13's height and 15's X position.
        LINEY(13) = LINEY(12) + (D(142) - (D(158) + D(138) + D(135))) * SSCALE
        'AB C'
        LINEX(15) = LINEX(10) - (D(141) + D(135) / 2.0#) * SSCALE
        LINEY(15) = LINEY(10)
        'AB D'
        LINEX(14) = LINEX(15)
        LINEY(14) = LINEY(13)
        '地点: A 
        LINEX(17) = LINEX(3) + (X(7) * SSCALE)
        LINEY(17) = LINEY(3) - (Y(7) * SSCALE)
        '地点: B
        LINEX(18) = LINEX(3) + (X(4) * SSCALE)
        LINEY(18) = LINEY(3) - (Y(4) * SSCALE)
        'y' b
        LINEX(19) = LINEX(3) + (X(1) * SSCALE)
        LINEY(19) = LINEY(3) - (Y(1) * SSCALE)
        'AA y'
        LINEX(20) = LINEX(12)
        LINEY(20) = LINEY(3)
        'AA y
        LINEX(21) = LINEX(20)
        ' Point 21 rises D(158) above the X axis. Point 22 copies 21's height at 15's X position,
        ' and point 23 drops to point 6's height, giving a stepped outline from point 20 to point
        ' 23.
        LINEY(21) = LINEY(20) - (D(158) * SSCALE)
        'a b
        LINEX(22) = LINEX(15)
        LINEY(22) = LINEY(21)
        'x b 
        LINEX(23) = LINEX(14)
        LINEY(23) = LINEY(6)

        'もろもろ（ちゃんとした図です）の作図
        Dim PENRE As Drawing.Pen
        ' A separate pen is created because its DashStyle is changed. The shared Pens.Black is
        ' left unaltered, and only PENRE is disposed at the end.
        PENRE = New Drawing.Pen(Drawing.Color.Black)
        PENRE.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
        ' The axes run 40 px past point 17 to the right and 15 px above it, leaving room for the X
        ' and Y labels drawn next.
        GR_LINE.DrawLine(PENRE, LINEX(3), LINEY(3), LINEX(17) + 40, LINEY(3))
        GR_LINE.DrawLine(PENRE, LINEX(3), LINEY(3), LINEX(3), LINEY(17) - 15)

        GR_LINE.DrawString("X", FONTAP, Drawing.Brushes.Black, LINEX(17) + 20, LINEY(3) + 8)
        GR_LINE.DrawString("Y", FONTAP, Drawing.Brushes.Black, LINEX(3) - 12, LINEY(17) - 18)

        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(1), LINEY(1), LINEX(2), LINEY(2))
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(2), LINEY(2), LINEX(3), LINEY(3))
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(3), LINEY(3), LINEX(6), LINEY(6))
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(6), LINEY(6), LINEX(10), LINEY(10))
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(10), LINEY(10), LINEX(9), LINEY(9))
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(9), LINEY(9), LINEX(3), LINEY(3))
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(18), LINEY(18), LINEX(17), LINEY(17))
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(18), LINEY(18), LINEX(10), LINEY(10))
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(10), LINEY(10), LINEX(11), LINEY(11))
        For I = 12 To 14
            GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
        Next
        For I = 20 To 22
            GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
        Next
        GR_LINE.DrawString("A'", FONTAP, Drawing.Brushes.Black, LINEX(12) + 4, LINEY(12) - 16)
        GR_LINE.DrawString("B'", FONTAP, Drawing.Brushes.Black, LINEX(13) + 4, LINEY(13) - 16)
        GR_LINE.DrawString("C'", FONTAP, Drawing.Brushes.Black, LINEX(14) - 16, LINEY(14) - 16)
        GR_LINE.DrawString("D'", FONTAP, Drawing.Brushes.Black, LINEX(15) - 16, LINEY(15) - 16)
        PENRE.Dispose()
    End Sub

    '===============
    ' 　　立成木作図
    '===============
    Private Sub RYUSEI(ByVal GR_LINE As System.Drawing.Graphics)
        ' YMAX spans Y(23) to Y(25). Here Y is added rather than subtracted, so model Y grows
        ' downward on screen, and a negative Y(23) puts point 26 on PLANY1.
        XMAX = X(22) - X(21)
        YMAX = Math.Abs(Y(23)) + Y(25)
        Call GraphicsCALC()
        L1 = 0.5
        L2 = 1.0#
        L3 = 1.5
        'B点
        LINEX(24) = PLANX1 + (Math.Abs(X(21)) + 0.0#) * SSCALE
        LINEY(24) = PLANY1 + (Math.Abs(Y(23)) + 0.0#) * SSCALE
        'A点上
        LINEX(25) = LINEX(24) + (X(22) * SSCALE)
        LINEY(25) = LINEY(24) + (Y(22) * SSCALE)
        'A点
        LINEX(26) = LINEX(24) + (X(23) * SSCALE)
        LINEY(26) = LINEY(24) + (Y(23) * SSCALE)
        'B点
        LINEX(27) = LINEX(24)
        ' Points 27 and 30 repeat 24 and 25, so the single loop from 24 to 29 draws one chain
        ' 24-25-26-27-28-29-30. Segment 31-32 is drawn separately.
        LINEY(27) = LINEY(24)
        'B点右
        LINEX(28) = LINEX(24) + (X(24) * SSCALE)
        LINEY(28) = LINEY(24) + (Y(24) * SSCALE)
        'B点右上
        LINEX(29) = LINEX(24) + (X(25) * SSCALE)
        LINEY(29) = LINEY(24) + (Y(25) * SSCALE)
        'A点上
        LINEX(30) = LINEX(25)
        LINEY(30) = LINEY(25)
        'A上右
        LINEX(31) = LINEX(24) + (X(26) * SSCALE)
        LINEY(31) = LINEY(24) + (Y(26) * SSCALE)
        'A上先端
        LINEX(32) = LINEX(24) + (X(27) * SSCALE)
        LINEY(32) = LINEY(24) + (Y(27) * SSCALE)

        For I = 24 To 29
            GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
        Next
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(31), LINEY(31), LINEX(32), LINEY(32))
        'AB点を半円で表示
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(24), LINEY(24), LINEX(24) - 5, LINEY(24) + 10)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(24), LINEY(24), LINEX(24) + 5, LINEY(24) + 10)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(24) - 5, LINEY(24) + 10, LINEX(24) + 5, LINEY(24) + 10)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(25), LINEY(25), LINEX(25) - 5, LINEY(25) + 10)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(25), LINEY(25), LINEX(25) + 5, LINEY(25) + 10)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(25) - 5, LINEY(25) + 10, LINEX(25) + 5, LINEY(25) + 10)
        'ボルト短線
        X1 = 4
        Y1 = 2
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(28), LINEY(28), LINEX(28) + X1, LINEY(28) - Y1)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(28), LINEY(28), LINEX(28) + X1, LINEY(28) + Y1)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(29), LINEY(29), LINEX(29) - X1, LINEY(29) - Y1)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(29), LINEY(29), LINEX(29) - X1, LINEY(29) + Y1)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(32), LINEY(32), LINEX(32) - X1, LINEY(32) - Y1)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(32), LINEY(32), LINEX(32) - X1, LINEY(32) + Y1)
        '地点を
        GR_LINE.DrawString("A", FONTAP, Drawing.Brushes.Black, LINEX(24) - 16, LINEY(24) + 10)
        GR_LINE.DrawString("B", FONTAP, Drawing.Brushes.Black, LINEX(25) + 4, LINEY(25) + 10)
        'Ｌとｑの寸法を
        TBNO = "L = " & Format(D(155), "##0.000") & " m"
        GR_LINE.DrawString(TBNO, FONTAP, Drawing.Brushes.Black, (LINEX(28) + LINEX(29)) / 2, LINEY(28) - 16, stringFormat01)

        GR_LINE.DrawString("X", FONTAP, Drawing.Brushes.Black, LINEX(32) + 2, LINEY(32) - 10)

        ' D(1) = 1 selects tf/m as the load unit, and any other value gives kN/m. The number
        ' format is the same in both cases.
        If D(1) = 1.0# Then
            TBNO = "q = " & Format(C(60), "##0.0000") & " tf/m"
        Else
            TBNO = "q = " & Format(C(60), "##0.0000") & " kN/m"
        End If
        LINE1 = GR_LINE.MeasureString(TBNO, FONTAP).Width
        ' After the -90 degree rotation, text runs upward from the translated origin. Starting
        ' half its width below the midpoint of points 25 and 26 centres it there: an 80 px label
        ' starts 40 px below the midpoint and ends 40 px above it, 8 px right of point 26.
        GR_LINE.TranslateTransform(LINEX(26) + 8, (LINEY(25) + LINEY(26)) / 2 + LINE1 / 2)
        GR_LINE.RotateTransform(-90)
        GR_LINE.DrawString(TBNO, FONTAP, Drawing.Brushes.Black, 0, 0)
        ' ResetTransform restores the identity transform, so later drawing on GR_LINE is not
        ' rotated. Any transform the Graphics had on entry is discarded as well.
        GR_LINE.ResetTransform()
    End Sub

    '=================
    '   桟木の大きさ作図
    '=================
    Private Sub NUKI(ByVal GR_LINE As System.Drawing.Graphics)
        ' YMAX spans Y(38) to Y(34). Y(38) is also the Y of the first load point, which the P loop
        ' below reads.
        XMAX = X(31) - X(30)
        YMAX = Math.Abs(Y(38)) + Y(34)
        Call GraphicsCALC()
        L1 = 0.5
        L2 = 1.0#
        L3 = 1.5
        'ｄ−０点
        LINEX(40) = PLANX1 + (Math.Abs(X(30)) + 0.0#) * SSCALE
        LINEY(40) = PLANY1 + (Math.Abs(Y(38)) + 0.0#) * SSCALE
        'ｄ−１点
        LINEX(41) = LINEX(40) + (X(31) * SSCALE)
        LINEY(41) = LINEY(40) + (Y(31) * SSCALE)
        For I = 32 To 37
            ' The 0.1 is added into the shared Y(32) to Y(37) for points 42 to 47 only, and taken
            ' off again below, so every call draws the beam in the same place.
            Y(I) = Y(I) + 0.1  '上げ座標の上図と一致
        Next
        'ｄ−５
        LINEX(42) = LINEX(40) + (X(35) * SSCALE)
        LINEY(42) = LINEY(40) + (Y(35) * SSCALE)
        'ｄ−４点
        LINEX(43) = LINEX(40) + (X(34) * SSCALE)
        LINEY(43) = LINEY(40) + (Y(34) * SSCALE)
        'ｄ−２点
        LINEX(44) = LINEX(40) + (X(32) * SSCALE)
        LINEY(44) = LINEY(40) + (Y(32) * SSCALE)
        'ｄ−３点
        LINEX(45) = LINEX(40) + (X(33) * SSCALE)
        LINEY(45) = LINEY(40) + (Y(33) * SSCALE)
        'ｄ−６点
        LINEX(46) = LINEX(40) + (X(36) * SSCALE)
        LINEY(46) = LINEY(40) + (Y(36) * SSCALE)
        LINEX(47) = LINEX(40) + (X(37) * SSCALE)
        LINEY(47) = LINEY(40) + (Y(37) * SSCALE)
        For I = 32 To 37
            Y(I) = Y(I) - 0.1
        Next
        'ｐ１〜６
        J = 48 'リスト番号
        ' There is one point per load, so C(70) loads fill slots 48 to 47 + C(70), and a C(70) of
        ' 0 skips the loop. Each load's Y is offset by 0.2 model units before scaling.
        For I = 0 To C(70) - 1
            LINEX(J) = LINEX(40) + (X(I + 38) * SSCALE)
            LINEY(J) = LINEY(40) + (Y(I + 38) + 0.2) * SSCALE
            J = J + 1
        Next

        ' This draws the chain 40-41-42-43-44-45. Segments 40-44 and 46-47 are drawn separately.
        For I = 40 To 44
            GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
        Next
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(40), LINEY(40), LINEX(44), LINEY(44))
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(46), LINEY(46), LINEX(47), LINEY(47))
        'AB点を半円で表示
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(40), LINEY(40), LINEX(40) - 5, LINEY(40) + 10)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(40), LINEY(40), LINEX(40) + 5, LINEY(40) + 10)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(40) - 5, LINEY(40) + 10, LINEX(40) + 5, LINEY(40) + 10)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(41), LINEY(41), LINEX(41) - 5, LINEY(41) + 10)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(41), LINEY(41), LINEX(41) + 5, LINEY(41) + 10)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(41) - 5, LINEY(41) + 10, LINEX(41) + 5, LINEY(41) + 10)
        'ボルト短線
        X1 = 4
        Y1 = 2
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(43), LINEY(43), LINEX(43) + X1, LINEY(43) - Y1)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(43), LINEY(43), LINEX(43) + X1, LINEY(43) + Y1)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(42), LINEY(42), LINEX(42) - X1, LINEY(42) - Y1)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(42), LINEY(42), LINEX(42) - X1, LINEY(42) + Y1)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(44), LINEY(44), LINEX(44) + X1, LINEY(44) - Y1)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(44), LINEY(44), LINEX(44) + X1, LINEY(44) + Y1)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(45), LINEY(45), LINEX(45) - X1, LINEY(45) - Y1)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(45), LINEY(45), LINEX(45) - X1, LINEY(45) + Y1)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(47), LINEY(47), LINEX(47) - X1, LINEY(47) - Y1)
        GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(47), LINEY(47), LINEX(47) - X1, LINEY(47) + Y1)
        'ｐ線
        X1 = 2
        Y1 = 4
        J = 48 'リスト番号
        For I = 0 To C(70) - 1
            GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(J), LINEY(J), LINEX(J), LINEY(40))
            GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(J), LINEY(40), LINEX(J) - X1, LINEY(40) - Y1)
            GR_LINE.DrawLine(Drawing.Pens.Black, LINEX(J), LINEY(40), LINEX(J) + X1, LINEY(40) - Y1)
            TBNO = "P" & Format(I, "##0")
            GR_LINE.DrawString(TBNO, FONTMP, Drawing.Brushes.Black, LINEX(J) - 12, LINEY(J) - 16)
            J = J + 1
        Next

        '地点を
        GR_LINE.DrawString("C", FONTAP, Drawing.Brushes.Black, LINEX(40) - 16, LINEY(40) + 10)
        GR_LINE.DrawString("D", FONTAP, Drawing.Brushes.Black, LINEX(41) + 4, LINEY(41) + 10)

        'Ｌとｑの寸法を
        TBNO = "L = " & Format(C(78), "##0.000") & " m"
        GR_LINE.DrawString(TBNO, FONTAP, Drawing.Brushes.Black, (LINEX(42) + LINEX(43)) / 2, LINEY(42) - 16, stringFormat01)
        GR_LINE.DrawString("X", FONTAP, Drawing.Brushes.Black, LINEX(47) + 2, LINEY(47) - 10)

        ' The spacing label counts gaps, which is one less than the number of loads: C(70) = 4 and
        ' D(157) = 0.5 give "3 @ 0.500". The label is placed over the middle of segment 44-45.
        TBNO = Format(C(70) - 1.0#, "##0") & " @ " & Format(D(157), "##0.000")
        LINE1 = GR_LINE.MeasureString(TBNO, FONTAP).Width
        GR_LINE.DrawString(TBNO, FONTAP, Drawing.Brushes.Black, (LINEX(44) + LINEX(45)) / 2, LINEY(44) - 16, stringFormat01)

    End Sub

End Class
