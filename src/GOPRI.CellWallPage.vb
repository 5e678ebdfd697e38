' Draws one printed page of the cell-wall stability calculation sheet from the PrintPage event of
' PrintDocument12. The handler increments the page counter PNO and runs the shared page helpers.
' It then lays out three blocks from top to bottom: the active and passive earth pressure
' coefficients of the fill, the resisting moment with its height-to-depth ratio, and the safety
' factor with an OK/NG verdict. All blocks share X5/Y5 as a pen position and LINE1 to LINE8 as
' measured text widths, so each block depends on the Y5 advances made before it. PTEXT slots 62 to
' 67 are filled here before they are drawn.
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once per printed page. PNO is incremented before the helpers below are called, so any
    ''' helper that reads PNO sees this page's value.
    ''' </summary>
    Private Sub PrintDocument12_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument12.PrintPage

        '****** 計算書（40）*************************************
        PNO = PNO + 1
        Call PrintArea(e.Graphics)
        Call GridLine(e.Graphics)
        Call PageDate(e.Graphics)
        Call PageNumber(e.Graphics)
        Call PageFooter(e.Graphics)

        Dim g As Graphics = e.Graphics
        Dim sizF As SizeF

        ' Str adds a leading space for non-negative numbers, so the value prints slightly right of
        ' x = 20.
        g.DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)

        ' X5 is the left edge of the formula lines and Y5 is the running baseline. Every later Y
        ' offset is relative to Y5, so changing one advance shifts everything below it.
        X5 = 188
        Y5 = 132

        g.DrawString("§5.　セル壁体としての安定計算", FONTAP, _
                                                  Brushes.Black, 116, 100)
        g.DrawString("　　1.　土圧の計算", FONTAP, _
                                                  Brushes.Black, 116, Y5)
        g.DrawString("　　 (1)　中詰土の主働土圧係数の計算", FONTAP, _
                                         Brushes.Black, 116, Y5 + 32 * 1)
        g.DrawString("中詰土の内部摩擦角:φ1 = ", FONTAP, _
                                         Brushes.Black, X5, Y5 + 32 * 2)
        ' The measured label width makes the angle value start exactly where the label ends.
        sizF = g.MeasureString("中詰土の内部摩擦角:φ1 = ", FONTAP)
        LINE1 = sizF.Width
        g.DrawString(PR(153) + " 度", FONTAP, _
                        Brushes.Black, X5 + LINE1, Y5 + 32 * 2)
        g.DrawString("        主働土圧係数：Ｋa", FONTAP, _
                                         Brushes.Black, 116, Y5 + 32 * 3)
        X5 = 188
        Y5 = Y5 + 32 * 4
        X6 = 260

        ' D(150) is read as degrees and converted to radians. For 30 degrees, K1 = 0.5, K2 ≈ 0.866
        ' and K3 = 0.750.
        K1 = System.Math.Sin(D(150) * System.Math.PI / 180)
        K2 = System.Math.Cos(D(150) * System.Math.PI / 180)
        K3 = K2 ^ 2

        ' In these custom formats, digits other than 0 are copied literally, so K1 = 0.5 gives " 1
        ' － 0.500" and " 1 ＋ 0.500". Slots 62 and 63 are reused, swapped, in the passive fraction
        ' below.
        PTEXT(62) = Format(K1, " 1 － #0.000")
        PTEXT(63) = Format(K1, " 1 ＋ #0.000")
        PTEXT(64) = Format(K2, " ##,##0.000 ")
        PTEXT(65) = Format(K3, " ##,##0.000 ")

        ' Each fraction is built from widths. LINE1 places the equals sign after the symbol, LINE2
        ' is where the fraction starts, LINE3 is the length of the symbolic bar and LINE4 the
        ' length of the numeric bar.
        sizF = g.MeasureString("Ｋa ", FONTAP)
        LINE1 = sizF.Width
        sizF = g.MeasureString("Ｋa ＝ ", FONTAP)
        LINE2 = sizF.Width
        sizF = g.MeasureString(" １－sinφ1 ", FONTAP)
        LINE3 = sizF.Width
        sizF = g.MeasureString(PTEXT(62), FONTAP)
        LINE4 = sizF.Width

        ' Numerator and denominator are positioned at the bar's midpoint using stringFormat01. The
        ' bar sits at Y5 + 16 and the symbol at Y5 + 8, so the symbol lines up between numerator
        ' and denominator.
        g.DrawString("１－sinφ1", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5, stringFormat01)
        g.DrawLine(Pens.Black, X5 + LINE2 - 1, Y5 + 16, X5 + LINE2 + LINE3, Y5 + 16)
        g.DrawString("Ｋa ", FONTAP, Brushes.Black, X5, Y5 + 8)
        g.DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 8)
        g.DrawString("１＋sinφ1", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 16, stringFormat01)
        ' The numeric fraction repeats the same layout 36 pixels lower, with its bar at Y5 + 52
        ' and the result PR(326) drawn after it.
        g.DrawString(PTEXT(62), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 36, stringFormat01)
        g.DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 44)
        g.DrawLine(Pens.Black, X5 + LINE2 - 1, Y5 + 52, X5 + LINE2 + LINE4, Y5 + 52)
        g.DrawString(PTEXT(63), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 52, stringFormat01)
        g.DrawString(" ＝ " + PR(326), FONTAP, Brushes.Black, X5 + LINE2 + LINE4, Y5 + 44)

        ' Advancing by 52 places the next heading just past the second fraction's denominator.
        Y5 = Y5 + 52
        g.DrawString("　　 (2)　中詰土の受動土圧係数の計算", FONTAP, _
                                          Brushes.Black, 116, Y5 + 32 * 1)
        g.DrawString("中詰土の内部摩擦角:φ1 = ", FONTAP, _
                                          Brushes.Black, X5, Y5 + 32 * 2)
        sizF = g.MeasureString("中詰土の内部摩擦角:φ1 = ", FONTAP)
        LINE1 = sizF.Width
        g.DrawString(PR(153) + " 度", FONTAP, _
                        Brushes.Black, X5 + LINE1, Y5 + 32 * 2)
        g.DrawString("        受動土圧係数：Ｋp", FONTAP, _
                                          Brushes.Black, 116, Y5 + 32 * 3)

        ' Only LINE1 and LINE2 are remeasured. LINE3 and LINE4 keep the active-coefficient widths,
        ' which fit because the passive fraction uses the same terms with numerator and
        ' denominator exchanged.
        sizF = g.MeasureString("Ｋp ", FONTAP)
        LINE1 = sizF.Width
        sizF = g.MeasureString("Ｋp ＝ ", FONTAP)
        LINE2 = sizF.Width

        X5 = 188
        Y5 = Y5 + 32 * 4
        g.DrawString("１＋sinφ1", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5, stringFormat01)
        g.DrawLine(Pens.Black, X5 + LINE2 - 1, Y5 + 16, X5 + LINE2 + LINE3, Y5 + 16)
        g.DrawString("Ｋp ", FONTAP, Brushes.Black, X5, Y5 + 8)
        g.DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 8)
        g.DrawString("１－sinφ1", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 16, stringFormat01)
        g.DrawString(PTEXT(63), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 36, stringFormat01)
        g.DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 44)
        g.DrawLine(Pens.Black, X5 + LINE2 - 1, Y5 + 52, X5 + LINE2 + LINE4, Y5 + 52)
        g.DrawString(PTEXT(62), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 52, stringFormat01)
        g.DrawString(" ＝ " + PR(327), FONTAP, Brushes.Black, X5 + LINE2 + LINE4, Y5 + 44)

        Y5 = Y5 + 52
        g.DrawString("　　2.　中詰土の塑性化時のせん断変形に対する抵抗モーメント（北島式）", FONTAP, _
                                             Brushes.Black, 116, Y5 + 32 * 1)
        g.DrawString("        構造物の幅と高さの比：ν", FONTAP, _
                                          Brushes.Black, 116, Y5 + 32 * 2)

        sizF = g.MeasureString("ν ", FONTAP)
        LINE1 = sizF.Width
        sizF = g.MeasureString("ν ＝ ", FONTAP)
        LINE2 = sizF.Width
        sizF = g.MeasureString(" Ｈ ", FONTAP)
        LINE3 = sizF.Width
        ' The bar must span the wider of the two numbers, so LINE4 takes the larger of the
        ' space-padded widths of PR(145) and PR(146).
        sizF = g.MeasureString(" " & PR(145) & " ", FONTAP)
        If sizF.Width > g.MeasureString(" " & PR(146) & " ", FONTAP).Width Then
            sizF = g.MeasureString(" " & PR(145) & " ", FONTAP)
            LINE4 = sizF.Width
        Else
            sizF = g.MeasureString(" " & PR(146) & " ", FONTAP)
            LINE4 = sizF.Width
        End If

        Y5 = Y5 + 32 * 3
        g.DrawString(" Ｈ ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5, stringFormat01)
        g.DrawLine(Pens.Black, X5 + LINE2 - 1, Y5 + 16, X5 + LINE2 + LINE3, Y5 + 16)
        g.DrawString("ν ", FONTAP, Brushes.Black, X5, Y5 + 8)
        g.DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 8)
        g.DrawString(" Ｌ ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 16, stringFormat01)
        g.DrawString(PR(145), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 36, stringFormat01)
        g.DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 44)
        g.DrawLine(Pens.Black, X5 + LINE2 - 1, Y5 + 52, X5 + LINE2 + LINE4, Y5 + 52)
        g.DrawString(PR(146), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 52, stringFormat01)
        g.DrawString(" ＝ " + PR(325), FONTAP, Brushes.Black, X5 + LINE2 + LINE4, Y5 + 44)

        ' The legend sits 84 and 104 pixels below the formula baseline. The symbols are drawn at
        ' X5 + 55 with stringFormat02, and the descriptions start at X5 + 58.
        g.DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 84)
        g.DrawString("Ｈ", FONTAP, Brushes.Black, X5 + 55, Y5 + 84, stringFormat02)
        g.DrawString("：枠の高さ(ｍ)", FONTAP, Brushes.Black, X5 + 58, Y5 + 84)
        g.DrawString("Ｌ", FONTAP, Brushes.Black, X5 + 55, Y5 + 104, stringFormat02)
        g.DrawString("：枠の奥行き（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 104)

        g.DrawString("        抵抗モーメント：Ｍr", FONTAP, _
                                          Brushes.Black, 116, Y5 + 136)


        ' The moment formula has two stacked fractions, 1/6 and 1/4, in one row. The measured
        ' prefixes give the x offsets: LINE7 is where 1/4 starts, LINE8 is where it ends, and
        ' LINE4, LINE5 and LINE6 are where the superscripts after γＨ, ν and cos go.
        Y5 = Y5 + 168
        sizF = g.MeasureString("Ｍr ", FONTAP)
        LINE1 = sizF.Width
        sizF = g.MeasureString("Ｍr ＝ ", FONTAP)
        LINE2 = sizF.Width
        sizF = g.MeasureString(" ６ ", FONTAP)
        LINE3 = sizF.Width
        sizF = g.MeasureString(" ６ γＨ", FONTAP)
        LINE4 = sizF.Width
        sizF = g.MeasureString(" ６ γＨ11４ ν", FONTAP)
        LINE5 = sizF.Width
        sizF = g.MeasureString(" ６ γＨ11４ ν11（Ｋp－Ｋa）" _
                               & "（3－γcosφ1）cos ", FONTAP)
        LINE6 = sizF.Width
        sizF = g.MeasureString(" ６ γＨ1", FONTAP)
        LINE7 = sizF.Width
        sizF = g.MeasureString(" ６ γＨ11４ ", FONTAP)
        LINE8 = sizF.Width
        g.DrawString("１", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5, stringFormat01)
        g.DrawString("１", FONTAP, Brushes.Black, X5 + LINE2 + LINE7 + LINE3 / 2, Y5, stringFormat01)
        g.DrawString("６", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 16, stringFormat01)
        g.DrawString("４", FONTAP, Brushes.Black, X5 + LINE2 + LINE7 + LINE3 / 2, Y5 + 16, stringFormat01)
        g.DrawLine(Pens.Black, X5 + LINE2 - 3, Y5 + 16, X5 + LINE2 + LINE3, Y5 + 16)
        g.DrawLine(Pens.Black, X5 + LINE2 + LINE7, Y5 + 16, X5 + LINE2 + LINE8, Y5 + 16)
        g.DrawString("Ｍr ", FONTAP, Brushes.Black, X5, Y5 + 8)
        g.DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 8)
        g.DrawString("γＨ  ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3, Y5 + 8)
        ' Exponents use FONTMP and sit 2 pixels above the main baseline. The −2 and −12 shifts
        ' pull the two squares left of their measured positions.
        g.DrawString("3", FONTMP, Brushes.Black, X5 + LINE2 + LINE4, Y5 + 6)
        g.DrawString("ν （Ｋp－Ｋa）（3－γcosφ1）cos　φ1", FONTAP, Brushes.Black, X5 + LINE2 + LINE8, Y5 + 8)
        g.DrawString("2", FONTMP, Brushes.Black, X5 + LINE2 + LINE5 - 2, Y5 + 6)
        g.DrawString("2", FONTMP, Brushes.Black, X5 + LINE2 + LINE6 - 12, Y5 + 6)
        ' The substituted line is measured the same way, so its "3" and "2" exponents follow the
        ' PR(145) value and the PR(325) value.
        sizF = g.MeasureString("1/6 × " & PR(152) & " × " & PR(145), FONTAP)
        LINE3 = sizF.Width
        sizF = g.MeasureString("1/6 × " & PR(152) & " × " & PR(145) _
                                & "   × 1/4 × " & PR(325), FONTAP)
        LINE4 = sizF.Width
        sizF = g.MeasureString("× ( 3 － " & PR(325) & " × " & PTEXT(64) _
                               & " ) × " & PTEXT(65), FONTAP)
        LINE5 = sizF.Width
        ' PTEXT(66) and PTEXT(67) hold the two rows of the numeric substitution. The second row
        ' ends with the result PR(328) followed by the unit text BSE10.
        PTEXT(66) = "1/6 × " & PR(152) & " × " & PR(145) _
       & "   × 1/4 × " & PR(325) _
       & "   ×( " & PR(327) & " － " & PR(326) & " )"
        PTEXT(67) = "× ( 3 － " & PR(325) & " × " & PTEXT(64) _
       & " ) × " & PTEXT(64) & "   ＝ " & PR(328) & BSE10
        ' The second row is drawn 24 pixels below the first, and its exponent uses LINE5, which
        ' was measured from the start of that row.
        g.DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 36)

        g.DrawString(PTEXT(66), FONTAP, Brushes.Black, X5 + LINE2, Y5 + 36)
        g.DrawString("3", FONTMP, Brushes.Black, X5 + LINE2 + LINE3, Y5 + 34)
        g.DrawString("2", FONTMP, Brushes.Black, X5 + LINE2 + LINE4, Y5 + 34)
        g.DrawString(PTEXT(67), FONTAP, Brushes.Black, X5 + LINE2, Y5 + 60)
        g.DrawString("2", FONTMP, Brushes.Black, X5 + LINE2 + LINE5, Y5 + 58)

        Y5 = Y5 + 60
        ' The safety factor is drawn as Ｍr over Ｍo, with a bar sized to the padded " Ｍr " width.
        g.DrawString("　　3.　セル壁体の安全率", FONTAP, Brushes.Black, 116, Y5 + 32)
        sizF = g.MeasureString("ＳD ", FONTAP)
        LINE1 = sizF.Width
        sizF = g.MeasureString("ＳD ＝ ", FONTAP)
        LINE2 = sizF.Width
        sizF = g.MeasureString(" Ｍr ", FONTAP)
        LINE3 = sizF.Width
        g.DrawString(" Ｍr", FONTAP, Brushes.Black, X5 + LINE2, Y5 + 64)
        g.DrawLine(Pens.Black, X5 + LINE2, Y5 + 80, X5 + LINE2 + LINE3, Y5 + 80)
        g.DrawString("ＳD ＝ ", FONTAP, Brushes.Black, X5, Y5 + 72)
        g.DrawString(" Ｍo", FONTAP, Brushes.Black, X5 + LINE2, Y5 + 80)

        ' As with ν, the bar length LINE4 follows the wider of the numerator PR(328) and the
        ' denominator PR(341).
        sizF = g.MeasureString(" " & PR(328) & " ", FONTAP)
        If sizF.Width < g.MeasureString(" " & PR(341) & " ", FONTAP).Width Then
            sizF = g.MeasureString(" " & PR(341) & " ", FONTAP)
            LINE4 = sizF.Width
        Else
            sizF = g.MeasureString(" " & PR(328) & " ", FONTAP)
            LINE4 = sizF.Width
        End If
        ' The verdict tests C(29) against 1.2, while the printed figure is PR(329). A value of
        ' exactly 1.2 prints as OK, and 1.19 prints as NG.
        If C(29) < 1.2 Then
            DAT1 = " ＝ " & PR(329) & " ＜ 1.2 ----- NG"
        Else
            DAT1 = " ＝ " & PR(329) & " ≧ 1.2 ----- OK"
        End If

        ' The verdict text DAT1 starts right after the bar's end, on the same baseline as the
        ' equals sign.
        g.DrawString(PR(328), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 100, stringFormat01)
        g.DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 108)
        g.DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE2 + LINE4, Y5 + 108)
        g.DrawLine(Pens.Black, X5 + LINE2, Y5 + 116, X5 + LINE2 + LINE4, Y5 + 116)
        g.DrawString(PR(341), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 116, stringFormat01)

        ' The extra 4 pixels give the legend clearance below the denominator drawn at Y5 + 116.
        Y5 = Y5 + 4
        g.DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 144)
        g.DrawString("ＳD", FONTAP, Brushes.Black, X5 + 55, Y5 + 144, stringFormat02)
        g.DrawString("：安全率", FONTAP, Brushes.Black, X5 + 58, Y5 + 144)
        g.DrawString("Ｍr", FONTAP, Brushes.Black, X5 + 55, Y5 + 164, stringFormat02)
        ' BSE10 supplies the unit text for both moments, the same unit appended to the resisting
        ' moment result above.
        g.DrawString("：抵抗モーメント（" + BSE10 + "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 164)
        g.DrawString("Ｍo", FONTAP, Brushes.Black, X5 + 55, Y5 + 184, stringFormat02)
        g.DrawString("：転倒モーメント（" + BSE10 + "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 184)

    End Sub

End Class
