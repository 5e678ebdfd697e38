' Prints one page of a foundation stability calculation for ground reaction. Each PrintPage event
' of PrintDocument10 draws the common page frame, a foundation figure, the V, H and M loads, the
' eccentricity check, the maximum ground reaction formula with an OK/NG verdict, and a legend of
' symbols. The numbers come in as preformatted strings in PR, and the numeric array C picks the
' layout. C(51) = 1 gives the trapezoidal-distribution page with qmax and qmin; any other value
' gives the triangular one with qmax and the reaction width X. The shared fields X5, Y5 and LINE1
' to LINE8 act as a pen position and measured widths, and PTEXT(52) to PTEXT(61) as scratch
' strings, so each block rewrites them before it uses them.
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    Private Sub PrintDocument10_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument10.PrintPage

        ' PNO is advanced before PageNumber draws it, so each PrintPage call prints the next
        ' number. Reprinting without resetting PNO continues the count.
        PNO += 1        '頁番号 = PNO
        ' The five common calls draw onto the same Graphics before the page-specific content, so
        ' anything drawn later in this handler lies on top of the grid and footer.
        Call PrintArea(e.Graphics)          '用紙設定
        Call GridLine(e.Graphics)           '罫線
        Call PageDate(e.Graphics)           '日付
        Call PageNumber(e.Graphics)         ' 頁
        Call PageFooter(e.Graphics)         '頁下部

        '建柱位置図
        With e.Graphics
            ' Str leaves a leading blank for a non-negative number, so BPNON prints with one space
            ' before it at the bottom-left corner (20, 1100).
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)
            ' The same C(51) = 1 test is repeated for the comparison sign, the conclusion text,
            ' the formulas and the legend. The figure, the formulas and the text therefore always
            ' follow one choice.
            If C(51) = 1 Then
                Call DAIKEI(e.Graphics)         '一脚基礎
            Else
                Call SANKAKU(e.Graphics)        '三脚基礎
            End If
            ' Anchor for the load table. The rows for V, H and M sit 24 units apart, at Y5 + 32, +
            ' 56 and + 80.
            Y5 = 160                        '文字記入開始座標
            X5 = 450                        '文字記入開始座標
            '  ・荷重計算表
            .DrawString("    (3)　支持に対する安定計算（地盤反力度の計算）", FONTAP, Brushes.Black, 116, 100)
            ' The width of "ＨB " sets one column for the "＝" of all three rows, so the values line
            ' up whatever their length.
            LINE1 = .MeasureString("ＨB ", FONTAP).Width
            .DrawString("Ｖ", FONTAP, Brushes.Black, X5, Y5 + 32)
            ' V and H are printed with the BSE1 unit and M with BSE10, the same units the legend
            ' at the bottom lists for them.
            .DrawString("＝ " + PR(344) + BSE1, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 32)
            .DrawString("Ｈ", FONTAP, Brushes.Black, X5, Y5 + 56)
            .DrawString("＝ " + PR(345) + BSE1, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56)
            .DrawString("Ｍ", FONTAP, Brushes.Black, X5, Y5 + 80)
            .DrawString("＝ " + PR(343) + BSE10, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 80)
        End With

        With e.Graphics
            '   ⅰ偏心距離を求める
            X5 = 188                    't *** 文字記入開始座標
            ' The eccentricity block starts at its own fixed position and does not continue from
            ' the load table's Y5.
            Y5 = 364                    't *** 文字記入開始座標
            LINE1 = .MeasureString("ｅ ＝ ", FONTAP).Width
            LINE2 = .MeasureString(" Ｂ ", FONTAP).Width
            ' LINE3 is the x offset of the second fraction, found by measuring the formula text up
            ' to its minus sign. M/V then starts where the minus sign ends.
            LINE3 = .MeasureString("ｅ ＝ Ｂ  －  ", FONTAP).Width
            .DrawString(" Ｂ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 32)
            .DrawString(" Ｍ ", FONTAP, Brushes.Black, X5 + LINE3 + LINE2 / 2, Y5 + 32, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE1, Y5 + 48, X5 + LINE1 + LINE2, Y5 + 48)
            .DrawLine(Pens.Black, X5 + LINE3, Y5 + 48, X5 + LINE3 + LINE2, Y5 + 48)
            .DrawString("ｅ ＝      －", FONTAP, Brushes.Black, X5, Y5 + 40)
            .DrawString(" ２ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 48)
            .DrawString(" Ｖ ", FONTAP, Brushes.Black, X5 + LINE3 + LINE2 / 2, Y5 + 48, stringFormat01)
            PTEXT(52) = " " + PR(349)
            PTEXT(53) = " " + PR(343)
            PTEXT(54) = " " + PR(344)
            If C(51) = 1 Then
                ' The "≦" or "＞" after e is chosen only by C(51), not by comparing PR(350) with
                ' B/6 here. That comparison has to agree with C(51) already.
                PTEXT(55) = "＝ " + PR(350) + " m ≦ ±  "                 '一脚基礎
            Else
                PTEXT(55) = "＝ " + PR(350) + " m ＞ ±  "                 '三脚基礎
            End If
            LINE2 = .MeasureString("ｅ ", FONTAP).Width
            LINE3 = .MeasureString(PTEXT(52), FONTAP).Width
            If .MeasureString(PTEXT(53), FONTAP).Width < .MeasureString(PTEXT(54), FONTAP).Width Then
                LINE4 = .MeasureString(PTEXT(54), FONTAP).Width
            Else
                LINE4 = .MeasureString(PTEXT(53), FONTAP).Width
            End If
            ' LINE5 measures B plus the minus sign as one string. The numeric M/V fraction is then
            ' placed right after the minus, with 16 to 18 units of extra gap.
            LINE5 = .MeasureString(PTEXT(52) + " －  ", FONTAP).Width
            LINE6 = .MeasureString(PTEXT(55), FONTAP).Width
            ' The numeric line repeats the symbolic one 36 units lower. The numerator is at +68,
            ' the rule at +84 and the "＝" and minus at +76.
            .DrawString(PTEXT(52), FONTAP, Brushes.Black, X5 + LINE1 + LINE3 / 2, Y5 + 68, stringFormat01)
            .DrawString(PTEXT(53), FONTAP, Brushes.Black, X5 + LINE1 + LINE5 + LINE4 / 2 + 16, Y5 + 68, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE1, Y5 + 84, X5 + LINE1 + LINE3 + 4, Y5 + 84)
            .DrawLine(Pens.Black, X5 + LINE1 + LINE5 + 18, Y5 + 84, X5 + LINE1 + LINE5 + LINE4 + 16, Y5 + 84)
            .DrawString("＝", FONTAP, Brushes.Black, X5 + LINE2, Y5 + 76)
            .DrawString(" －  ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3 + 8, Y5 + 76)
            .DrawString("2", FONTAP, Brushes.Black, X5 + LINE1 + LINE3 / 2, Y5 + 84, stringFormat01)
            .DrawString(PTEXT(54), FONTAP, Brushes.Black, X5 + LINE1 + LINE5 + LINE4 / 2 + 16, Y5 + 84, stringFormat01)
            .DrawString(PTEXT(55), FONTAP, Brushes.Black, X5 + LINE2, Y5 + 112)
            ' The B/6 fraction after the comparison sign starts at LINE2 + LINE6, which is the end
            ' of the PTEXT(55) text drawn just before.
            .DrawString(" Ｂ ", FONTAP, Brushes.Black, X5 + LINE2 + LINE6, Y5 + 104)
            LINE7 = .MeasureString(" Ｂ", FONTAP).Width
            LINE8 = .MeasureString(" ± ", FONTAP).Width
            .DrawLine(Pens.Black, X5 + LINE2 + LINE6, Y5 + 120, X5 + LINE2 + LINE6 + LINE7, Y5 + 120)
            .DrawString(" ＝ ± ", FONTAP, Brushes.Black, X5 + LINE2 + LINE6 + LINE7, Y5 + 112)
            .DrawString(" ６ ", FONTAP, Brushes.Black, X5 + LINE2 + LINE6, Y5 + 120)
            .DrawString(PTEXT(52), FONTAP, Brushes.Black, X5 + LINE2 + LINE6 + LINE7 + LINE8 + LINE5 - LINE3 / 2 + 8, Y5 + 104, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE2 + LINE6 + LINE7 + LINE8 + LINE5 - LINE3 + 8, Y5 + 120, X5 + LINE2 + LINE6 + LINE7 + LINE8 + LINE5 + 10, Y5 + 120)
            .DrawString("6", FONTAP, Brushes.Black, X5 + LINE2 + LINE6 + LINE7 + LINE8 + LINE5 - LINE3 / 2 + 8, Y5 + 120, stringFormat01)
            If C(51) = 1 Then
                ' Both branches format C(49) / 6 in the same way; for example, C(49) = 1.2 gives "
                ' ＝ ±  0.200 m ". Only the conclusion in PTEXT(57) differs.
                PTEXT(56) = Format(C(49) / 6, " ＝ ±  ###,##0.000 m ")
                PTEXT(57) = "ｅ＜ ± Ｂ/６なので、台形分布となる。"
            Else
                PTEXT(56) = Format(C(49) / 6, " ＝ ±  ###,##0.000 m ")
                PTEXT(57) = "ｅ≧ ± Ｂ/６なので、三角形分布となる。"
            End If
            .DrawString(PTEXT(56), FONTAP, Brushes.Black, X5 + LINE2 + LINE6 + LINE7 + LINE8 + LINE5 + 8, Y5 + 112)
            .DrawString(PTEXT(57), FONTAP, Brushes.Black, X5 + LINE1 + LINE3, Y5 + 140) 'ｅ≦±Ｂ／６

            '   ⅱ最大地盤反力度
            Y5 = Y5 + 140
            If C(51) = 1 Then           '一脚
                ' Trapezoidal case: qmax and qmin are shown together with "±", as V over D·B times
                ' (1 ± 6e over B).
                LINE1 = .MeasureString("ｑmax,ｑmin ＝ ", FONTAP).Width
                LINE2 = .MeasureString(" Ｄ・Ｂ ", FONTAP).Width
                LINE3 = .MeasureString("（ 1 ±  ", FONTAP).Width
                .DrawString("Ｖ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 / 2, Y5 + 32, stringFormat01)
                .DrawString("６・ｅ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE2 / 2, Y5 + 32, stringFormat01)
                .DrawLine(Pens.Black, X5 + LINE1, Y5 + 48, X5 + LINE1 + LINE2, Y5 + 48)
                .DrawLine(Pens.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 48, X5 + LINE1 + LINE2 + LINE3 + LINE2, Y5 + 48)
                .DrawString("ｑmax,ｑmin ＝ ", FONTAP, Brushes.Black, X5, Y5 + 40)
                .DrawString("（ 1 ±", FONTAP, Brushes.Black, X5 + LINE1 + LINE2, Y5 + 40)
                .DrawString("　）", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE2, Y5 + 40)
                .DrawString("Ｄ・Ｂ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 / 2, Y5 + 48, stringFormat01)
                .DrawString("Ｂ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE2 / 2, Y5 + 48, stringFormat01)
                ' The numeric D·B denominator uses a fixed 1.000 for D, and the matching 6 × e
                ' numerator uses PR(350).
                PTEXT(58) = " 1.000 × " + PR(349)
                PTEXT(59) = " 6 × " + PR(350)
                ' The verdict compares the numbers C(52) and Q, not the printed strings. A value
                ' exactly equal to Q counts as OK.
                If C(52) <= Q Then
                    PTEXT(60) = "   ≦ Ｑa＝" + PTEXT(16) + BSE2 + "　 ----- OK "
                Else
                    PTEXT(60) = "   ＞ Ｑa＝" + PTEXT(16) + BSE2 + " 　----- NG "
                End If
                LINE1 = .MeasureString("ｑmax,ｑmin ＝ ", FONTAP).Width
                LINE2 = .MeasureString(PTEXT(58), FONTAP).Width
                LINE3 = .MeasureString("（ 1 ±  ", FONTAP).Width
                LINE4 = .MeasureString(PTEXT(59), FONTAP).Width
                LINE5 = .MeasureString(" ）＝ ", FONTAP).Width
                ' LINE6 is the width of the wider of the qmax and qmin results. Both results are
                ' drawn with stringFormat02 at the same x offset, so the two strings line up at
                ' that x.
                If .MeasureString(" " + PR(352) + BSE2, FONTAP).Width > .MeasureString(" " + PR(353) + BSE2, FONTAP).Width Then
                    LINE6 = .MeasureString("  " + PR(352) + BSE2, FONTAP).Width
                Else
                    LINE6 = .MeasureString("  " + PR(353) + BSE2, FONTAP).Width
                End If
                LINE7 = .MeasureString("   ≦ Ｑa＝" + PTEXT(16) + BSE2, FONTAP).Width
                LINE8 = .MeasureString("ｑmax,ｑmin ", FONTAP).Width
                ' Pulls the numeric formula up 12 units. For example, 504 - 12 = 492, so the
                ' numeric numerators land at 572 and the rules at 588.
                Y5 = Y5 - 12
                .DrawString(PR(344), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 / 2, Y5 + 80, stringFormat01)
                .DrawString(PTEXT(59), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 / 2, Y5 + 80, stringFormat01)
                .DrawString(" " + PR(352) + BSE2, FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 + LINE5 + LINE6, Y5 + 80, stringFormat02)
                ' Each superscript "2" is drawn in FONTMP, 4 units left of and 2 units above the
                ' end of the text it follows, so the unit reads as squared.
                .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 + LINE5 + LINE6 - 4, Y5 + 78)
                .DrawLine(Pens.Black, X5 + LINE1, Y5 + 96, X5 + LINE1 + LINE2, Y5 + 96)
                .DrawLine(Pens.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 96, X5 + LINE1 + LINE2 + LINE3 + LINE4, Y5 + 96)
                .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE8, Y5 + 88)
                .DrawString("（ 1 ± ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2, Y5 + 88)
                .DrawString(" ）＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4, Y5 + 88)
                .DrawString(PTEXT(58), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 / 2, Y5 + 96, stringFormat01)
                .DrawString(PR(349), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 / 2, Y5 + 96, stringFormat01)
                .DrawString(" " + PR(353) + BSE2, FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 + LINE5 + LINE6, Y5 + 96, stringFormat02)
                .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 + LINE5 + LINE6 - 4, Y5 + 94)
                .DrawString(PTEXT(60), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 / 2, Y5 + 116)
                .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 / 2 + LINE7 - 4, Y5 + 114)
                ' The trapezoidal path ends at Y5 = 492 + 68 = 560 in the example, so the legend
                ' below starts at 640.
                Y5 = Y5 + 68
            Else                    't *** 三脚
                ' Triangular case: only qmax is given, as 2V over D·X, followed by a second
                ' formula that computes X.
                LINE1 = .MeasureString("ｑmax ＝ ", FONTAP).Width
                LINE2 = .MeasureString("ｑmax ", FONTAP).Width
                LINE3 = .MeasureString(" Ｄ・Ｘ ", FONTAP).Width
                .DrawString("２Ｖ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3 / 2, Y5 + 32, stringFormat01)
                .DrawLine(Pens.Black, X5 + LINE1, Y5 + 48, X5 + LINE1 + LINE3, Y5 + 48)
                .DrawString("ｑmax ＝ ", FONTAP, Brushes.Black, X5, Y5 + 40)
                .DrawString("Ｄ・Ｘ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3 / 2, Y5 + 48, stringFormat01)
                PTEXT(58) = " 2 × " + PR(344) + " "
                PTEXT(59) = " 1.000 × " + PR(353) + " "
                PTEXT(61) = "＝ " + PR(352) + BSE2 + " "
                If C(52) <= Q Then
                    PTEXT(60) = "   ≦ Ｑa＝" + PTEXT(16) + BSE2 + "　 ----- OK "
                Else
                    PTEXT(60) = "   ＞ Ｑa＝" + PTEXT(16) + BSE2 + " 　----- NG "
                End If
                '横の長さ
                If .MeasureString(PTEXT(58), FONTAP).Width > .MeasureString(PTEXT(59), FONTAP).Width Then
                    LINE3 = .MeasureString(PTEXT(58), FONTAP).Width
                Else
                    LINE3 = .MeasureString(PTEXT(59), FONTAP).Width
                End If
                LINE4 = .MeasureString(PTEXT(61), FONTAP).Width
                LINE7 = .MeasureString("   ≦ Ｑa＝" + PTEXT(16) + BSE2, FONTAP).Width
                Y5 = Y5 - 12
                .DrawString(PTEXT(58), FONTAP, Brushes.Black, X5 + LINE1 + LINE3 / 2, Y5 + 80, stringFormat01)
                .DrawLine(Pens.Black, X5 + LINE1, Y5 + 96, X5 + LINE1 + LINE3, Y5 + 96)
                .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE2, Y5 + 88)
                .DrawString(PTEXT(59), FONTAP, Brushes.Black, X5 + LINE1 + LINE3 / 2, Y5 + 96, stringFormat01)
                .DrawString(PTEXT(61), FONTAP, Brushes.Black, X5 + LINE1 + LINE3, Y5 + 88)
                .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4 - 4, Y5 + 86)
                .DrawString(PTEXT(60), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 116)
                .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE7 - 4, Y5 + 114)
                ' Moves down to the X formula. With the example, 492 + 116 = 608.
                Y5 = Y5 + 116
                ' X = 3 × (B/2 − e) is drawn symbolically first, then with numbers 36 units lower,
                ' using the same hand-built fraction layout as the eccentricity block.
                LINE1 = .MeasureString(" Ｘ ＝ ３ ×（ ", FONTAP).Width
                LINE2 = .MeasureString(" Ｂ ", FONTAP).Width
                .DrawString(" Ｂ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 / 2, Y5 + 32, stringFormat01)
                .DrawLine(Pens.Black, X5 + LINE1, Y5 + 48, X5 + LINE1 + LINE2, Y5 + 48)
                .DrawString(" Ｘ ＝ ３ ×（      － ｅ ）", FONTAP, Brushes.Black, X5, Y5 + 40)
                .DrawString(" ２ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 / 2, Y5 + 48, stringFormat01)
                PTEXT(52) = " " + PR(349) + " "
                PTEXT(53) = " " + PR(350) + " "
                LINE1 = .MeasureString(" Ｘ ", FONTAP).Width
                LINE2 = .MeasureString(" Ｘ ＝ ", FONTAP).Width
                LINE3 = .MeasureString(" ３ ×（  ", FONTAP).Width
                LINE4 = .MeasureString(PTEXT(52), FONTAP).Width
                LINE5 = .MeasureString(" － ", FONTAP).Width
                LINE6 = .MeasureString(PTEXT(53), FONTAP).Width
                .DrawString(PTEXT(52), FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 / 2, Y5 + 68, stringFormat01)
                .DrawLine(Pens.Black, X5 + LINE2 + LINE3, Y5 + 84, X5 + LINE2 + LINE3 + LINE4, Y5 + 84)
                .DrawString("＝", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 76)
                .DrawString(" 3 ×（ ", FONTAP, Brushes.Black, X5 + LINE2, Y5 + 76)
                .DrawString("  －  ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5 / 2, Y5 + 76, stringFormat01)
                .DrawString(PTEXT(53), FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5 + LINE6 / 2, Y5 + 76, stringFormat01)
                .DrawString("2", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 / 2, Y5 + 84, stringFormat01)
                .DrawString("  ）＝ " + PR(353) + " ｍ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 + LINE4 + LINE5 + LINE6, Y5 + 76)
                ' The triangular path ends at Y5 = 608 + 36 = 644, which is lower than the
                ' trapezoidal 560 because of the extra X formula.
                Y5 = Y5 + 36
            End If
            ' The legend rows are 20 units apart from Y5 + 80. Symbols are drawn at X5 + 55 with
            ' stringFormat02, and their descriptions start at X5 + 58.
            .DrawString("ここに、", FONTAP, Brushes.Black, X5 - 24, Y5 + 80)
            .DrawString("qmax", FONTAP, Brushes.Black, X5 + 55, Y5 + 80, stringFormat02)
            .DrawString("：基礎底面における最大地盤反力度（" + BSE2 + "  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 80)
            ' LINE1 places the superscript 2 inside the two blanks left after BSE2 in the qmax
            ' row.
            LINE1 = .MeasureString("：基礎底面における最大地盤反力度（" + BSE2, FONTAP).Width
            .DrawString("2", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 78)
            If C(51) = 1 Then
                .DrawString("qmin", FONTAP, Brushes.Black, X5 + 55, Y5 + 100, stringFormat02)
                .DrawString("：基礎底面における最小地盤反力度（" + BSE2 + "  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 100)
                ' This row reuses the qmax row's LINE1 because its text has the same number of
                ' characters. Its exponent is placed at the same x offset.
                .DrawString("2", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 98)
            Else
                ' In the triangular case, the second legend row explains X instead of qmin, so the
                ' row count stays the same.
                .DrawString("Ｘ", FONTAP, Brushes.Black, X5 + 55, Y5 + 100, stringFormat02)
                .DrawString("：底面反力の作用幅（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 100)
            End If
            .DrawString("ｅ", FONTAP, Brushes.Black, X5 + 55, Y5 + 120, stringFormat02)
            .DrawString("：荷重の偏心距離（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 120)
            .DrawString("Ｂ", FONTAP, Brushes.Black, X5 + 55, Y5 + 140, stringFormat02)
            .DrawString("：基礎幅（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 140)
            .DrawString("Ｍ", FONTAP, Brushes.Black, X5 + 55, Y5 + 160, stringFormat02)
            .DrawString("：基礎前面を中心とするモーメント（" + BSE10 + "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 160)
            .DrawString("Ｖ", FONTAP, Brushes.Black, X5 + 55, Y5 + 180, stringFormat02)
            .DrawString("：基礎底面に作用する鉛直荷重（" + BSE1 + "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 180)
            .DrawString("Ｄ", FONTAP, Brushes.Black, X5 + 55, Y5 + 200, stringFormat02)
            .DrawString("：基礎の奥行き（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 200)
            .DrawString("Ｑa", FONTAP, Brushes.Black, X5 + 55, Y5 + 220, stringFormat02)
            .DrawString("：許容地耐力（" + BSE2 + "   ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 220)
            ' The width is measured with one blank after BSE2, while three blanks are drawn. The
            ' superscript 2 therefore falls inside that gap, before the closing bracket.
            LINE2 = .MeasureString("：許容地耐力（" + BSE2 + " ", FONTAP).Width
            .DrawString("2", FONTMP, Brushes.Black, X5 + 58 + LINE2, Y5 + 218)
        End With


    End Sub

End Class
