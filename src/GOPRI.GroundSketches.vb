' Draws onto a supplied Graphics surface: a dimensioned elevation with arrows, rotated dimension
' text and a load label, a sketch image chosen by structure type, a calculation-sheet frame with
' heading text, and a node figure labelled A to F. MOKUPILE and DOATU work the same way. They set
' XMAX and YMAX from the model coordinate arrays X and Y, call GraphicsCALC, then turn model
' points into pixel points in LINEX and LINEY around an origin point, subtracting y because screen
' y grows downward. D(0) selects the structure type throughout, and J carries a vertical pixel
' position from HYOU to VIEW1. WOODNO and WOODNAME pass values between HYOU and Wood.
Imports VB = Microsoft.VisualBasic
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    ''' <summary>丸太積み土留工計画図  (一般図)</summary>
    Private Sub MOKUPILE(ByVal MOPI As Graphics)
        ' Extents come from the absolute values of two x and two y model coordinates. XMAX and
        ' YMAX are set before GraphicsCALC, and PLANX1, PLANY1 and SSCALE are only read after it,
        ' so this order must be kept.
        XMAX = System.Math.Abs(X(36)) + System.Math.Abs(X(37))          '作図画面設定
        YMAX = System.Math.Abs(Y(26)) + System.Math.Abs(Y(23))
        GraphicsCALC()

        '平面図寸法
        L1 = 0.2 : L2 = 1.0 : L3 = 1.5
        ' The pixel origin LINEX(40)/LINEY(40) is the PLANX1/PLANY1 offset moved by |X(38)| and
        ' |Y(23)| scaled, and every point below is placed relative to it.
        LINEX(40) = CInt(PLANX1 + (Math.Abs(X(38)) + 0.0) * SSCALE)
        LINEY(40) = CInt(PLANY1 + (Math.Abs(Y(23)) + 0.0) * SSCALE)

        For I = 26 To 39
            LINEX(I) = CInt(LINEX(40) + X(I - 3) * SSCALE)
            LINEY(I) = CInt(LINEY(40) - Y(I - 3) * SSCALE)
        Next
        ' Slot 40 holds the origin, so model points 38 and 39 go to slots 41 and 42, and model
        ' point 37 is mapped by neither loop.
        For I = 41 To 42
            LINEX(I) = CInt(LINEX(40) + X(I - 3) * SSCALE)
            LINEY(I) = CInt(LINEY(40) - Y(I - 3) * SSCALE)
        Next

        '描画
        With MOPI
            ' Each segment joins consecutive slots, so this loop draws one polyline through points
            ' 26 to 34 and the next loop one through 35 to 39; points 34 and 35 are not joined.
            For I = 26 To 33
                .DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next
            For I = 35 To 38
                .DrawLine(Pens.Black, LINEX(I), LINEY(I), LINEX(I + 1), LINEY(I + 1))
            Next
            .DrawLine(Pens.Black, LINEX(40), LINEY(40), LINEX(41), LINEY(41))


            '縦(側面図)寸法
            X1 = 4 : Y1 = 2
            ' Each arrow mark is two short strokes from the end point. At 37 they run 4 px right
            ' and 2 px up or down; the vertical marks use 2 px sideways and 4 px up or down. Point
            ' 42 gets strokes both ways because it ends the L dimension and starts the H
            ' dimension.
            .DrawLine(Pens.Black, LINEX(37), LINEY(37), LINEX(37) + X1, LINEY(37) - Y1)
            .DrawLine(Pens.Black, LINEX(37), LINEY(37), LINEX(37) + X1, LINEY(37) + Y1)
            X1 = 2 : Y1 = 4
            .DrawLine(Pens.Black, LINEX(30), LINEY(30), LINEX(30) - X1, LINEY(30) - Y1)
            .DrawLine(Pens.Black, LINEX(30), LINEY(30), LINEX(30) + X1, LINEY(30) - Y1)
            .DrawLine(Pens.Black, LINEX(31), LINEY(31), LINEX(31) - X1, LINEY(31) + Y1)
            .DrawLine(Pens.Black, LINEX(31), LINEY(31), LINEX(31) + X1, LINEY(31) + Y1)
            .DrawLine(Pens.Black, LINEX(42), LINEY(42), LINEX(42) - X1, LINEY(42) - Y1)
            .DrawLine(Pens.Black, LINEX(42), LINEY(42), LINEX(42) + X1, LINEY(42) - Y1)
            .DrawLine(Pens.Black, LINEX(42), LINEY(42), LINEX(42) - X1, LINEY(42) + Y1)
            .DrawLine(Pens.Black, LINEX(42), LINEY(42), LINEX(42) + X1, LINEY(42) + Y1)
            .DrawLine(Pens.Black, LINEX(35), LINEY(35), LINEX(35) - X1, LINEY(35) - Y1)
            .DrawLine(Pens.Black, LINEX(35), LINEY(35), LINEX(35) + X1, LINEY(35) - Y1)
            .DrawLine(Pens.Black, LINEX(36), LINEY(36), LINEX(36) - X1, LINEY(36) + Y1)
            .DrawLine(Pens.Black, LINEX(36), LINEY(36), LINEX(36) + X1, LINEY(36) + Y1)

            '寸法数字描画
            TBNO = "L = " & VB.Format(C(25), "##0.000") & " m"
            LINE1 = CInt(.MeasureString(TBNO, FONTAP).Width)
            ' The text is rotated -90° so it reads upward along the dimension. Adding half the
            ' measured width to the midpoint centres it: midpoint 200 and width 60 put the origin
            ' at 230, so the text spans y 230 to 170. ResetTransform must follow each string, or
            ' later drawing stays rotated and shifted.
            .TranslateTransform(LINEX(30) - 16, (LINEY(30) + LINEY(42)) / 2 + LINE1 / 2)
            .RotateTransform(-90)
            .DrawString(TBNO, FONTAP, Brushes.Black, 0, 0)
            .ResetTransform()

            TBNO = "H = " & VB.Format(D(183), "##0.000") & " m"
            LINE1 = CInt(.MeasureString(TBNO, FONTAP).Width)
            .TranslateTransform(LINEX(42) - 16, (LINEY(42) + LINEY(31)) / 2 + LINE1 / 2)
            .RotateTransform(-90)
            .DrawString(TBNO, FONTAP, Brushes.Black, 0, 0)
            .ResetTransform()

            ' h' is one third of H, so H = 3.000 prints h' = 1.000, placed between points 35 and
            ' 36.
            TBNO = "h' = " & VB.Format(D(183) / 3, "##0.000") & " m"
            LINE1 = CInt(.MeasureString(TBNO, FONTAP).Width)
            .TranslateTransform(LINEX(35) - 16, (LINEY(35) + LINEY(36)) / 2 + LINE1 / 2)
            .RotateTransform(-90)
            .DrawString(TBNO, FONTAP, Brushes.Black, 0, 0)
            .ResetTransform()

            '荷重
            If D(1) = 1 Then
                ' D(1) = 1 labels the load in tf and any other value in kN. C(60) is printed the
                ' same way in both cases, so only the unit text changes.
                DAT1 = "P = " & VB.Format(C(60), "#,##0.000") & " tf"
            Else
                DAT1 = "P = " & VB.Format(C(60), "#,##0.000") & " kN"
            End If
            .DrawString(DAT1, FONTAP, Brushes.Black, LINEX(36) + 5, LINEY(36) - 15)
        End With
    End Sub

    ''' <summary>
    ''' 地山のスケッチ
    ''' </summary>
    ''' <param name="VI1">GRAPHICS（イメージ）</param>
    Private Sub VIEW1(ByVal VI1 As System.Drawing.Graphics)
        Dim GRAP1 As System.Drawing.Bitmap

        ' The image path is chosen by D(0): 1 and 2 pick their own paths, and any other value,
        ' zero included, uses GRAPPATH3.
        If D(0) = 1 Then
            GRAPPATH = GRAPPATH1
        ElseIf D(0) = 2 Then
            GRAPPATH = GRAPPATH2
        Else
            GRAPPATH = GRAPPATH3
        End If

        With VI1
            ' The image is drawn at x 210 and at the shared y position J. The bitmap is disposed
            ' right after drawing, which releases the image file it was loaded from.
            GRAP1 = New Bitmap(GRAPPATH)
            .DrawImage(GRAP1, 210, J)
        End With
        GRAP1.Dispose()
    End Sub

    ''' <summary>
    ''' 木材の種類
    ''' </summary>
    Private Sub Wood()
        ' WOODNO values 1 to 6 map to species groups. Any other value matches no Case and leaves
        ' WOODNAME holding its previous text.
        Select Case WOODNO
            Case 1 : WOODNAME = "あかまつ・くろまつ・べいまつ"
            Case 2 : WOODNAME = "ひのき・からまつ・ひば・べいひ"
            Case 3 : WOODNAME = "つが・べいつが"
            Case 4 : WOODNAME = "すぎ・もみ・えぞまつ・とどまつ・べにまつ・べいすぎ"
            Case 5 : WOODNAME = "かし"
            Case 6 : WOODNAME = "くり・なら・ぶな・けやき"
        End Select
    End Sub


    ''' <summary>算出表フォーム氏除表枠描画</summary>
    Private Sub HYOU(ByVal HU As Graphics)
        With HU
            ' Column edges in pixels. Headers are placed at the midpoint of adjacent edges, and
            ' only edges 1 to 5 get vertical rules, from y 268 to 588.
            VIEWX(1) = 132
            VIEWX(2) = 196
            VIEWX(3) = 460
            VIEWX(4) = 508
            VIEWX(5) = 572
            VIEWX(6) = 700
            '全項目
            J2 = 24   '項目行間隔 

            ' These rules use J as it stands on entry, before the Select below resets it for the
            ' heading text. Rules starting at VIEWX(1) span every column; those starting at
            ' VIEWX(2) leave the first column open.
            .DrawLine(Pens.Black, VIEWX(1), J, VIEWX(6), J)
            .DrawLine(Pens.Black, VIEWX(1), J + J2, VIEWX(6), J + J2)
            .DrawLine(Pens.Black, VIEWX(2), J + J2 * 2, VIEWX(6), J + J2 * 2)
            .DrawLine(Pens.Black, VIEWX(2), J + J2 * 3, VIEWX(6), J + J2 * 3)
            .DrawLine(Pens.Black, VIEWX(1), J + J2 * 4, VIEWX(6), J + J2 * 4)

            Select Case D(0)            '丸太積み
                Case 1
                    .DrawLine(Pens.Black, VIEWX(2), J + J2 * 5, VIEWX(6), J + J2 * 5)
                    .DrawLine(Pens.Black, VIEWX(2), J + J2 * 6, VIEWX(6), J + J2 * 6)
                    .DrawLine(Pens.Black, VIEWX(2), J + J2 * 7, VIEWX(6), J + J2 * 7)
                    .DrawLine(Pens.Black, VIEWX(1), J + J2 * 8, VIEWX(6), J + J2 * 8)
                    .DrawLine(Pens.Black, VIEWX(2), J + J2 * 9, VIEWX(6), J + J2 * 9)
                    .DrawLine(Pens.Black, VIEWX(2), J + J2 * 10, VIEWX(6), J + J2 * 10)
                    ' For D(0) = 1 the further rows run from J3 = 264 to J4 = 264 + 288 = 552.
                    ' Cases 2 and 3 leave J3 and J4 at whatever they held before.
                    J3 = J2 * 11
                    J4 = J3 + J2 * 12
                Case 2
                Case 3
            End Select
            For I = J3 To J4 Step J2
                .DrawLine(Pens.Black, VIEWX(1), I, VIEWX(6), I)
            Next

            .DrawLine(Pens.Black, VIEWX(1), I + J2, VIEWX(5), I + J2)
            .DrawLine(Pens.Black, VIEWX(1), I + J2, VIEWX(5), I + J2)
            ' One rule every 24 px, at I + 24 for I = 0, 24, … up to J1. J1 therefore sets how far
            ' down these rows reach.
            For I = 0 To J1 Step 24
                .DrawLine(Pens.Black, VIEWX(1), I + J2, VIEWX(5), I + J2)
            Next
            For I = 1 To 5
                .DrawLine(Pens.Black, VIEWX(I), 268, VIEWX(I), 588)
            Next

            .DrawString("項　　　　　　　　 目", FONTAP, Brushes.Black, (VIEWX(1) + VIEWX(2)) / 2, 276, stringFormat01)
            .DrawString("記号", FONTAP, Brushes.Black, (VIEWX(2) + VIEWX(3)) / 2, 276, stringFormat01)
            .DrawString("単位", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, 276, stringFormat01)
            .DrawString("数　 　 値", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, 276, stringFormat01)
            ' Each case writes its title and design notes and then sets J to 348, 380 or 316. J
            ' keeps that value after return, and VIEW1 uses it as the y of its image.
            Select Case D(0)
                Case 1
                    .DrawString("***　丸太積み土留工の設計計算　***", FONTSP, Brushes.Black, 100, 100)
                    .DrawString(" **　工事名：" & TITLE & " **", FONTAP, Brushes.Black, 100, 140)
                    .DrawString("§1.　設計要旨", FONTAP, Brushes.Black, 116, 172)
                    .DrawString("      　　丸太積み土留工の安定計算は、種々の方法が考えられるが、ここでは、控木の長さを奥行きとする", FONTAP, Brushes.Black, 116, 204)
                    .DrawString("      　土塊重量を安定要素とする重力式として設計する。", FONTAP, Brushes.Black, 116, 236)
                    .DrawString("§2.　設計条件", FONTAP, Brushes.Black, 116, 268)
                    .DrawString("　　1.　設計条件", FONTAP, Brushes.Black, 116, 300)
                    .DrawString("　　  　形　　式：丸太積み土留工", FONTAP, Brushes.Black, 116, 332)
                    J = 348

                    ' Wood reads WOODNO and writes WOODNAME, so each call must come just before
                    ' the line that prints it. D(100), D(103) and D(107) choose the species of the
                    ' three timber members, whose sizes PR(104) to PR(112) are printed in 24 px
                    ' steps below J.
                    WOODNO = D(100) : Call Wood()
                    .DrawString("　　  　控　　木：" & WOODNAME, FONTAP, Brushes.Black, 116, J)
                    .DrawString("                  控　　長：S = " & PR(104) & " m", FONTAP, Brushes.Black, 116, J + 24)
                    .DrawString("                  末　　口：d = " & PR(105) & " m", FONTAP, Brushes.Black, 116, J + 48)

                    WOODNO = D(103) : Call Wood()
                    .DrawString("　　  　杭　　木：" & WOODNAME, FONTAP, Brushes.Black, 116, J + 72)
                    .DrawString("                  杭　　長：L = " & PR(107) & " m", FONTAP, Brushes.Black, 116, J + 96)
                    .DrawString("                  間　　隔：P = " & PR(108) & " m", FONTAP, Brushes.Black, 116, J + 120)
                    .DrawString("                  末 　 口：d = " & PR(109) & " m", FONTAP, Brushes.Black, 116, J + 144)

                    WOODNO = D(107) : Call Wood()
                    .DrawString("　　  　横　　木：" & WOODNAME, FONTAP, Brushes.Black, 116, J + 168)
                    .DrawString("                  横 木 長：l = " & PR(111) & " m", FONTAP, Brushes.Black, 116, J + 192)
                    .DrawString("                  末　  口：d = " & PR(112) & " m", FONTAP, Brushes.Black, 116, J + 216)
                Case 2
                    .DrawString("***　木枠詰石構造の設計計算　***", FONTSP, Brushes.Black, 100, 100)
                    .DrawString(" **　工事名：" & TITLE & " **", FONTAP, Brushes.Black, 100, 140)
                    .DrawString("§1.　設計要旨", FONTAP, Brushes.Black, 116, 172)
                    .DrawString("      　　木枠詰石構造については、木枠と中詰からなるセル壁体と考え、外力を受けた場合、中詰のせん", FONTAP, Brushes.Black, 116, 204)
                    .DrawString("      　断破壊に関する検討と、枠材は中詰を拘束する強度を有すれば足りるというCellular Bulkhead理", FONTAP, Brushes.Black, 116, 236)
                    .DrawString("      　論により設計する。", FONTAP, Brushes.Black, 116, 268)
                    .DrawString("§2.　設計条件", FONTAP, Brushes.Black, 116, 300)
                    .DrawString("　　1.　設計条件", FONTAP, Brushes.Black, 116, 332)
                    .DrawString("　　  　形　　式：木枠詰石構造", FONTAP, Brushes.Black, 116, 364)
                    J = 380
                Case 3
                    .DrawString("***　木枠擁壁体工の設計計算　***", FONTSP, Brushes.Black, 100, 100)
                    .DrawString(" **　工事名：" & TITLE & " **", FONTAP, Brushes.Black, 100, 140)
                    .DrawString("§1.　設計要旨", FONTAP, Brushes.Black, 116, 172)
                    .DrawString("      　　地上部分は重力式壁体と考え、地下部分は杭として設計する。", FONTAP, Brushes.Black, 116, 204)
                    .DrawString("§2.　設計条件", FONTAP, Brushes.Black, 116, 236)
                    .DrawString("　　1.　設計条件", FONTAP, Brushes.Black, 116, 268)
                    .DrawString("　　  　形　　式：木枠擁壁体工", FONTAP, Brushes.Black, 116, 300)
                    J = 316
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Follows the same extent, GraphicsCALC and origin steps as MOKUPILE, with point 3 as the
    ''' origin. It draws the outline and labels nodes A to D, and also E and F when X(4) &lt; X(2).
    ''' </summary>
    Private Sub DOATU(ByVal DA As Graphics)
        ' These extents are plain differences, so they are positive only when X(7) exceeds X(9)
        ' and Y(7) exceeds Y(20).
        XMAX = X(7) - X(9)          '作図画面設定
        YMAX = Y(7) - Y(20)
        GraphicsCALC()

        '平面図寸法
        L1 = 0.5 : L2 = 1.0 : L3 = 1.5

        ' The origin is moved by |X(9)| and |Y(7)|. Each point is then the origin plus X·SSCALE
        ' across and minus Y·SSCALE down.
        LINEX(3) = CInt(PLANX1 + (Math.Abs(X(9)) + 0.0) * SSCALE)
        LINEY(3) = CInt(PLANY1 + (Math.Abs(Y(7)) + 0.0) * SSCALE)
        LINEX(1) = CInt(LINEX(3) + X(9) * SSCALE)
        LINEY(1) = CInt(LINEY(3) - Y(9) * SSCALE)
        LINEX(2) = CInt(LINEX(3) + X(8) * SSCALE)
        LINEY(2) = CInt(LINEY(3) - Y(8) * SSCALE)
        LINEX(4) = CInt(LINEX(3) + X(19) * SSCALE)
        LINEY(4) = CInt(LINEY(3) - Y(19) * SSCALE)
        LINEX(5) = CInt(LINEX(3) + X(20) * SSCALE)
        LINEY(5) = CInt(LINEY(3) - Y(20) * SSCALE)
        LINEX(6) = CInt(LINEX(3) + X(3) * SSCALE)
        LINEY(6) = CInt(LINEY(3) - Y(3) * SSCALE)
        LINEX(7) = CInt(LINEX(3) + X(13) * SSCALE)
        LINEY(7) = CInt(LINEY(3) - Y(13) * SSCALE)
        LINEX(8) = CInt(LINEX(3) + X(14) * SSCALE)
        LINEY(8) = CInt(LINEY(3) - Y(14) * SSCALE)
        LINEX(9) = CInt(LINEX(3) + X(1) * SSCALE)
        LINEY(9) = CInt(LINEY(3) - Y(1) * SSCALE)
        LINEX(10) = CInt(LINEX(3) + X(2) * SSCALE)
        LINEY(10) = CInt(LINEY(3) - Y(2) * SSCALE)
        LINEX(11) = CInt(LINEX(3) + X(5) * SSCALE)
        LINEY(11) = CInt(LINEY(3) - Y(5) * SSCALE)
        ' Points 12 and 13 are moved a further 48 px right of their scaled model positions.
        LINEX(12) = CInt(LINEX(3) + X(15) * SSCALE + 48)
        LINEY(12) = CInt(LINEY(3) - Y(15) * SSCALE)
        LINEX(13) = CInt(LINEX(3) + X(16) * SSCALE + 48)
        LINEY(13) = CInt(LINEY(3) - Y(16) * SSCALE)
        LINEX(14) = CInt(LINEX(3) + X(17) * SSCALE)
        LINEY(14) = CInt(LINEY(3) - Y(17) * SSCALE)
        LINEX(15) = LINEX(11)
        LINEY(15) = LINEY(11)
        LINEX(16) = CInt(LINEX(3) + X(18) * SSCALE)
        LINEY(16) = CInt(LINEY(3) - Y(18) * SSCALE)
        LINEX(17) = CInt(LINEX(3) + X(7) * SSCALE)
        LINEY(17) = CInt(LINEY(3) - Y(7) * SSCALE)
        LINEX(18) = CInt(LINEX(3) + X(4) * SSCALE)
        LINEY(18) = CInt(LINEY(3) - Y(4) * SSCALE)
        ' Points 19, 21 and 22 repeat the model points of 9, 6 and 10, and point 15 copies point
        ' 11.
        LINEX(19) = CInt(LINEX(3) + X(1) * SSCALE)
        LINEY(19) = CInt(LINEY(3) - Y(1) * SSCALE)
        LINEX(20) = CInt(LINEX(3) + X(0) * SSCALE)
        LINEY(20) = CInt(LINEY(3) - Y(0) * SSCALE)
        LINEX(21) = CInt(LINEX(3) + X(3) * SSCALE)
        LINEY(21) = CInt(LINEY(3) - Y(3) * SSCALE)
        LINEX(22) = CInt(LINEX(3) + X(2) * SSCALE)
        LINEY(22) = CInt(LINEY(3) - Y(2) * SSCALE)
        ' LINEY(23) lies two thirds of the way from point 12 to point 13 in y. LINEX(23) is the x
        ' on segment 6–10 at that y, by linear interpolation: LINEY(6)=400, LINEY(10)=200,
        ' LINEX(6)=100, LINEX(10)=160 and LINEY(23)=300 give 100 + 100·60/200 = 130. LINEY(6) and
        ' LINEY(10) must differ.
        LINEY(23) = CInt(LINEY(12) + (LINEY(13) - LINEY(12)) * 2 / 3)
        LINEX(23) = CInt(LINEX(6) + ((LINEY(6) - LINEY(23)) * (LINEX(10) - LINEX(6))) / (LINEY(6) - LINEY(10)))
        With DA
            ' Draws edge 1–2 and the closed loop 2–3–6–10–9–3, then 18–17, 18–10 and 10–11.
            .DrawLine(Pens.Black, LINEX(1), LINEY(1), LINEX(2), LINEY(2))
            .DrawLine(Pens.Black, LINEX(2), LINEY(2), LINEX(3), LINEY(3))
            .DrawLine(Pens.Black, LINEX(3), LINEY(3), LINEX(6), LINEY(6))
            .DrawLine(Pens.Black, LINEX(6), LINEY(6), LINEX(10), LINEY(10))
            .DrawLine(Pens.Black, LINEX(10), LINEY(10), LINEX(9), LINEY(9))
            .DrawLine(Pens.Black, LINEX(9), LINEY(9), LINEX(3), LINEY(3))
            .DrawLine(Pens.Black, LINEX(18), LINEY(18), LINEX(17), LINEY(17))
            .DrawLine(Pens.Black, LINEX(18), LINEY(18), LINEX(10), LINEY(10))
            .DrawLine(Pens.Black, LINEX(10), LINEY(10), LINEX(11), LINEY(11))

            '節点番号表示
            .DrawString("A", FONTAP, Brushes.Black, LINEX(19) - 18, LINEY(19) - 16)
            ' Label A goes at point 19, the same spot as point 9. Each label is shifted by fixed
            ' pixel offsets so it clears the lines meeting at its node.
            .DrawString("B", FONTAP, Brushes.Black, LINEX(3) - 18, LINEY(3) + 4)
            .DrawString("C", FONTAP, Brushes.Black, LINEX(6) - 4, LINEY(6) + 4)
            .DrawString("D", FONTAP, Brushes.Black, LINEX(10) - 4, LINEY(10) - 16)
            ' Segments 18–10 and 10–11 are drawn in every case, but E and F are labelled only when
            ' X(4) < X(2).
            If X(4) < X(2) Then
                .DrawString("E", FONTAP, Brushes.Black, LINEX(18) - 4, LINEY(18) - 16)
                .DrawString("F", FONTAP, Brushes.Black, LINEX(11) - 4, LINEY(11) - 16)
            End If

        End With
    End Sub

End Class
