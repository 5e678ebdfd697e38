' Draws the column (柱木) design page of the printed report, one PrintPage call per page: it bumps
' the page counter, runs the shared page-furniture helpers, then writes the load, reactions,
' maximum moment and maximum shear. Results come in as preformatted strings in PR and unit labels
' in BSE1, BSE2 and BSE10. Input counts come from C. Vertical layout is carried in Y5, which each
' block advances by fixed offsets: the load heading at 400, reactions at 576, the RB block at 660,
' section (3) at 776, the moment at 808 and the shear lines from 941 to 993.
Option Strict Off
Option Explicit On
Partial Public Class GOPRI
	Inherits System.Windows.Forms.Form
    Private Sub PrintDocument18_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument18.PrintPage
        ' PNO is incremented before the helper calls, so any helper that reads it sees this page's
        ' number.
        PNO += 1

        PrintArea(e.Graphics)
        GridLine(e.Graphics)
        PageDate(e.Graphics)
        PageNumber(e.Graphics)
        PageFooter(e.Graphics)

        With e.Graphics
            ' Str gives a leading space for non-negative values, which shifts the printed number
            ' slightly right of x = 20.
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)
            X5 = 188 : Y5 = 100
            .DrawString("　　5.　柱材（柱木）の設計", FONTAP, Brushes.Black, 116, Y5)
            ' The column carries one fewer tree than C(70). For example, C(70) = 13 prints 12, and
            ' "###,##0" groups thousands, so 1234 prints as 1,234.
            .DrawString("　　　　柱材は立成木" + Format(C(70) - 1, "###,##0") + "本分の荷重を負担する。", FONTAP, Brushes.Black, 116, Y5 + 32)

            ' These shared fields are assigned immediately before HASIRA is called with the same
            ' Graphics, so they must stay ahead of that call.
            PLANX1 = 250 : PLANY1 = 185 : PLANSIZEX = 230 : PLANSIZEY = 230
            HASIRA(e.Graphics)
            Y5 = 400
            .DrawString("    　(1)  荷重 ", FONTAP, Brushes.Black, 116, Y5)
            ' LINE1 is the width of the symbol plus a space, so each "＝" continuation line lines
            ' up just right of "Ｗ".
            LINE1 = .MeasureString("Ｗ ", FONTAP).Width
            .DrawString("Ｗ ", FONTAP, Brushes.Black, X5, Y5 + 32)
            .DrawString("＝ ｎ・ｑ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 32)
            ' The substituted values repeat the same n, together with C(60) shown to four
            ' decimals. The product itself is not computed here but read back as PR(383) on the
            ' next line.
            .DrawString("＝ " + Format(C(70) - 1, "###,##0") + " × " + Format(C(60), "###,##0.0000"), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 52)
            .DrawString("＝ " + PR(383) + BSE2, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 72)
            .DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 104)
            .DrawString("Ｗ", FONTAP, Brushes.Black, X5 + 55, Y5 + 104, stringFormat02)
            .DrawString("：柱木１本に載荷される荷重（" + BSE2 + "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 104)
            .DrawString("ｎ", FONTAP, Brushes.Black, X5 + 55, Y5 + 124, stringFormat02)
            .DrawString("：柱木１本に載荷される立成木の本数（本）", FONTAP, Brushes.Black, X5 + 58, Y5 + 124)
            .DrawString("ｑ", FONTAP, Brushes.Black, X5 + 55, Y5 + 144, stringFormat02)
            .DrawString("：立成木１本当りの荷重（" + BSE2 + "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 144)

            Y5 = Y5 + 176
            .DrawString("    　(2)  反力 ", FONTAP, Brushes.Black, 116, Y5)
            LINE1 = .MeasureString("ＲA ", FONTAP).Width
            ' Every fraction in this block starts at X5 + LINE2, just past "ＲA ＝ ". Numerator and
            ' denominator are drawn at half the bar width with stringFormat01, so they sit at the
            ' bar's midpoint.
            LINE2 = .MeasureString("ＲA ＝ ", FONTAP).Width
            LINE3 = .MeasureString(" ＷＬ ", FONTAP).Width
            .DrawString("ＷＬ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 32, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 48, X5 + LINE2 + LINE3, Y5 + 48)
            .DrawString("ＲA ", FONTAP, Brushes.Black, X5, Y5 + 40)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 40)
            .DrawString("６", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 48, stringFormat01)
            PTEXT(75) = PR(383) + " × " + PR(158)
            ' The bar width is remeasured from the padded numeric text, so the bar stretches to
            ' cover the actual values rather than the symbolic "ＷＬ".
            LINE4 = .MeasureString(" " + PTEXT(75) + " ", FONTAP).Width
            .DrawString(PTEXT(75), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 68, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 84, X5 + LINE2 + LINE4, Y5 + 84)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 76)
            .DrawString("6", FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 84, stringFormat01)
            ' The result is placed 4 units right of the numeric bar's end. Its position therefore
            ' moves with the length of the PR strings.
            .DrawString(" ＝ " + PR(384) + BSE1, FONTAP, Brushes.Black, X5 + LINE2 + LINE4 + 4, Y5 + 76)

            Y5 = Y5 + 84
            .DrawString("ＷＬ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 32, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 48, X5 + LINE2 + LINE3, Y5 + 48)
            .DrawString("ＲB ", FONTAP, Brushes.Black, X5, Y5 + 40)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 40)
            .DrawString("３", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 48, stringFormat01)
            ' RB repeats the RA layout 84 units lower, with the divisor 3 in place of 6, and takes
            ' its result from PR(385).
            PTEXT(76) = PR(383) + " × " + PR(158)
            LINE4 = .MeasureString(" " + PTEXT(76) + " ", FONTAP).Width
            .DrawString(PTEXT(76), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 68, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 84, X5 + LINE2 + LINE4, Y5 + 84)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 76)
            .DrawString("3", FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 84, stringFormat01)
            .DrawString(" ＝ " + PR(385) + BSE1, FONTAP, Brushes.Black, X5 + LINE2 + LINE4 + 4, Y5 + 76)

            Y5 = Y5 + 116
            .DrawString("    　(3)  断面力 ", FONTAP, Brushes.Black, 116, Y5)
            Y5 = Y5 + 32
            .DrawString("    　　 ＊ 最大曲げモーメント ＊", FONTAP, Brushes.Black, 116, Y5)
            LINE1 = .MeasureString("Ｍmax ", FONTAP).Width
            LINE2 = .MeasureString("Ｍmax ＝ ", FONTAP).Width
            LINE3 = .MeasureString("ＷＬ2", FONTAP).Width
            LINE4 = .MeasureString(" ９　 ３ ", FONTAP).Width
            .DrawString("ＷＬ", FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 32, stringFormat01)
            ' The exponent "2" is drawn in the FONTMP font near the right end of the bar and
            ' slightly raised above the "ＷＬ" baseline.
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE2 + LINE4 - 12, Y5 + 30)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 51, X5 + LINE2 + LINE4, Y5 + 51)
            .DrawString("Ｍmax ", FONTAP, Brushes.Black, X5, Y5 + 43)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 43)
            .DrawString("９　 ３", FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 53, stringFormat01)
            X6 = X5 + LINE2 + LINE4 / 2 - 4
            ' These three strokes form a radical sign: a short tick, a rising stroke, and a bar
            ' over the "３" that starts at the denominator's midpoint minus 4.
            .DrawLine(Pens.Black, X6, Y5 + 66, X6 + 4, Y5 + 69)
            .DrawLine(Pens.Black, X6 + 4, Y5 + 69, X6 + 8, Y5 + 53)
            .DrawLine(Pens.Black, X6 + 8, Y5 + 53, X6 + 28, Y5 + 53)
            PTEXT(77) = PR(383) + " × " + PR(158)
            ' The numeric line's bar width includes a trailing "2", leaving room for the squared
            ' marker drawn 8 units from the bar's end.
            LINE3 = .MeasureString(" " + PTEXT(77) + "2", FONTAP).Width
            LINE4 = .MeasureString(" 9   3 ", FONTAP).Width
            .DrawString(PTEXT(77), FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 80, stringFormat01)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE2 + LINE3 - 8, Y5 + 78)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 99, X5 + LINE2 + LINE3, Y5 + 99)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 91)
            .DrawString("9   3", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 101, stringFormat01)
            X6 = X5 + LINE2 + LINE3 / 2 - 4
            .DrawLine(Pens.Black, X6, Y5 + 114, X6 + 4, Y5 + 117)
            .DrawLine(Pens.Black, X6 + 4, Y5 + 117, X6 + 8, Y5 + 101)
            .DrawLine(Pens.Black, X6 + 8, Y5 + 101, X6 + 24, Y5 + 101)
            .DrawString(" ＝ " + PR(380) + BSE10, FONTAP, Brushes.Black, X5 + LINE2 + LINE3, Y5 + 91)
            .DrawString("    　　 ＊ 最大せん断力 ＊", FONTAP, Brushes.Black, 116, Y5 + 133)
            LINE1 = .MeasureString("Ｓmax ", FONTAP).Width
            ' The maximum shear equals RB, so it reuses PR(385) rather than a separate result.
            .DrawString("Ｓmax ＝ ＲB", FONTAP, Brushes.Black, X5, Y5 + 165)
            .DrawString("＝ " + PR(385) + BSE1, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 185)
        End With
    End Sub

End Class
