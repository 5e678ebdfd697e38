' Draws two pages of the printed design report from shared, preformatted values. The first page
' lists the input angles and shows the Coulomb active earth pressure coefficient twice: once as a
' symbolic formula and once with the PTEXT values put in, giving PR(301). The second page places a
' diagram (DOATU, SDOATU), then derives the surcharge pressure and its horizontal and vertical
' components with their points of action. Each handler bumps the shared counter PNO and calls the
' common page routines before drawing at fixed coordinates. The layout fields LINE1–LINE8, J, J1,
' X5, Y5 and X6 are shared and overwritten by each block, so a block must measure before it reads
' them.
Imports System.Drawing.Printing
Imports System.Windows.Forms

Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    'Print_PrintPage()の描画
    Private Sub PrintDocument2_PrintPage(ByVal sender As Object, _
                                ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
                                Handles PrintDocument2.PrintPage
        ' PNO is increased before PageNumber runs, so the number it draws is the one for this
        ' page; each PrintPage call counts exactly one page.
        PNO = PNO + 1

        'サブルーチンへ
        PrintArea(e.Graphics)
        GridLine(e.Graphics)
        PageDate(e.Graphics)
        PageNumber(e.Graphics)
        PageFooter(e.Graphics)

        ' BPNON goes at the lower left through Str, which puts a leading space before a
        ' non-negative number.
        With e.Graphics
            'タイトルの描画
            '左上に文字列を描く
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)

            .DrawString("§3.　設計荷重", FONTAP, Brushes.Black, 116, 100)
            .DrawString("　　1.　土圧の計算", FONTAP, Brushes.Black, 116, 132)
            .DrawString("      　　土圧はクーロン式により求める。", FONTAP, Brushes.Black, 116, 164)
            .DrawString("　　 (1)　主働土圧係数の計算", FONTAP, Brushes.Black, 116, 196)
            Dim size As SizeF
            size = .MeasureString("      背面土と壁体丸太面との摩擦角 ", FONTAP)
            ' LINE1 is the width of the longest label, so J1, the symbol column, starts past every
            ' label. LINE2 is the first value plus BSE2 plus a 16 px margin. All four values share
            ' the anchor J used with stringFormat02.
            LINE1 = size.Width
            '
            size = .MeasureString(PTEXT(1) + " 度" + BSE2, FONTAP)
            LINE2 = size.Width + 16
            '
            J = 116 + LINE1 + LINE2
            J1 = 116 + LINE1
            'φ
            Y5 = 228
            .DrawString("      背面土の内部摩擦角", FONTAP, Brushes.Black, 116, Y5)
            .DrawString("φ = ", FONTAP, Brushes.Black, J1, Y5)
            .DrawString(PTEXT(1) + " 度", FONTAP, Brushes.Black, J, Y5, stringFormat02)
            'β
            .DrawString("      背面盛土傾斜角", FONTAP, Brushes.Black, 116, Y5 + 20)
            .DrawString("β = ", FONTAP, Brushes.Black, J1, Y5 + 20)
            .DrawString(PTEXT(2) + " 度", FONTAP, Brushes.Black, J, Y5 + 20, stringFormat02)
            'α
            .DrawString("      壁体背面と鉛直面との角度", FONTAP, Brushes.Black, 116, Y5 + 40)
            .DrawString("α = ", FONTAP, Brushes.Black, J1, Y5 + 40)
            .DrawString(PR(300) + " 度", FONTAP, Brushes.Black, J, Y5 + 40, stringFormat02)
            'δ
            .DrawString("      背面土と壁体丸太面との摩擦角", FONTAP, Brushes.Black, 116, Y5 + 60)
            .DrawString("δ = ", FONTAP, Brushes.Black, J1, Y5 + 60)
            .DrawString(PTEXT(3) + " 度", FONTAP, Brushes.Black, J, Y5 + 60, stringFormat02)
            '
            .DrawString("      土圧係数", FONTAP, Brushes.Black, 116, Y5 + 92)
            ' The formula is built from separate pieces placed by prefix widths. Each LINEn
            ' measures the text up to some point of the full expression, so the piece drawn there
            ' starts where it would fall in one string. For example, LINE4 ends after '｛１＋ ', so
            ' the inner fraction and root begin right after the plus sign.
            X5 = 188
            Y5 = 352
            size = .MeasureString("cos α・cos(α＋δ)｛１＋　 cos(α＋δ)・cos(α－β) ｝ ", FONTAP)
            LINE1 = size.Width
            '
            size = .MeasureString("cos ", FONTAP)
            LINE2 = size.Width
            '
            size = .MeasureString("cos (φ－α)", FONTAP)
            LINE3 = size.Width
            '
            size = .MeasureString("cos α・cos(α＋δ)｛１＋ 　", FONTAP)
            LINE4 = size.Width
            '
            size = .MeasureString("cos α・cos(α＋δ)｛１＋　 sin(φ＋δ)・sin(φ－β)", FONTAP)
            LINE5 = size.Width
            '
            '
            size = .MeasureString("K  ＝ ", FONTAP)
            LINE6 = size.Width
            '
            size = .MeasureString("sin(φ＋δ)・sin(φ－β)", FONTAP)
            LINE7 = size.Width
            '
            size = .MeasureString("cos(α＋δ)・cos(α－β)", FONTAP)
            LINE8 = size.Width
            '
            .DrawString("cos  (φ－α)", FONTAP, Brushes.Black, X5 + LINE6 + LINE1 / 2, Y5, stringFormat01)
            ' The square on cos starts from the numerator's left edge (midpoint minus LINE3 / 2).
            ' It then adds the width of 'cos ', moves 6 px back and 4 px up, so the 2 lands after
            ' 'cos'.
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE6 + LINE1 / 2 - LINE3 / 2 + LINE2 - 6, Y5 - 4)
            ' The main bar starts after 'K ＝ ' (LINE6), spans the whole denominator width LINE1,
            ' and lies 16 px below the numerator row.
            .DrawLine(Pens.Black, X5 + LINE6, Y5 + 16, X5 + LINE6 + LINE1, Y5 + 16)
            ' 'K ＝' is lowered 8 px to sit level with the bar, and the subscript A is drawn 12 px
            ' right and 12 px down in the smaller FONTMP.
            .DrawString("K  ＝ ", FONTAP, Brushes.Black, X5, Y5 + 8)
            .DrawString("A", FONTMP, Brushes.Black, X5 + 12, Y5 + 12)
            '2
            .DrawString("sin(φ＋δ)・sin(φ－β)", FONTAP, Brushes.Black, X5 + LINE6 + LINE4 + LINE8 / 2, Y5 + 20, _
                         stringFormat01)
            '3
            .DrawString("cos α・cos(α＋δ)｛１＋ ", FONTAP, Brushes.Black, X5 + LINE6, Y5 + 28)
            '4
            .DrawString("｝", FONTAP, Brushes.Black, X5 + LINE6 + LINE5 + 0, Y5 + 28)
            ' This 2 squares the 'cos' at the start of the denominator, and the one at 103 squares
            ' the brace group, 12 px before the end of LINE1.
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE6 + LINE2 - 2, Y5 + 24)
            '5
            .DrawLine(Pens.Black, X5 + LINE6 + LINE4, Y5 + 36, X5 + LINE6 + LINE5 - 4, Y5 + 36)
            .DrawString("cos(α＋δ)・cos(α－β)", FONTAP, Brushes.Black, X5 + LINE6 + LINE4, Y5 + 36)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE6 + LINE1 - 12, Y5 + 16)
            ' A square root sign is drawn by hand with three strokes. X6 is 12 px left of the
            ' inner fraction. A short tick runs down to Y5 + 52, a long stroke rises to Y5 + 18,
            ' and an overbar runs LINE8 + 10 px to cover the inner denominator.
            X6 = X5 + LINE6 + LINE4 - 12
            .DrawLine(Pens.Black, X6, Y5 + 48, X6 + 4, Y5 + 52)
            .DrawLine(Pens.Black, X6 + 4, Y5 + 52, X6 + 8, Y5 + 18)
            .DrawLine(Pens.Black, X6 + 8, Y5 + 18, X6 + LINE8 + 10, Y5 + 18)
            .DrawString("          なお、φ±β＜0の場合にはsin(φ±β)＝0とする。", FONTAP, Brushes.Black, 116, Y5 + 68)
            X5 = 188
            Y5 = Y5 + 100
            X6 = 260
            '
            size = .MeasureString(PTEXT(5) + "・" + PTEXT(6) + "｛１＋ 　" + PTEXT(6) + "・" + PTEXT(9) + "｝ ", FONTAP)
            LINE1 = size.Width
            '
            size = .MeasureString("cos ", FONTAP)
            LINE2 = size.Width
            '
            size = .MeasureString(PTEXT(4), FONTAP)
            LINE3 = size.Width
            '
            size = .MeasureString(PTEXT(5) + "・" + PTEXT(6) + "｛１＋ 　", FONTAP)
            LINE4 = size.Width
            '
            size = .MeasureString(PTEXT(5) + "・" + PTEXT(6) + "｛１＋ 　" + PTEXT(6) + "・" + PTEXT(9), FONTAP)
            LINE5 = size.Width
            '
            size = .MeasureString("K  ＝ ", FONTAP)
            LINE6 = size.Width
            '
            size = .MeasureString(PTEXT(7) + "・" + PTEXT(8), FONTAP)
            LINE7 = size.Width
            '
            size = .MeasureString(PTEXT(6) + "・" + PTEXT(9), FONTAP)
            LINE8 = size.Width
            '
            .DrawString(PTEXT(4), FONTAP, Brushes.Black, X5 + LINE6 + LINE1 / 2, Y5, stringFormat01)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE6 + LINE1 / 2 - LINE3 / 2 + LINE2 - 6, Y5 - 4)
            .DrawLine(Pens.Black, X5 + LINE6, Y5 + 16, X5 + LINE6 + LINE1, Y5 + 16)
            .DrawString("K  ＝ ", FONTAP, Brushes.Black, X5, Y5 + 8)
            .DrawString("A", FONTMP, Brushes.Black, X5 + 12, Y5 + 12)
            '2
            .DrawString(PTEXT(7) + "・" + PTEXT(8), FONTAP, Brushes.Black, X5 + LINE6 + LINE4 + LINE8 / 2, Y5 + 20, _
                         stringFormat01)
            '3
            .DrawString(PTEXT(5) + "・" + PTEXT(6) + "｛１＋ ", FONTAP, Brushes.Black, X5 + LINE6, Y5 + 28)
            '4
            .DrawString("｝", FONTAP, Brushes.Black, X5 + LINE6 + LINE5 - 8, Y5 + 28)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE6 + LINE2 - 2, Y5 + 24)
            '5
            .DrawLine(Pens.Black, X5 + LINE6 + LINE4, Y5 + 36, X5 + LINE6 + LINE5 - 12, Y5 + 36)
            .DrawString(PTEXT(6) + "・" + PTEXT(9), FONTAP, Brushes.Black, X5 + LINE6 + LINE4, Y5 + 36)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE6 + LINE1 - 10, Y5 + 16)
            X6 = X5 + LINE6 + LINE4 - 12
            .DrawLine(Pens.Black, X6, Y5 + 48, X6 + 4, Y5 + 52)
            .DrawLine(Pens.Black, X6 + 4, Y5 + 52, X6 + 8, Y5 + 18)
            .DrawLine(Pens.Black, X6 + 8, Y5 + 18, X6 + LINE8 + 10, Y5 + 18)
            ' PR(301) is the resulting coefficient, and the next page uses it as ＫA in the
            ' surcharge pressure line.
            .DrawString("    ＝ " + PR(301), FONTAP, Brushes.Black, X5, Y5 + 68)

        End With
    End Sub

    'Print_PrintPage()の描画
    Private Sub PrintDocument3_PrintPage(ByVal sender As Object, _
                                ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
                                Handles PrintDocument3.PrintPage

        ' Each call counts one page, as on the coefficient page, so PageNumber draws this page's
        ' number.
        PNO = PNO + 1

        'サブルーチンへ
        PrintArea(e.Graphics)
        GridLine(e.Graphics)
        PageDate(e.Graphics)
        PageNumber(e.Graphics)
        PageFooter(e.Graphics)

        With e.Graphics
            'タイトルの描画
            '左上に文字列を描く
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)

            J = 528
            X5 = 188
            Y5 = 100
            X6 = 260
            '
            .DrawString("　　 (2)　主働土圧力の計算(単位幅1ｍ当り)", FONTAP, Brushes.Black, 116, Y5)
            .DrawString("　　 　1)   地表面載荷荷重による土圧", FONTAP, Brushes.Black, 116, Y5 + 32)
            ' The diagram region is set just before DOATU and SDOATU draw into the same Graphics.
            ' It is 220 by 220 at (200, 220), so it ends at y 440 and the text resumes below it at
            ' Y5 = 480.
            PLANX1 = 200
            PLANY1 = 220
            PLANSIZEX = 220
            PLANSIZEY = 220
            Call DOATU(e.Graphics)
            Call SDOATU(e.Graphics)
            '
            Y5 = 480
            '
            Dim size As SizeF
            ' LINE1 is the label width, kept wide by its trailing spaces. Symbols are drawn at X5
            ' + LINE1 + LINE2 with stringFormat02.
            size = .MeasureString("背面土と壁体丸太面との摩擦角   ", FONTAP)
            LINE1 = size.Width
            '
            size = .MeasureString("ｑ ＝ ", FONTAP)
            LINE2 = size.Width
            '
            Dim F As Single
            size = .MeasureString(PTEXT(10), FONTAP)
            '
            F = size.Width
            ' LINE3 takes the wider of PTEXT(10) and PTEXT(3), plus 12 px, so one value anchor
            ' fits both rows. For example, widths 30 and 24 give LINE3 = 42.
            size = .MeasureString(PTEXT(3), FONTAP)
            '
            If F > size.Width Then
                size = .MeasureString(PTEXT(10), FONTAP)
                LINE3 = size.Width + 12
            Else
                size = .MeasureString(PTEXT(3), FONTAP)
                LINE3 = size.Width + 12
            End If
            '
            size = .MeasureString(BSE2, FONTAP)

            ' LINE4 is the width of the unit text BSE2, so the superscript 2 at 229 lands just
            ' after the unit, 2 px back and 2 px up.
            LINE4 = size.Width
            .DrawString("地表面載荷荷重", FONTAP, Brushes.Black, X5, Y5)
            '1
            .DrawString("ｑ ＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2, Y5, stringFormat02)
            '2
            .DrawString(PTEXT(10), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5, stringFormat02)
            '3
            .DrawString(BSE2, FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3 + LINE4 - 2, Y5 - 2)
            '2
            .DrawString("背面土と壁体丸太面との摩擦角  ", FONTAP, Brushes.Black, X5, Y5 + 24)
            '2
            .DrawString("δ ＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2, Y5 + 24, stringFormat02)
            '3
            .DrawString(PTEXT(3), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24, stringFormat02)
            .DrawString(" 度", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24)
            ' Y5 moves down 24 to 504 here. All later rows, including the α row and the pressure
            ' lines, are offsets from this new Y5.
            Y5 = Y5 + 24
            .DrawString("壁体背面と鉛直面との角度  ", FONTAP, Brushes.Black, X5, Y5 + 24)
            .DrawString("α ＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2, Y5 + 24, stringFormat02)
            .DrawString(PR(300), FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24, stringFormat02)
            .DrawString(" 度", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + LINE3, Y5 + 24)
            .DrawString("土圧力", FONTAP, Brushes.Black, 116, Y5 + 56)
            '
            size = .MeasureString("　Ｐγh", FONTAP)
            ' LINE1 is reused as the width of the label column for the result lines. From here on
            ' C(0) is shown as DAT1, its absolute value to three decimals, and the sign of C(0)
            ' picks ＋ or －. For example, C(0) = -5.2 prints 'cos( δ － 5.200 )' rather than a plus
            ' sign followed by a negative number.
            LINE1 = size.Width
            '1
            .DrawString("Ｐq", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56, stringFormat02)
            '2
            .DrawString("＝ ｑ・ＫA・Ｈ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56)
            '2
            .DrawString("＝ " + PTEXT(10) + " ×" + PR(301) + " ×" + PTEXT(0), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 76)
            '3
            .DrawString("＝ " + PR(306) + BSE2, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 96)
            '
            '１
            .DrawString("水平分力", FONTAP, Brushes.Black, 116, Y5 + 128)
            '2
            .DrawString("Ｐqh", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 128, stringFormat02)
            '2
            .DrawString("＝ Ｐq・cos(δ＋α)", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 128)
            '
            '2
            DAT1 = Format(Math.Abs(C(0)), "##0.000")
            '
            If C(0) < 0 Then
                '3
                .DrawString("＝ " + PR(306) + " × cos( " + PTEXT(3) + " － " + DAT1 + " )", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 148)
            Else
                '3
                .DrawString("＝ " + PR(306) + " × cos( " + PTEXT(3) + " ＋ " + DAT1 + " )", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 148)
            End If
            '3
            .DrawString("＝ " + PR(309) + BSE2, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 168)
            '
            '１
            .DrawString("　作用位置", FONTAP, Brushes.Black, 116, Y5 + 200)
            '2
            .DrawString("　Ｙp", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 200, stringFormat02)
            ' Yp is taken from the preformatted string HDAT2, while the other results on this page
            ' come from PR.
            .DrawString("＝ " + HDAT2 + " m", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 200)
            '
            '１
            .DrawString("鉛直分力", FONTAP, Brushes.Black, 116, Y5 + 232)
            '2
            .DrawString("Ｐqv", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 232, stringFormat02)
            '2
            .DrawString("＝ Ｐq・sin(δ＋α)", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 232)
            '
            '2
            If C(0) < 0 Then
                '3
                .DrawString("＝ " + PR(306) + " × sin( " + PTEXT(3) + " － " + DAT1 + " )", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 252)
            Else
                '3
                .DrawString("＝ " + PR(306) + " × sin( " + PTEXT(3) + " ＋ " + DAT1 + " )", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 252)
            End If
            '3
            .DrawString("＝ " + PR(312) + BSE2, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 272)
            '
            '１
            .DrawString("　作用位置", FONTAP, Brushes.Black, 116, Y5 + 304)
            '2
            .DrawString("　Ｘp", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 304, stringFormat02)
            ' Xp is PR(622). The vertical component rows above reuse DAT1 from the horizontal
            ' rows, so both show the same angle sum.
            .DrawString("＝ " + PR(622) + " m", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 304)
        End With

    End Sub
End Class
