' Prints one report page with the stress check of a standing timber member. The shared routines
' draw the page frame, grid, date, number and footer first. The page then lists the timber's
' properties, followed by the bending and shear stress formulas, each with an OK/NG verdict. Text
' sits on rows offset from a running Y5 and in columns sized with MeasureString, so labels, equals
' signs and values line up. Printed figures come preformatted from PR, while each verdict compares
' raw numbers in C.
Option Strict Off
Option Explicit On
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    Private Sub PrintDocument15_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument15.PrintPage
        Dim DS As SizeF

        ' PNO is raised before PageNumber runs, so the number drawn belongs to this page.
        PNO = PNO + 1

        '用紙の中の印字範囲
        PrintArea(e.Graphics)
        'グリッドを表示
        GridLine(e.Graphics)
        '右上 年月日を表示
        PageDate(e.Graphics)
        'ページナンバー
        PageNumber(e.Graphics)
        'ページフッダー
        PageFooter(e.Graphics)
        With e.Graphics

            ' BPNON is drawn near the bottom-left corner, separately from what PageNumber prints.
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)
            X1 = 188
            X5 = 188
            Y5 = 100
            ' WOODNO is set before Wood() is called, and WOODNAME is read only after that call.
            WOODNO = D(139)
            Wood()

            .DrawString("    　(4)  応力度計算 ", FONTAP, Brushes.Black, 116, Y5)
            .DrawString("    　　 ＊ 立成木の諸元 ＊", FONTAP, Brushes.Black, 116, Y5 + 32)
            .DrawString("立成木の材種", FONTAP, Brushes.Black, X5, Y5 + 64)
            ' The widest label sets the value column, so every colon in this block starts at the
            ' same x.
            DS = .MeasureString("せん断強度(長期)", FONTAP)
            LINE1 = DS.Width
            .DrawString("：" + WOODNAME, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 64)
            .DrawString("末口径", FONTAP, Brushes.Black, X5, Y5 + 96)
            ' When D(1) is 1 the diameter gets two decimals, otherwise one; a product of 1234.567
            ' prints as "1,234.57" or "1,234.6".
            If D(1) = 1 Then
                DAT1 = Format(D(141) * C(112), "###,##0.00")
            Else
                DAT1 = Format(D(141) * C(112), "###,##0.0")
            End If
            .DrawString("：Ｄ＝ " + DAT1 + BSE12, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 96)
            .DrawString("断面積", FONTAP, Brushes.Black, X5, Y5 + 128)
            .DrawString("：Ａ＝ " + PR(409) + BSE12, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 128)
            DS = .MeasureString("：Ａ＝ " + PR(409) + BSE12, FONTAP)
            LINE2 = DS.Width
            ' Unit exponents are drawn in the smaller FONTMP, 4 units back from the end of the
            ' measured text and 2 units higher, so they read as a superscript on BSE12.
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 - 4, Y5 + 126)
            .DrawString("断面係数", FONTAP, Brushes.Black, X5, Y5 + 160)
            .DrawString("：Ｚ＝ " + PR(411) + BSE12, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 160)
            DS = .MeasureString("：Ｚ＝ " + PR(411) + BSE12, FONTAP)
            LINE2 = DS.Width
            ' LINE3 is the width of the widest symbol label, so the "＝" signs of all four strength
            ' rows share one column.
            DS = .MeasureString("：σca", FONTAP)
            LINE3 = DS.Width
            .DrawString("3", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 - 4, Y5 + 158)
            .DrawString("圧縮強度(長期)", FONTAP, Brushes.Black, X5, Y5 + 192)
            ' PR holds five entries per wood kind, and offsets 2 to 5 are the four allowable
            ' strengths; for WOODNO 3 these are PR(17) to PR(20).
            DAT1 = PR(WOODNO * 5 + 2) + BSE6
            ' LINE4 is measured once on the compression row and reused as the value anchor for the
            ' tension, bending and shear rows, including their exponents.
            DS = .MeasureString("＝ " + PR(WOODNO * 5 + 2) + BSE6, FONTAP)
            LINE4 = DS.Width
            .DrawString("：σca", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 192)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3, Y5 + 192)
            .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4, Y5 + 192, stringFormat02)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4 - 4, Y5 + 190)
            .DrawString("引張強度(長期)", FONTAP, Brushes.Black, X5, Y5 + 224)
            DAT1 = PR(WOODNO * 5 + 3) + BSE6
            .DrawString("：σta", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 224)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3, Y5 + 224)
            .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4, Y5 + 224, stringFormat02)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4 - 4, Y5 + 222)
            .DrawString("曲げ強度(長期)", FONTAP, Brushes.Black, X5, Y5 + 256)
            DAT1 = PR(WOODNO * 5 + 4) + BSE6
            .DrawString("：σa", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 256)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3, Y5 + 256)
            .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4, Y5 + 256, stringFormat02)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4 - 4, Y5 + 254)
            .DrawString("せん断強度(長期)", FONTAP, Brushes.Black, X5, Y5 + 288)
            DAT1 = PR(WOODNO * 5 + 5) + BSE6
            .DrawString("：τa", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 288)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3, Y5 + 288)
            .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4, Y5 + 288, stringFormat02)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4 - 4, Y5 + 286)

            ' The property block ends at offset 288, so adding 320 starts the next heading one
            ' 32-unit row below it.
            Y5 = Y5 + 320
            .DrawString("    　　 ＊ 曲げ応力度 ＊", FONTAP, Brushes.Black, 116, Y5)
            DS = .MeasureString("σ ", FONTAP)
            LINE1 = DS.Width
            DS = .MeasureString("σ ＝ ", FONTAP)
            LINE2 = DS.Width
            DS = .MeasureString(" Ｍ ", FONTAP)
            LINE3 = DS.Width
            ' The fraction M over Z is built from a numerator, a bar at Y5+48 and a denominator,
            ' all placed at half of LINE3 past the "＝" column.
            .DrawString("Ｍ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2.0, Y5 + 32, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 48, X5 + LINE2 + LINE3, Y5 + 48)
            .DrawString("σ ", FONTAP, Brushes.Black, X5, Y5 + 40)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 40)
            .DrawString("Ｚ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2.0, Y5 + 48, stringFormat01)

            ' The second line puts the figures into the formula: PR(365) times a power of ten
            ' (exponent BSE11) over PR(411). The bar width follows that text.
            PTEXT(70) = PR(365) + " × 10 "
            DS = .MeasureString(PTEXT(70), FONTAP)
            LINE4 = DS.Width
            .DrawString(PTEXT(70), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2.0, Y5 + 68, stringFormat01)
            .DrawString(BSE11, FONTMP, Brushes.Black, X5 + LINE2 + LINE4 - 4, Y5 + 66)

            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 84, X5 + LINE2 + LINE4, Y5 + 84)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 76)
            .DrawString(PR(411), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2.0, Y5 + 84, stringFormat01)
            .DrawString("＝ " + PR(366) + BSE6, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 108)
            DS = .MeasureString("＝ " + PR(366) + BSE6, FONTAP)
            LINE5 = DS.Width
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE5 - 4, Y5 + 106)
            ' A stress equal to the allowable still gets "≦" and OK; only a strictly larger C(66)
            ' gives NG.
            If C(66) <= C(68) Then
                DAT1 = " ≦ σa＝ " + PR(368) + BSE6 + PPP + "OK"
            Else
                DAT1 = " ＞ σa＝ " + PR(368) + BSE6 + PPP + "NG"
            End If
            ' Both branches measure the "≦" form, and the exponent after the allowable's unit is
            ' placed from that width, ahead of PPP and the verdict.
            DS = .MeasureString(" ≦ σa＝ " + PR(368) + BSE6, FONTAP)
            LINE6 = DS.Width
            .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE1 + LINE5, Y5 + 108)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE5 + LINE6 - 4, Y5 + 106)

            ' Adding 140 moves the shear block below the bending block, which ends with its result
            ' row at offset 108.
            Y5 = Y5 + 140
            .DrawString("    　　 ＊ せん断応力度 ＊", FONTAP, Brushes.Black, 116, Y5)
            ' LINE1 and LINE2 still hold the widths of "σ " and "σ ＝ ", so the τ formula lines up
            ' with the σ formula above it.
            DS = .MeasureString(" Ｓ ", FONTAP)
            LINE3 = DS.Width
            .DrawString("Ｓ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2.0, Y5 + 32, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 48, X5 + LINE2 + LINE3, Y5 + 48)
            .DrawString("τ ", FONTAP, Brushes.Black, X5, Y5 + 40)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 40)
            .DrawString("Ａ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2.0, Y5 + 48, stringFormat01)

            PTEXT(71) = PR(364) + " × 10 "
            DS = .MeasureString(PTEXT(71), FONTAP)
            LINE4 = DS.Width
            .DrawString(PTEXT(71), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2.0, Y5 + 68, stringFormat01)
            ' The area figure is scaled by ten to a fixed exponent "3", unlike the bending line,
            ' which takes its exponent from BSE11.
            .DrawString("3", FONTMP, Brushes.Black, X5 + LINE2 + LINE4 - 4, Y5 + 66)

            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 84, X5 + LINE2 + LINE4, Y5 + 84)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 76)
            .DrawString(PR(409), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2.0, Y5 + 84, stringFormat01)
            .DrawString("＝ " + PR(367) + BSE6, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 108)
            DS = .MeasureString("＝ " + PR(367) + BSE6, FONTAP)
            LINE5 = DS.Width
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE5 - 4, Y5 + 106)
            ' Same rule as for bending: C(67) equal to C(69) passes, and the exponent uses the "≦"
            ' width in both branches.
            If C(67) <= C(69) Then
                DAT1 = " ≦ τa＝ " + PR(369) + BSE6 + PPP + "OK"
            Else
                DAT1 = " ＞ τa＝ " + PR(369) + BSE6 + PPP + "NG"
            End If
            DS = .MeasureString(" ≦ τa＝ " + PR(369) + BSE6, FONTAP)
            LINE6 = DS.Width
            .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE1 + LINE5, Y5 + 108)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE5 + LINE6 - 4, Y5 + 106)

        End With
    End Sub
End Class
