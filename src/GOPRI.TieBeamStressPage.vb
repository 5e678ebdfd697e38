' Draws one printed page of a timber tie-beam stress check: the member's properties and four
' long-term strengths, then bending and shear stress worked out as fractions, each ending in an OK
' or NG verdict. Each call bumps the shared page counter, draws the common page frame, then writes
' preformatted text from PR, choosing verdicts and rounding from the numeric arrays C and D.
' Horizontal layout comes from MeasureString widths stored in the shared LINE1 to LINE6 fields,
' which later sections reuse, so the order of the measurements matters.
Option Strict Off
Option Explicit On
Imports System.Drawing.Printing
Partial Public Class GOPRI
	Inherits System.Windows.Forms.Form


	''' <summary>
	''' Runs once per page of PrintDocument17, and everything it draws goes onto the Graphics of
	''' that page's event.
	''' </summary>
	Private Sub PrintDocument17_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument17.PrintPage
        ' PNO is raised before PageNumber runs, so the number printed is that of this page.
        PNO = PNO + 1

        PrintArea(e.Graphics)
        GridLine(e.Graphics)
        PageDate(e.Graphics)
        PageNumber(e.Graphics)
        PageFooter(e.Graphics)


        With e.Graphics
            ' Str leaves a leading space before a positive number, which shifts the value slightly
            ' right of x = 20.
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)


            ' X5 is the left edge of the label column and Y5 is the running top of the current
            ' section; rows below step by 32 pixels.
            X1 = 188 : X5 = 188 : Y5 = 100
            WOODNO = CInt(D(133))
            Call Wood()

            .DrawString("    　(4)  応力度計算 ", FONTAP, Brushes.Black, 116, Y5)
            .DrawString("    　　 ＊ 貫木の諸元 ＊", FONTAP, Brushes.Black, 116, Y5 + 32)
            .DrawString("貫木の材種", FONTAP, Brushes.Black, X5, Y5 + 64)
            ' The label "せん断強度(長期)" sets LINE1, the x offset where every "：" value begins, so all
            ' values in this block line up.
            Dim strSize00_1 As SizeF = .MeasureString("せん断強度(長期)", FONTAP)
            LINE1 = CInt(strSize00_1.Width)
            .DrawString("：" + WOODNAME, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 64)

            .DrawString("末口径", FONTAP, Brushes.Black, X5, Y5 + 96)
            ' D(1) = 1 gives two decimals, otherwise one; for example, a product of 1234.567
            ' prints as "1,234.57" or as "1,234.6".
            If D(1) = 1 Then
                DAT1 = Format(D(135) * C(112), "###,##0.00")
            Else
                DAT1 = Format(D(135) * C(112), "###,##0.0")
            End If

            .DrawString("：Ｄ＝ " & DAT1 & BSE12, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 96)

            .DrawString("断面積", FONTAP, Brushes.Black, X5, Y5 + 128)
            .DrawString("：Ａ＝ " & PR(403) & BSE12, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 128)
            ' The exponent is placed from the measured width of the whole value text, 4 pixels
            ' left and 2 up, in the smaller FONTMP, so it sits at the end of the text.
            Dim strSize09_3 As SizeF = .MeasureString("：Ａ＝ " & PR(403) & BSE12, FONTAP)
            LINE2 = CInt(strSize09_3.Width)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 - 4, Y5 + 126)

            .DrawString("断面係数", FONTAP, Brushes.Black, X5, Y5 + 160)
            .DrawString("：Ｚ＝ " & PR(405) & BSE12, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 160)
            Dim strSize10_3 As SizeF = .MeasureString("：Ｚ＝ " & PR(405) & BSE12, FONTAP)
            LINE2 = CInt(strSize10_3.Width)
            ' LINE3 is the width of "：σca" and is used as the symbol width for all four strength
            ' rows, so their "＝" signs share one x.
            strSize10_3 = .MeasureString("：σca", FONTAP)
            LINE3 = CInt(strSize10_3.Width)
            .DrawString("3", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 - 4, Y5 + 158)


            .DrawString("圧縮強度(長期)", FONTAP, Brushes.Black, X5, Y5 + 192)
            ' Each wood number owns five PR slots, and the four strengths use offsets 2 to 5; for
            ' example, WOODNO = 3 reads PR(17) to PR(20).
            DAT1 = PR(WOODNO * 5 + 2) & BSE6
            ' LINE4 comes from the compression row alone and anchors the value and its exponent in
            ' all four rows; stringFormat02 decides how each value aligns to that point.
            Dim strSize10_5 As SizeF = .MeasureString("＝ " & PR(WOODNO * 5 + 2) & BSE6, FONTAP)
            LINE4 = CInt(strSize10_5.Width)

            .DrawString("：σca", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 192)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3, Y5 + 192)
            .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4, Y5 + 192, stringFormat02)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4 - 4, Y5 + 190)

            .DrawString("引張強度(長期)", FONTAP, Brushes.Black, X5, Y5 + 224)
            DAT1 = PR(WOODNO * 5 + 3) & BSE6

            .DrawString("：σta", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 224)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3, Y5 + 224)
            .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4, Y5 + 224, stringFormat02)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4 - 4, Y5 + 222)

            .DrawString("曲げ強度(長期)", FONTAP, Brushes.Black, X5, Y5 + 256)
            DAT1 = PR(WOODNO * 5 + 4) & BSE6

            .DrawString("：σa", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 256)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3, Y5 + 256)
            .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4, Y5 + 256, stringFormat02)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4 - 4, Y5 + 254)

            .DrawString("せん断強度(長期)", FONTAP, Brushes.Black, X5, Y5 + 288)
            DAT1 = PR(WOODNO * 5 + 5) & BSE6

            .DrawString("：τa", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 288)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3, Y5 + 288)
            .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4, Y5 + 288, stringFormat02)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4 - 4, Y5 + 286)

            ' 320 moves past the ten 32-pixel rows drawn above, which run from +0 to +288.
            Y5 = Y5 + 320
            .DrawString("    　　 ＊ 曲げ応力度 ＊", FONTAP, Brushes.Black, 116, Y5)
            ' LINE1 and LINE2 here mark the "＝" column and the start of the fraction, and the
            ' shear section below reuses both.
            Dim strSize02_7 As SizeF = .MeasureString("σ ", FONTAP)
            LINE1 = CInt(strSize02_7.Width)
            strSize02_7 = .MeasureString("σ ＝ ", FONTAP)
            LINE2 = CInt(strSize02_7.Width)
            strSize02_7 = .MeasureString(" Ｍ ", FONTAP)
            LINE3 = CInt(strSize02_7.Width)

            ' The letter is drawn at the midpoint of the fraction bar, LINE3 / 2, and
            ' stringFormat01 sets its alignment about that point.
            .DrawString("Ｍ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 32, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 48, X5 + LINE2 + LINE3, Y5 + 48)
            .DrawString("σ ", FONTAP, Brushes.Black, X5, Y5 + 40)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 40)
            .DrawString("Ｚ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 48, stringFormat01)

            ' The numerator text is stored in PTEXT(73), and its width LINE4 sets the length of
            ' the numeric fraction bar.
            PTEXT(73) = PR(373) & " × 10 "
            Dim strSize03_7 As SizeF = .MeasureString(PTEXT(73), FONTAP)
            LINE4 = CInt(strSize03_7.Width)

            .DrawString(PTEXT(73), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 68, stringFormat01)
            .DrawString(BSE11, FONTMP, Brushes.Black, X5 + LINE2 + LINE4 - 4, Y5 + 66)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 84, X5 + LINE2 + LINE4, Y5 + 84)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 76)
            .DrawString(PR(405), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 84, stringFormat01)
            .DrawString("＝ " & PR(374) & BSE6, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 108)
            Dim strSize08_7 As SizeF = .MeasureString("＝ " & PR(374) & BSE6, FONTAP)
            LINE5 = CInt(strSize08_7.Width)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE5 - 4, Y5 + 106)
            ' The verdict compares the numbers C(74) and C(76), while the figures shown come from
            ' PR(374) and PR(376); equal values count as OK.
            If C(74) <= C(76) Then
                DAT1 = " ≦ σa＝ " & PR(376) & BSE6 & PPP & "OK"
            Else
                DAT1 = " ＞ σa＝ " & PR(376) & BSE6 & PPP & "NG"
            End If
            ' Only the text before PPP is measured, so the exponent lands after the allowable
            ' value, not after the verdict.
            Dim strSize09_7 As SizeF = .MeasureString(" ≦ σa＝ " & PR(376) & BSE6, FONTAP)
            LINE6 = CInt(strSize09_7.Width)
            .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE1 + LINE5, Y5 + 108)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE5 + LINE6 - 4, Y5 + 106)

            ' 140 moves past the bending block, whose last row sits at +108.
            Y5 = Y5 + 140
            .DrawString("    　　 ＊ せん断応力度 ＊", FONTAP, Brushes.Black, 116, Y5)
            ' Only LINE3 is measured again for " Ｓ "; the τ rows keep LINE1 and LINE2 from the
            ' bending section.
            Dim strSize02_8 As SizeF = .MeasureString(" Ｓ ", FONTAP)
            LINE3 = CInt(strSize02_8.Width)
            .DrawString("Ｓ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 32, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 48, X5 + LINE2 + LINE3, Y5 + 48)
            .DrawString("τ ", FONTAP, Brushes.Black, X5, Y5 + 40)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 40)
            .DrawString("Ａ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 48, stringFormat01)

            PTEXT(74) = PR(379) & " × 10 "
            Dim strSize03_8 As SizeF = .MeasureString(PTEXT(74), FONTAP)
            LINE4 = CInt(strSize03_8.Width)

            .DrawString(PTEXT(74), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 68, stringFormat01)
            ' Here the numerator exponent is a literal "3", where the bending numerator used
            ' BSE11.
            .DrawString("3", FONTMP, Brushes.Black, X5 + LINE2 + LINE4 - 4, Y5 + 66)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 84, X5 + LINE2 + LINE4, Y5 + 84)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 76)
            .DrawString(PR(403), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 84, stringFormat01)
            .DrawString("＝ " & PR(375) & BSE6, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 108)
            Dim strSize08_8 As SizeF = .MeasureString("＝ " & PR(375) & BSE6, FONTAP)
            LINE5 = CInt(strSize08_8.Width)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE5 - 4, Y5 + 106)

            ' The same rule as for bending applies: C(75) at or below C(77) prints OK, and
            ' anything above prints NG.
            If C(75) <= C(77) Then
                DAT1 = " ≦ τa＝ " & PR(377) & BSE6 & PPP & "OK"
            Else
                DAT1 = " ＞ τa＝ " & PR(377) & BSE6 & PPP & "NG"
            End If

            Dim strSize09_8 As SizeF = .MeasureString(" ≦ τa＝ " & PR(377) & BSE6, FONTAP)
            LINE6 = CInt(strSize09_8.Width)
            .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE1 + LINE5, Y5 + 108)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE5 + LINE6 - 4, Y5 + 106)

        End With

    End Sub


End Class
