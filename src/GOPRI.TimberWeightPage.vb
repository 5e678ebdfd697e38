' Prints one page of a timber calculation sheet: the volume and weight of the wall-body tie-back
' timbers (控木) and cross timbers (横木), each as a formula, the formula with numbers filled in, and
' a legend of symbols. The PrintPage handler first bumps the shared page counter PNO and calls the
' form's shared frame, grid, date, number and footer helpers. It then lays out text from a running
' Y5 cursor. The numbers come from form-wide arrays (PR, C, D) and unit strings (BSE2, BSE9) set
' up before printing. HasMorePages is never set, so each print of PrintDocument6 ends after this
' single page.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Partial Public Class GOPRI
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' The handler prints only this page and reads PR, C, D, BSE2 and BSE9, so those must be filled
    ''' before PrintDocument6.Print is called.
    ''' </summary>
    Private Sub PrintDocument6_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument6.PrintPage
        Dim SIZE5 As SizeF
        ' PNO is raised before the helpers run, so any helper that reads PNO sees this page's
        ' number.
        PNO = PNO + 1
        Call PrintArea(e.Graphics)
        Call GridLine(e.Graphics)
        Call PageDate(e.Graphics)
        Call PageNumber(e.Graphics)
        Call PageFooter(e.Graphics)
        With e.Graphics
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)
            ' Y5 is a running vertical cursor; X5 is the left edge of the formulas and legends.
            X5 = 188 : Y5 = 100 : X6 = 260
            ' Divides D(110) by the mean of D(102) and D(109), then adds 0.49 and rounds, so most
            ' fractional results round up. For example, a ratio of 4.2 gives 4.69, so K1 is 5.
            ' Math.Round uses banker's rounding by default, so a ratio of 4.01 gives 4.5 and K1 is
            ' 4.
            K1 = Math.Round(D(110) / ((D(102) + D(109)) / 2) + 0.49)
            ' With K1 = 5, 2.5 - 0.6 = 1.9 and K2 is 2. With K1 = 4, 1.4 gives K2 = 1.
            K2 = Math.Round(K1 / 2 - 0.6)
            ' With K1 = 5 and K2 = 2, K3 = (5 - 2) * 2 = 6. K3 is printed as n in the tie-back
            ' formula and K2 as n in the cross-timber formula. Only the count is printed; the
            ' volumes come from C(25) and C(27).
            K3 = ((K1 - K2) * 2 + 0)
            .DrawString("　　 (4)　壁体部控木体積・重量", FONTAP, Brushes.Black, 116, Y5)
            .DrawString("　　   (a)　壁体部控木体積", FONTAP, Brushes.Black, 116, Y5 + 32)
            SIZE5 = .MeasureString("V1 ", FONTAP) : LINE1 = SIZE5.Width
            .DrawString("V1 ", FONTAP, Brushes.Black, X5, Y5 + 64)
            .DrawString("＝ Ｄ  ×Ｓ×ｎ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 64)
            ' The superscript "2" is placed at the measured width of "＝ Ｄ", so it sits right after
            ' D. It is drawn 2 px higher than the main line.
            SIZE5 = .MeasureString("＝ Ｄ", FONTAP) : LINE2 = SIZE5.Width
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2, Y5 + 62)
            PTEXT(35) = "＝ " & PR(105) & "   × " & PR(104) & " × " & K3
            PTEXT(36) = "＝ " & Format(C(25), "###,##0.000 m")
            ' Measuring the value without the three spaces that follow it in PTEXT(35) puts the
            ' "2" in that gap, after the diameter.
            SIZE5 = .MeasureString("＝ " & PR(105), FONTAP) : LINE2 = SIZE5.Width
            .DrawString(PTEXT(35), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 84)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2, Y5 + 82)
            SIZE5 = .MeasureString(PTEXT(36), FONTAP) : LINE2 = SIZE5.Width
            .DrawString(PTEXT(36), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 104)
            ' Subtracting 4 px pulls the cube exponent back so it sits just after the trailing
            ' "m".
            .DrawString("3", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 - 4, Y5 + 102)
            ' Going back 24 and then using offsets from +160 starts the legend 136 px below the
            ' heading. For Y5 = 100, the legend lines fall at 236, 256, 276 and 296.
            Y5 = Y5 - 24
            .DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 160)
            ' Each symbol is drawn at X5+55 with stringFormat02, just left of its colon
            ' description at X5+58.
            .DrawString("V1", FONTAP, Brushes.Black, X5 + 55, Y5 + 160, stringFormat02)
            .DrawString("：壁体部控木体積（m   ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 160)
            SIZE5 = .MeasureString("：壁体部控木体積（m", FONTAP) : LINE1 = SIZE5.Width
            .DrawString("3", FONTAP, Brushes.Black, X5 + 53 + LINE1, Y5 + 158)
            .DrawString("Ｄ", FONTAP, Brushes.Black, X5 + 55, Y5 + 180, stringFormat02)
            .DrawString("：末口径（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 180)
            .DrawString("Ｓ", FONTAP, Brushes.Black, X5 + 55, Y5 + 200, stringFormat02)
            .DrawString("：控長（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 200)
            .DrawString("ｎ", FONTAP, Brushes.Black, X5 + 55, Y5 + 220, stringFormat02)
            .DrawString("：本数（本）* 横方向に25㎝間隔で千鳥に配置した場合の本数", FONTAP, Brushes.Black, X5 + 58, Y5 + 220)
            ' This moves the cursor to the last legend line (296 on this page), so the next
            ' heading lands 32 px below it, at 328.
            Y5 = Y5 + 220
            .DrawString("　　   (b)　壁体部控木重量", FONTAP, Brushes.Black, 116, Y5 + 32)
            SIZE5 = .MeasureString("W1 ", FONTAP) : LINE1 = SIZE5.Width
            .DrawString("W1 ", FONTAP, Brushes.Black, X5, Y5 + 64)
            .DrawString("＝ V1×γ'", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 64)
            ' BSE9 is printed as the γ' value and BSE2 as the weight unit. The product PR(326) is
            ' taken as already computed, not worked out here.
            PTEXT(37) = "＝ " & PR(325) & "× " & BSE9
            PTEXT(38) = "＝ " & PR(326) & BSE2
            .DrawString(PTEXT(37), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 84)
            .DrawString(PTEXT(38), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 104)
            Y5 = Y5 - 24
            .DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 160)
            .DrawString("W1", FONTAP, Brushes.Black, X5 + 55, Y5 + 160, stringFormat02)
            .DrawString("：壁体部控木重量(" & BSE2 & ")", FONTAP, Brushes.Black, X5 + 58, Y5 + 160)
            .DrawString("V1", FONTAP, Brushes.Black, X5 + 55, Y5 + 180, stringFormat02)
            .DrawString("：壁体部控木体積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 180)
            SIZE5 = .MeasureString("：壁体部控木体積（m", FONTAP) : LINE1 = SIZE5.Width
            .DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 178)
            .DrawString("γ'", FONTAP, Brushes.Black, X5 + 55, Y5 + 200, stringFormat02)
            .DrawString("：控木の単位体積重量(" & BSE2 & " )", FONTAP, Brushes.Black, X5 + 58, Y5 + 200)
            ' The two trailing spaces in the measured text place the cube exponent inside the " )"
            ' gap after the unit.
            SIZE5 = .MeasureString("：控木の単位体積重量(" & BSE2 & "  ", FONTAP) : LINE1 = SIZE5.Width
            .DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 198)
            ' With Y5 = 272 at this point, section (5) begins at 504. Its layout repeats section
            ' (4) with the same offsets.
            Y5 = Y5 + 232
            .DrawString("　　 (5)　壁体部横木体積・重量", FONTAP, Brushes.Black, 116, Y5)
            .DrawString("　　   (a)　壁体部横木体積", FONTAP, Brushes.Black, 116, Y5 + 32)
            SIZE5 = .MeasureString("V2 ", FONTAP) : LINE1 = SIZE5.Width
            .DrawString("V2 ", FONTAP, Brushes.Black, X5, Y5 + 64)
            .DrawString("＝ Ｄ  ×ｌ×ｎ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 64)
            SIZE5 = .MeasureString("＝ Ｄ", FONTAP) : LINE2 = SIZE5.Width
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2, Y5 + 62)
            ' The cross-timber length is fixed in the printed text at 1.000, the unit width, and
            ' the count is K2 rather than K3.
            PTEXT(39) = "＝ " & PR(112) & "   × 1.000 × " & K2
            PTEXT(40) = "＝ " & Format(C(27), "###,##0.000 m")
            SIZE5 = .MeasureString("＝ " & PR(112), FONTAP) : LINE2 = SIZE5.Width
            .DrawString(PTEXT(39), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 84)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2, Y5 + 82)
            SIZE5 = .MeasureString(PTEXT(40), FONTAP) : LINE2 = SIZE5.Width
            .DrawString(PTEXT(40), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 104)
            .DrawString("3", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 - 4, Y5 + 102)
            Y5 = Y5 - 24
            .DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 160)
            .DrawString("V2", FONTAP, Brushes.Black, X5 + 55, Y5 + 160, stringFormat02)
            .DrawString("：壁体部横木体積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 160)
            SIZE5 = .MeasureString("：壁体部横木体積（m", FONTAP) : LINE1 = SIZE5.Width
            .DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 158)
            .DrawString("Ｄ", FONTAP, Brushes.Black, X5 + 55, Y5 + 180, stringFormat02)
            .DrawString("：末口径（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 180)
            .DrawString("ｌ", FONTAP, Brushes.Black, X5 + 55, Y5 + 200, stringFormat02)
            .DrawString("：単位幅長（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 200)
            .DrawString("ｎ", FONTAP, Brushes.Black, X5 + 55, Y5 + 220, stringFormat02)
            .DrawString("：本数（本）", FONTAP, Brushes.Black, X5 + 58, Y5 + 220)
            Y5 = Y5 + 220
            .DrawString("　　   (b)　壁体部横木重量", FONTAP, Brushes.Black, 116, Y5 + 32)
            SIZE5 = .MeasureString("W2 ", FONTAP) : LINE1 = SIZE5.Width
            .DrawString("W2 ", FONTAP, Brushes.Black, X5, Y5 + 64)
            .DrawString("＝ V2×γ'", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 64)
            PTEXT(41) = "＝ " & PR(327) & "× " & BSE9
            PTEXT(42) = "＝ " & PR(328) & BSE2
            .DrawString(PTEXT(41), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 84)
            .DrawString(PTEXT(42), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 104)
            ' This uses the same 24 px pull-back as the earlier legends, so this legend has the
            ' same spacing. Nothing below it moves the cursor again, so anything added after it
            ' must advance Y5 itself.
            Y5 = Y5 - 24
            .DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 160)
            .DrawString("W2", FONTAP, Brushes.Black, X5 + 55, Y5 + 160, stringFormat02)
            .DrawString("：壁体部横木重量(" & BSE2 & ")", FONTAP, Brushes.Black, X5 + 58, Y5 + 160)
            .DrawString("V2", FONTAP, Brushes.Black, X5 + 55, Y5 + 180, stringFormat02)
            .DrawString("：壁体部横木体積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 180)
            SIZE5 = .MeasureString("：壁体部横木体積（m", FONTAP) : LINE1 = SIZE5.Width
            .DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 178)
            .DrawString("γ'", FONTAP, Brushes.Black, X5 + 55, Y5 + 200, stringFormat02)
            .DrawString("：横木の単位体積重量(" & BSE2 & " )", FONTAP, Brushes.Black, X5 + 58, Y5 + 200)
            SIZE5 = .MeasureString("：横木の単位体積重量(" & BSE2 & "  ", FONTAP) : LINE1 = SIZE5.Width
            .DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 198)
        End With

    End Sub

End Class
