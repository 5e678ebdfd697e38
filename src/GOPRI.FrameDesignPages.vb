' Draws two pages of the frame-member design report, each as the PrintPage handler of its own
' PrintDocument. Both handlers first add one to the shared page counter PNO and draw the common
' page furniture through PrintArea, GridLine, PageDate, PageNumber and PageFooter. They then place
' text and rules at fixed page coordinates, using the shared cursor fields X5 and Y5 and the width
' scratch fields LINE1 to LINE4. Values from PR are joined into the text as they stand; the only
' value computed here is the diameter, D(J6) times C(112), which is formatted locally.
Imports Microsoft.VisualBasic.Interaction
Imports Microsoft.VisualBasic.Strings
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "

#End Region

    Private Sub PrintDocument13_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument13.PrintPage
        'e.Graphics.(オブジェクト).を補完する
        With e.Graphics

            ' PNO is raised before any header helper is called, so every helper sees this page's
            ' number rather than the previous one.
            PNO += 1
            PrintArea(e.Graphics) '用紙サイズを描く
            GridLine(e.Graphics) '罫線を描く
            PageDate(e.Graphics) '日付け時間を描く
            PageNumber(e.Graphics) 'ページナンバーを描く
            PageFooter(e.Graphics) 'ページやフッターを描く

            'Ｈ２.５ 前のページまでの印刷枚数
            'Ｈ７　一連番号
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)

            ' X5 is not used on this page, but it is still reset. Y5 = 132 is the top of the first
            ' subsection, and later rows are placed as offsets from it.
            X5 = 188 : Y5 = 132

            .DrawString("§6.　枠材の設計", FONTAP, Brushes.Black, 116, 100)

            .DrawString("　　1.　枠部材の設計手法", FONTAP, Brushes.Black, 116, Y5)
            .DrawString("　　　　枠部材は中詰材を拘束するのに足りる強度があればよく、枠にかかる力は中詰終了後に", FONTAP, Brushes.Black, 116, Y5 + 32)
            ' The earth-pressure coefficient in this sentence is PR(162). The next page uses the
            ' same entry as Ks in its load formula.
            .DrawString("　　　静止土圧が働くものとし，静止土圧Ｋ＝" & PR(162) & "とする。", FONTAP, Brushes.Black, 116, Y5 + 52)
            ' KYODO = 1 selects the wording that lets the stress from K stay within the short-term
            ' allowable stress. Any other value selects the long-term wording instead.
            If KYODO = 1 Then
                .DrawString("　　　この状態は逐次主働土圧に変化していくものであるので、Ｋ＝" & PR(162) & " による発生応力度は", FONTAP, Brushes.Black, 116, Y5 + 72)
                .DrawString("　　　短期許容応力度以内であれば良いものとする。", FONTAP, Brushes.Black, 116, Y5 + 92)
            Else
                .DrawString("　　　この状態は逐次主働土圧に変化していくものであるのが、Ｋ＝" & PR(162) & " による発生応力度は", FONTAP, Brushes.Black, 116, Y5 + 72)
                .DrawString("　　　長期許容応力度以内とする。", FONTAP, Brushes.Black, 116, Y5 + 92)
            End If
            .DrawString("　　2.　各部材の使用部材と断面性能", FONTAP, Brushes.Black, 116, Y5 + 124)

            ' The table top moves to 132 + 156 = 288. The header band is 68 tall, so the first row
            ' rule falls at J3 = 356.
            Y5 = Y5 + 156
            .DrawLine(Pens.Black, 118, Y5, 700, Y5)
            J3 = Y5 + 68
            ' Draws five horizontal rules at 356, 388, 420, 452 and 484. This gives four 32-high
            ' body rows, and J4 is left at 484, the table bottom.
            For I = 0 To 4
                J4 = J3 + I * 32
                .DrawLine(Pens.Black, 118, J4, 700, J4)
            Next
            .DrawLine(Pens.Black, 118, Y5, 118, J4)
            .DrawLine(Pens.Black, 198, Y5, 198, J4)
            .DrawLine(Pens.Black, 294, Y5, 294, J4)
            .DrawLine(Pens.Black, 414, Y5, 414, J4)
            .DrawLine(Pens.Black, 574, Y5, 574, J4)
            .DrawLine(Pens.Black, 700, Y5, 700, J4)

            .DrawString("部材名称", FONTAP, Brushes.Black, 158, Y5 + 28, stringFormat01)
            .DrawString("末口径", FONTAP, Brushes.Black, 246, Y5 + 8, stringFormat01)
            .DrawString("断面積", FONTAP, Brushes.Black, 354, Y5 + 8, stringFormat01)
            .DrawString("断面2次モーメント", FONTAP, Brushes.Black, 494, Y5 + 8, stringFormat01)
            .DrawString("断面係数", FONTAP, Brushes.Black, 637, Y5 + 8, stringFormat01)
            ' The formula strings leave a gap after D. The exponent digits drawn below in FONTMP
            ' fill that gap.
            .DrawString("Ｄ", FONTAP, Brushes.Black, 246, Y5 + 28, stringFormat01)
            .DrawString("Ａ=πD /4", FONTAP, Brushes.Black, 354, Y5 + 28, stringFormat01)
            .DrawString("Ｉ=πD /64", FONTAP, Brushes.Black, 494, Y5 + 28, stringFormat01)
            .DrawString("Ｚ=πD /32", FONTAP, Brushes.Black, 637, Y5 + 28, stringFormat01)

            ' The exponents are offset from each column's x by half the measured width of the area
            ' formula. Fixed per-column amounts (26, 34, 30) then move each digit back into the
            ' gap. Exponent 2 goes with area, 4 with the second moment and 3 with the section
            ' modulus.
            LINE1 = .MeasureString("Ａ=πD /4", FONTAP).Width
            .DrawString("2", FONTMP, Brushes.Black, 354 + LINE1 / 2 - 2 * 13, Y5 + 26)
            .DrawString("4", FONTMP, Brushes.Black, 494 + LINE1 / 2 - 2 * 17, Y5 + 26)
            .DrawString("3", FONTMP, Brushes.Black, 637 + LINE1 / 2 - 2 * 15, Y5 + 26)

            ' D(1) = 1 selects centimetre unit labels. Any other value selects millimetres, which
            ' matches the number format chosen in the row loop below.
            If D(1) = 1 Then
                .DrawString("(cm)", FONTAP, Brushes.Black, 246, Y5 + 48, stringFormat01)
                .DrawString("(cm  )", FONTAP, Brushes.Black, 354, Y5 + 48, stringFormat01)
                .DrawString("(cm  )", FONTAP, Brushes.Black, 494, Y5 + 48, stringFormat01)
                .DrawString("(cm  )", FONTAP, Brushes.Black, 637, Y5 + 48, stringFormat01)
            Else
                .DrawString("(mm)", FONTAP, Brushes.Black, 246, Y5 + 48, stringFormat01)
                .DrawString("(mm  )", FONTAP, Brushes.Black, 354, Y5 + 48, stringFormat01)
                .DrawString("(mm  )", FONTAP, Brushes.Black, 494, Y5 + 48, stringFormat01)
                .DrawString("(mm  )", FONTAP, Brushes.Black, 637, Y5 + 48, stringFormat01)
            End If
            ' One width, measured from the cm label, positions the unit exponents for both the cm
            ' and mm headings.
            LINE1 = .MeasureString("(cm ) ", FONTAP).Width
            .DrawString("2", FONTMP, Brushes.Black, 354 + LINE1 / 2 - 4, Y5 + 46, stringFormat02)
            .DrawString("4", FONTMP, Brushes.Black, 494 + LINE1 / 2 - 4, Y5 + 46, stringFormat02)
            .DrawString("3", FONTMP, Brushes.Black, 637 + LINE1 / 2 - 4, Y5 + 46, stringFormat02)

            .DrawString("柱　　木", FONTAP, Brushes.Black, 158, Y5 + 76, stringFormat01)
            .DrawString("貫　　木", FONTAP, Brushes.Black, 158, Y5 + 108, stringFormat01)
            .DrawString("敷 成 木", FONTAP, Brushes.Black, 158, Y5 + 140, stringFormat01)
            .DrawString("立 成 木", FONTAP, Brushes.Black, 158, Y5 + 172, stringFormat01)

            ' Row text starts at 288 + 76 = 364 and steps 32 per row. This puts it inside the
            ' bands ruled above.
            J5 = Y5 + 76
            J6 = 132
            J7 = 400
            For I = 1 To 4
                If D(1) = 1 Then
                    ' Under the cm setting the diameter keeps two decimals; under mm it keeps one.
                    ' For example, a product of 15 prints as 15.00 in cm and 15.0 in mm.
                    DAT1 = Format(D(J6) * C(112), "###,##0.00")
                Else '全てmm単位の時
                    DAT1 = Format(D(J6) * C(112), "###,###,##0.0")
                End If
                ' Values are drawn with stringFormat02 at x = 290, 410, 570 and 696. Each of these
                ' is 4 left of its column's right rule, so the figures sit just inside the cell.
                .DrawString(DAT1, FONTAP, Brushes.Black, 290, J5, stringFormat02)
                .DrawString(PR(J7), FONTAP, Brushes.Black, 410, J5, stringFormat02)
                .DrawString(PR(J7 + 1), FONTAP, Brushes.Black, 570, J5, stringFormat02)
                .DrawString(PR(J7 + 2), FONTAP, Brushes.Black, 696, J5, stringFormat02)
                J5 = J5 + 32
                J7 = J7 + 3
                J6 = J6 + 3
            Next
        End With
    End Sub
    Private Sub PrintDocument14_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument14.PrintPage
        Dim SZ As SizeF
        'e.Graphics.(オブジェクト).を補完する
        With e.Graphics

            PNO += 1
            PrintArea(e.Graphics) '用紙サイズを描く
            GridLine(e.Graphics) '罫線を描く
            PageDate(e.Graphics) '日付け時間を描く
            PageNumber(e.Graphics) 'ページナンバーを描く
            PageFooter(e.Graphics) 'ページやフッターを描く

            'Ｈ２.５ 前のページまでの印刷枚数
            'Ｈ７　一連番号
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)

            ' This page's text starts higher than the previous page (Y5 = 100), because it opens
            ' with a figure instead of a section title.
            X5 = 188 : Y5 = 100

            '立成木の縦図

            .DrawString("　　3.　壁材（立成木）の設計", FONTAP, Brushes.Black, 116, Y5)
            ' The figure box is assigned just before RYUSEI is called: origin 250,150 and size 230
            ' by 230. The next text block starts at Y5 = 370, below that box.
            PLANX1 = 250
            PLANY1 = 150
            PLANSIZEX = 230
            PLANSIZEY = 230
            Call RYUSEI(e.Graphics)

            Y5 = 370
            .DrawString("    　(1)  荷重", FONTAP, Brushes.Black, 116, Y5)
            SZ = .MeasureString("ｑ ", FONTAP)
            LINE1 = SZ.Width
            .DrawString("ｑ ", FONTAP, Brushes.Black, X5, Y5 + 32)
            .DrawString("＝ γ1・Ｌs・Ｋs・λ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 32)
            ' Substitutes PR(152), PR(158), PR(162) and PR(160) for γ1, Ls, Ks and λ in that
            ' order. The product is shown as PR(360).
            .DrawString("＝ " & PR(152) & " × " & PR(158) & " × " & PR(162) & " × " & PR(160), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 52)
            .DrawString("＝ " & PR(360) & BSE2, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 72)
            .DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 104)
            .DrawString("ｑ", FONTAP, Brushes.Black, X5 + 55, Y5 + 104, stringFormat02)
            .DrawString("：立成木１本に載荷される荷重（" & BSE2 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 104)
            .DrawString("γ1", FONTAP, Brushes.Black, X5 + 55, Y5 + 124, stringFormat02)
            .DrawString("：中詰土の単位体積重量（" & BSE2 & " ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 124)
            ' The exponent 3 of the unit-weight unit is placed after the measured width of the
            ' label prefix plus padding. This keeps it next to the unit regardless of what BSE2
            ' contains.
            SZ = .MeasureString("：中詰土の単位体積重量(" & BSE2 & "  ", FONTAP)
            LINE1 = SZ.Width
            .DrawString("3", FONTMP, Brushes.Black, X5 + 56 + LINE1, Y5 + 122)
            .DrawString("Ｌs", FONTAP, Brushes.Black, X5 + 55, Y5 + 142, stringFormat02)
            .DrawString("：立成木の計算支間長（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 142)
            .DrawString("Ｋs", FONTAP, Brushes.Black, X5 + 55, Y5 + 162, stringFormat02)
            .DrawString("：静止土圧係数", FONTAP, Brushes.Black, X5 + 58, Y5 + 162)
            .DrawString("λ", FONTAP, Brushes.Black, X5 + 55, Y5 + 182, stringFormat02)
            .DrawString("：立成木の間隔（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 182)

            ' Y5 becomes 370 + 214 = 584 for the reaction block.
            Y5 = Y5 + 214
            .DrawString("    　(2)  反力", FONTAP, Brushes.Black, 116, Y5)

            ' LINE2 is the width of the left side including the equals sign, so each fraction
            ' starts at X5 + LINE2. Numerators and denominators are drawn at the fraction's
            ' midpoint, and the bar spans the padded width.
            SZ = .MeasureString("ＲA ", FONTAP)
            LINE1 = SZ.Width
            SZ = .MeasureString("ＲA ＝ ", FONTAP)
            LINE2 = SZ.Width
            SZ = .MeasureString(" ｑＬ ", FONTAP)
            LINE3 = SZ.Width

            .DrawString("ｑＬ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 32, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 48, X5 + LINE2 + LINE3, Y5 + 48)

            .DrawString("ＲA ", FONTAP, Brushes.Black, X5, Y5 + 40)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 40)
            .DrawString("６", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 48, stringFormat01)

            ' PTEXT(68) holds the q × L product text. It is rebuilt here and again for RB, and
            ' then reused as the numerator of the moment formula.
            PTEXT(68) = PR(360) & " × " & PR(158)
            SZ = .MeasureString(" " & PTEXT(68) & " ", FONTAP)
            LINE4 = SZ.Width
            .DrawString(PTEXT(68), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 68, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 84, X5 + LINE2 + LINE4, Y5 + 84)

            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 76)
            .DrawString("6", FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 84, stringFormat01)
            .DrawString(" ＝ " & PR(363) & BSE1, FONTAP, Brushes.Black, X5 + LINE2 + LINE4 + 4, Y5 + 76)

            ' The RB block sits 84 lower, at Y5 = 668, and shows qL/3 with its value in PR(364).
            Y5 = Y5 + 84
            .DrawString("ｑＬ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 32, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 48, X5 + LINE2 + LINE3, Y5 + 48)
            .DrawString("ＲB ", FONTAP, Brushes.Black, X5, Y5 + 40)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 40)
            .DrawString("３", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 48, stringFormat01)

            PTEXT(68) = PR(360) & " × " & PR(158)
            SZ = .MeasureString(" " & PTEXT(68) & " ", FONTAP)
            LINE4 = SZ.Width
            .DrawString(PTEXT(68), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 68, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 84, X5 + LINE2 + LINE4, Y5 + 84)

            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 76)
            .DrawString("3", FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 84, stringFormat01)
            .DrawString(" ＝ " & PR(364) & BSE1, FONTAP, Brushes.Black, X5 + LINE2 + LINE4 + 4, Y5 + 76)


            ' The section-force heading goes to 668 + 116 = 784, and the moment block starts 32
            ' below at 816.
            Y5 = Y5 + 116
            .DrawString("    　(3)  断面力 ", FONTAP, Brushes.Black, 116, Y5)
            Y5 = Y5 + 32
            .DrawString("    　　 ＊ 最大曲げモーメント ＊", FONTAP, Brushes.Black, 116, Y5)

            SZ = .MeasureString("Ｍmax ", FONTAP)
            LINE1 = SZ.Width
            SZ = .MeasureString("Ｍmax ＝ ", FONTAP)
            LINE2 = SZ.Width
            SZ = .MeasureString("ｑＬ2", FONTAP)
            LINE3 = SZ.Width
            ' The denominator is measured with padding so the bar is wide enough for 9 and the
            ' radical over 3.
            SZ = .MeasureString(" ９　 ３ ", FONTAP)
            LINE4 = SZ.Width

            .DrawString("ｑＬ", FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 32, stringFormat01)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE2 + LINE4 - 12, Y5 + 30)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 51, X5 + LINE2 + LINE4, Y5 + 51)
            .DrawString("Ｍmax ", FONTAP, Brushes.Black, X5, Y5 + 43)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 43)
            .DrawString("９　 ３", FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 53, stringFormat01)
            ' The radical sign is drawn from three strokes: a short tick down to Y5 + 69, a rising
            ' stroke up to Y5 + 53, and a bar over the 3. X6 starts 4 left of the fraction's
            ' midpoint.
            X6 = X5 + LINE2 + LINE4 / 2 - 4
            .DrawLine(Pens.Black, X6, Y5 + 66, X6 + 4, Y5 + 69)
            .DrawLine(Pens.Black, X6 + 4, Y5 + 69, X6 + 8, Y5 + 53)
            .DrawLine(Pens.Black, X6 + 8, Y5 + 53, X6 + 28, Y5 + 53)

            ' LINE3 includes the trailing 2, so the squared exponent in FONTMP lands just inside
            ' the end of the numerator. The fraction bar also spans that width.
            SZ = .MeasureString(PTEXT(68) & "2", FONTAP)
            LINE3 = SZ.Width
            SZ = .MeasureString(" 9   3 ", FONTAP)
            LINE4 = SZ.Width
            .DrawString(PTEXT(68), FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 80, stringFormat01)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE2 + LINE3 - 8, Y5 + 78)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 99, X5 + LINE2 + LINE3, Y5 + 99)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 91)
            .DrawString("9   3", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 101, stringFormat01)

            X6 = X5 + LINE2 + LINE3 / 2 - 4
            .DrawLine(Pens.Black, X6, Y5 + 114, X6 + 4, Y5 + 117)
            .DrawLine(Pens.Black, X6 + 4, Y5 + 117, X6 + 8, Y5 + 101)
            .DrawLine(Pens.Black, X6 + 8, Y5 + 101, X6 + 24, Y5 + 101)

            ' The resulting maximum moment PR(365) is written after the second fraction's bar
            ' width. It is paired with the moment unit BSE10.
            .DrawString(" ＝ " & PR(365) & BSE10, FONTAP, Brushes.Black, X5 + LINE2 + LINE3, Y5 + 91)

            ' The shear heading sits at 816 + 133 = 949. Smax is stated equal to RB and reuses
            ' PR(364), so it always shows the same figure as the larger reaction.
            .DrawString("    　　 ＊ 最大せん断力 ＊", FONTAP, Brushes.Black, 116, Y5 + 133)
            SZ = .MeasureString("Ｓmax ", FONTAP)
            LINE1 = SZ.Width
            .DrawString("Ｓmax ＝ ＲB", FONTAP, Brushes.Black, X5, Y5 + 165)
            .DrawString("＝ " & PR(364) & BSE1, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 185)

        End With

    End Sub
End Class
