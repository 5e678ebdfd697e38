' Prints one page of the earth-pressure report. The handler increments the shared page counter PNO
' and draws the common page frame, then lays out two result sections: pressure from the backfill's
' unit weight and pressure from the backfill's cohesion. Each section lists its inputs (γ or C, δ,
' α) in aligned columns, then the pressure, its horizontal and vertical components and their
' action positions, all read from the shared arrays PR, PTEXT and C and the fields HDAT1/HDAT2.
' All coordinates come from the shared fields X5, Y5 and LINE1–LINE4, which are re-measured just
' before each block that uses them.
Option Strict Off
Option Explicit On
Imports System.Math
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' PNO is incremented before the page helpers run, so any of them that reads PNO sees this
    ''' page's number. The page frame is drawn first, and the report content is drawn over it.
    ''' </summary>
    Private Sub PrintDocument4_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument4.PrintPage
        '「1頁設定」
        PNO = PNO + 1
        Call PrintArea(e.Graphics)
        Call GridLine(e.Graphics)
        Call PageDate(e.Graphics)
        Call PageNumber(e.Graphics)
        Call PageFooter(e.Graphics)

        With e.Graphics

            '背面土砂による土圧，背面土砂内摩擦による土圧
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)
            ' X5 is the left edge of the label column, and Y5 is the running row origin that every
            ' later offset is added to.
            J = 528
            X5 = 188
            Y5 = 100
            X6 = 260
            .DrawString("　　 　2)   背面土砂による土圧", FONTAP, Brushes.Black, 116, Y5)
            ' These plan-area fields are set to a 220×220 box at (200,100) immediately before
            ' DOATU and GDOATU are called.
            PLANX1 = 200
            PLANY1 = 100
            PLANSIZEX = 220
            PLANSIZEY = 220
            Call DOATU(e.Graphics)
            Call GDOATU(e.Graphics)

            '背面土の単位体積重量
            Y5 = 330
            Dim size As SizeF
            Dim F As Single
            ' This builds the input-table columns. LINE1 is the width of the longest label, and
            ' LINE2 is the width of an "x ＝ " symbol cell. LINE3 is the wider of PTEXT(10) and
            ' PTEXT(3) plus 12 of padding, and LINE4 is the width of the unit string BSE2.
            size = .MeasureString("背面土と壁体丸太面との摩擦角   ", FONTAP)
            LINE1 = size.Width
            size = .MeasureString("ｑ ＝ ", FONTAP)
            LINE2 = size.Width
            size = .MeasureString(PTEXT(10), FONTAP)
            F = size.Width
            size = .MeasureString(PTEXT(3), FONTAP)
            ' For example, if PTEXT(10) measures 40 and PTEXT(3) measures 30, then LINE3 = 40 + 12
            ' = 52.
            If F > size.Width Then
                size = .MeasureString(PTEXT(10), FONTAP)
                LINE3 = size.Width + 12
            Else
                size = .MeasureString(PTEXT(3), FONTAP)
                LINE3 = size.Width + 12
            End If
            size = .MeasureString(BSE2, FONTAP)
            LINE4 = size.Width
            .DrawString("背面土の単位体積重量", FONTAP, Brushes.Black, X5, Y5)
            ' The symbol, the value (both drawn with stringFormat02) and the unit (default format)
            ' are anchored at fixed column boundaries, so every row lines up however long its
            ' label is.
            .DrawString("γ ＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2, Y5, stringFormat02)
            .DrawString(PTEXT(12), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5, stringFormat02)
            .DrawString(BSE2, FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5)
            ' The small FONTMP "3" is drawn as an exponent just after BSE2: 4 left of its end and
            ' 2 above the row.
            .DrawString("3", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 - 4, Y5 - 2)

            '背面土と壁体丸太面との摩擦角 
            .DrawString("背面土と壁体丸太面との摩擦角  ", FONTAP, Brushes.Black, X5, Y5 + 24)
            .DrawString("δ ＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2, Y5 + 24, stringFormat02)
            .DrawString(PTEXT(3), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24, stringFormat02)
            .DrawString(" 度", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24)
            ' Y5 advances by 24 here, so the α row (drawn at Y5+24) sits 48 below the γ row. All
            ' later offsets, +56 through +304, are measured from this new Y5.
            Y5 = Y5 + 24

            '壁体背面と鉛直面との角度
            .DrawString("壁体背面と鉛直面との角度  ", FONTAP, Brushes.Black, X5, Y5 + 24)
            .DrawString("α ＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2, Y5 + 24, stringFormat02)
            .DrawString(PR(300), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24, stringFormat02)
            .DrawString(" 度", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24)

            '土圧力
            .DrawString("土圧力", FONTAP, Brushes.Black, 116, Y5 + 56)
            ' LINE1–LINE3 are reused for the formula block. LINE2 places the "2" exponent after
            ' the symbolic formula, and LINE3 places it after the numeric substitution, each 3
            ' above its row.
            size = .MeasureString("　Ｐγh", FONTAP)
            LINE1 = size.Width
            size = .MeasureString("＝ １／２・γ・ＫA・Ｈ ", FONTAP)
            LINE2 = size.Width
            size = .MeasureString("＝ 1/2 ×" & PTEXT(12) & " ×" & PR(301) & " ×" & PTEXT(0), FONTAP)
            LINE3 = size.Width
            .DrawString("Ｐγ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56, stringFormat02)
            .DrawString("＝ １／２・γ・ＫA・Ｈ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2, Y5 + 53)
            .DrawString("＝ 1/2 ×" & PTEXT(12) & " ×" & PR(301) & " ×" & PTEXT(0), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 76)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE3, Y5 + 73)
            .DrawString("＝ " & PR(305) & BSE2, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 96)

            '水平分力
            .DrawString("水平分力", FONTAP, Brushes.Black, 116, Y5 + 128)
            .DrawString("Ｐγh", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 128, stringFormat02)
            .DrawString("＝ Ｐγ・cos(δ＋α)", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 128)
            ' DAT1 holds |C(0)| to three decimals. The sign of C(0) chooses the operator, so C(0)
            ' = -5.5 prints as "－ 5.500", while zero or a positive value prints with "＋".
            DAT1 = Format(Abs(C(0)), "##0.000")
            If C(0) < 0 Then
                .DrawString("＝ " & PR(305) & " × cos( " & PTEXT(3) & " － " & DAT1 & " )", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 148)
            Else
                .DrawString("＝ " & PR(305) & " × cos( " & PTEXT(3) & " ＋ " & DAT1 & " )", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 148)
            End If
            .DrawString("＝ " & PR(308) & BSE2, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 168)

            '作用位置
            .DrawString("　作用位置", FONTAP, Brushes.Black, 116, Y5 + 200)
            .DrawString("　Ｙp", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 200, stringFormat02)
            .DrawString("＝ " & HDAT1 & " m", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 200)

            '鉛直分力
            .DrawString("鉛直分力", FONTAP, Brushes.Black, 116, Y5 + 232)
            .DrawString("Ｐγv", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 232, stringFormat02)
            .DrawString("＝ Ｐγ・sin(δ＋α)", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 232)
            ' The same sign test as for the cosine line is applied here, reusing DAT1.
            If C(0) < 0 Then
                .DrawString("＝ " & PR(305) & " × sin( " & PTEXT(3) & " － " & DAT1 & " )", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 252)
            Else
                .DrawString("＝ " & PR(305) & " × sin( " & PTEXT(3) & " ＋ " & DAT1 & " )", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 252)
            End If
            .DrawString("＝ " & PR(311) & BSE2, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 272)

            '作用位置
            .DrawString("　作用位置", FONTAP, Brushes.Black, 116, Y5 + 304)
            .DrawString("　Ｘp", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 304, stringFormat02)
            .DrawString("＝ " & PR(620) & " m", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 304)

            '背面土砂粘着力による土圧
            .DrawString("　　 　3)   背面土砂粘着力による土圧", FONTAP, Brushes.Black, 116, Y5 + 336)
            ' The second section starts 368 below. The first section's last row was at Y5+304, and
            ' this section's heading is at Y5+336.
            Y5 = Y5 + 368

            '背面土の粘着力
            size = .MeasureString("背面土と壁体丸太面との摩擦角   ", FONTAP)
            LINE1 = size.Width
            size = .MeasureString("ｑ ＝ ", FONTAP)
            LINE2 = size.Width
            size = .MeasureString(PTEXT(10), FONTAP)
            F = size.Width
            size = .MeasureString(PTEXT(3), FONTAP)
            If F > size.Width Then
                size = .MeasureString(PTEXT(10), FONTAP)
                LINE3 = size.Width + 12
            Else
                size = .MeasureString(PTEXT(3), FONTAP)
                LINE3 = size.Width + 12
            End If
            size = .MeasureString(BSE2, FONTAP)
            LINE4 = size.Width
            .DrawString("背面土の粘着力", FONTAP, Brushes.Black, X5, Y5)
            .DrawString("Ｃ ＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2, Y5, stringFormat02)
            .DrawString(PTEXT(14), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5, stringFormat02)
            .DrawString(BSE2, FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5)
            ' This exponent "2" is shifted 2 left instead of 4, and sits 2 above the row.
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 - 2, Y5 - 2)

            '背面土と壁体丸太面との摩擦角 
            .DrawString("背面土と壁体丸太面との摩擦角  ", FONTAP, Brushes.Black, X5, Y5 + 24)
            .DrawString("δ ＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2, Y5 + 24, stringFormat02)
            .DrawString(PTEXT(3), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24, stringFormat02)
            .DrawString(" 度", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24)
            Y5 = Y5 + 24

            '壁体背面と鉛直面との角度
            .DrawString("壁体背面と鉛直面との角度  ", FONTAP, Brushes.Black, X5, Y5 + 24)
            .DrawString("α ＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2, Y5 + 24, stringFormat02)
            .DrawString(PR(300), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24, stringFormat02)
            .DrawString(" 度", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24)

            '土圧力
            .DrawString("土圧力", FONTAP, Brushes.Black, 116, Y5 + 56)
            size = .MeasureString("　Ｐγh", FONTAP)
            LINE1 = size.Width
            .DrawString("Ｐｃ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56, stringFormat02)
            .DrawString("＝ －２Ｃ　ＫA ・Ｈ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56)
            ' A square-root sign is drawn over "ＫA" with three strokes: a short tick down to
            ' Y5+70, a rising stroke up to Y5+54, and an overbar whose length is the measured
            ' width of "ＫA  ". X6 begins just after "＝ －２Ｃ ", and the full-width space in the
            ' formula text leaves room for the strokes.
            size = .MeasureString("＝ －２Ｃ ", FONTAP)
            LINE2 = size.Width
            size = .MeasureString("ＫA  ", FONTAP)
            LINE3 = size.Width
            X6 = X5 + LINE1 + LINE2
            .DrawLine(Pens.Black, X6, Y5 + 67, X6 + 4, Y5 + 70)
            .DrawLine(Pens.Black, X6 + 4, Y5 + 70, X6 + 8, Y5 + 54)
            .DrawLine(Pens.Black, X6 + 8, Y5 + 54, X6 + LINE3 + 4, Y5 + 54)
            ' The spaces after the second "×" leave room for the radical. The radical is then
            ' measured from that prefix and drawn over PR(301) with an overbar of its width plus
            ' 8.
            .DrawString("＝ -2 × " & PTEXT(14) & " ×   " & PR(301) & " ×" & PTEXT(0), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 76)
            size = .MeasureString("＝ -2 × " & PTEXT(14) & " ×", FONTAP)
            LINE2 = size.Width
            size = .MeasureString(PR(301) & "  ", FONTAP)
            LINE3 = size.Width
            X6 = X5 + LINE1 + LINE2
            .DrawLine(Pens.Black, X6, Y5 + 87, X6 + 4, Y5 + 90)
            .DrawLine(Pens.Black, X6 + 4, Y5 + 90, X6 + 8, Y5 + 74)
            .DrawLine(Pens.Black, X6 + 8, Y5 + 74, X6 + LINE3 + 8, Y5 + 74)
            .DrawString("＝ " & PR(307) & BSE2, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 96)

            '水平分力
            .DrawString("水平分力", FONTAP, Brushes.Black, 116, Y5 + 128)
            .DrawString("Ｐch", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 128, stringFormat02)
            .DrawString("＝ Ｐc・cos(δ＋α)", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 128)
            ' DAT1 is recomputed from the same C(0), so it equals the value used in the first
            ' section.
            DAT1 = Format(Abs(C(0)), "##0.000")
            If C(0) < 0 Then
                .DrawString("＝ " & PR(307) & " × cos( " & PTEXT(3) & " － " & DAT1 & " )", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 148)
            Else
                .DrawString("＝ " & PR(307) & " × cos( " & PTEXT(3) & " ＋ " & DAT1 & " )", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 148)
            End If
            .DrawString("＝ " & PR(310) & BSE2, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 168)

            '作用位置
            .DrawString("　作用位置", FONTAP, Brushes.Black, 116, Y5 + 200)
            .DrawString("　Ｙp", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 200, stringFormat02)
            .DrawString("＝ " & HDAT2 & " m", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 200)

            '鉛直分力
            .DrawString("鉛直分力", FONTAP, Brushes.Black, 116, Y5 + 232)
            .DrawString("Ｐcv", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 232, stringFormat02)
            .DrawString("＝ Ｐc・sin(δ＋α)", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 232)
            ' The same sign choice decides between "－" and "＋" inside sin(δ＋α) for the cohesion
            ' component.
            If C(0) < 0 Then
                .DrawString("＝ " & PR(307) & " × sin( " & PTEXT(3) & " － " & DAT1 & " )", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 252)
            Else
                .DrawString("＝ " & PR(307) & " × sin( " & PTEXT(3) & " ＋ " & DAT1 & " )", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 252)
            End If
            .DrawString("＝ " & PR(313) & BSE2, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 272)

            '作用位置
            .DrawString("　作用位置", FONTAP, Brushes.Black, 116, Y5 + 304)
            .DrawString("　Ｘp", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 304, stringFormat02)
            ' This is the last row on the page; its offset of +304 matches the first section's Xp
            ' row.
            .DrawString("＝ " & PR(624) & " m", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 304)

        End With


    End Sub

End Class
