' Draws two report pages on the GOPRI form, one for the overburden soil section (volume, weight,
' centroid) and one for the surcharge load section (load, centroid). Each PrintPage handler first
' increments the shared page counter PNO, then calls the common page routines PrintArea, GridLine,
' PageDate, PageNumber and PageFooter, and only then draws its own content. Numbers arrive
' preformatted in the shared PR and PTEXT string arrays or raw in the C array, so the handlers
' mostly format and place values rather than derive them. Shared fields X5, Y5, LINE1 and LINE2
' serve as cursor positions and measured text widths. PLANX1, PLANY1, PLANSIZEX and PLANSIZEY are
' assigned just before each figure routine is called.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D

Partial Public Class GOPRI
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Draws the section 3 page. HasMorePages is never set, so it stays False and each print run of
	''' PrintDocument11 yields exactly one page.
	''' </summary>
	Private Sub PrintDocument11_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument11.PrintPage
		Dim g As Graphics = e.Graphics
		Dim BB As SizeF

		' PNO is incremented before the page routines run, so any of them that reads it sees this
		' page's count.
		PNO = PNO + 1
		Call PrintArea(e.Graphics)
		Call GridLine(e.Graphics)
		Call PageDate(e.Graphics)
		Call PageNumber(e.Graphics)
		Call PageFooter(e.Graphics)


		' VB.Str puts a leading space before a non-negative number, which shifts BPNON slightly
		' right of x = 20.
		G.DrawString(VB.Str(BPNON), Me.FONTAP, Brushes.Black, 20, 1100)
		' X5 is the left edge of the formula column and Y5 is the vertical cursor that every later
		' position on the page is offset from.
		X5 = 188 : Y5 = 100 : X6 = 260
		G.DrawString("　　3.　上載土砂重量の計算", Me.FONTAP, Brushes.Black, 116, Y5)
		G.DrawString("　　 (1)　上載土砂（DEF）体積", Me.FONTAP, Brushes.Black, 116, Y5 + 32)


		' LINE1 holds the label's measured width, so each continuation line starting at X5 + LINE1
		' lines up its "＝" under the first one.
		BB = G.MeasureString("Ｖ1", Me.FONTAP)
		LINE1 = BB.Width : G.DrawString("Ｖ1", Me.FONTAP, Brushes.Black, X5, Y5 + 64)
		G.DrawString("＝ 1/2×Σ(Xi+1・Yi－Xi・Yi+1)×Ｌ", Me.FONTAP, Brushes.Black, X5 + LINE1, Y5 + 64)

		PTEXT(31) = "＝　" & PR(318) & " × 1.000 m"
		PTEXT(32) = "＝　" & Format(C(18), "###,##0.000 m")
		BB = G.MeasureString(PTEXT(32), Me.FONTAP)
		LINE2 = BB.Width
		G.DrawString(PTEXT(31), Me.FONTAP, Brushes.Black, X5 + LINE1, Y5 + 84)
		G.DrawString(PTEXT(32), Me.FONTAP, Brushes.Black, X5 + LINE1, Y5 + 104)
		G.DrawString("3", Me.FONTMP, Brushes.Black, X5 + LINE1 + LINE2, Y5 + 102)

		' In each legend row the symbol is anchored at X5 + 55 with stringFormat02 and the
		' description starts at X5 + 58. Rows are 20 units apart.
		G.DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 132)
		G.DrawString("Ｖ1", FONTAP, Brushes.Black, X5 + 55, Y5 + 132, stringFormat02)
		G.DrawString("：上載土砂（DEF）体積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 132)
		' The description keeps blank space after "m". The superscript is placed by measuring the
		' text only up to "m" and backing off 4 units.
		BB = G.MeasureString("：上載土砂（DEF）体積（m", Me.FONTAP)
		LINE2 = BB.Width : G.DrawString("3", Me.FONTMP, Brushes.Black, X5 + 58 + LINE2 - 4, Y5 + 128)

		G.DrawString("Ｘi", FONTAP, Brushes.Black, X5 + 55, Y5 + 152, stringFormat02)
		G.DrawString("：各点のＸ座標（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 152)
		G.DrawString("Ｙi", FONTAP, Brushes.Black, X5 + 55, Y5 + 172, stringFormat02)
		G.DrawString("：各点のＹ座標（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 172)
		G.DrawString("Ｌ", FONTAP, Brushes.Black, X5 + 55, Y5 + 192, stringFormat02)
		G.DrawString("：奥行き幅（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 192)


		' PLANY1 is tied to Y5, so the figure moves with the text above it.
		PLANX1 = 200 : PLANY1 = Y5 + 190 : PLANSIZEX = 300 : PLANSIZEY = 300
		Call ZYOUSAIDO(e.Graphics)
		Call ZAHYOU(e.Graphics)

		' J2 = 5 gives six horizontal rules 20 apart, from J3 to J3 + 100: one header row plus
		' rows B, D, E and F. After the loop J4 keeps the last rule's y, which becomes the bottom
		' of the vertical lines. With Y5 = 100, J = 510, J3 = 575 and J4 ends at 675.
		J = Y5 + 410 : J2 = 5 : J3 = J + 65
		For I = 0 To J2
			J4 = J3 + I * 20
			G.DrawLine(Pens.Black, 244, J4, 484, J4)
		Next I
		' Column borders are at 244, 292, 388 and 484. The headers below use stringFormat01 at the
		' midpoints, e.g. 268 = (244 + 292) / 2, and the title sits at 364 = (244 + 484) / 2.
		G.DrawLine(Pens.Black, 244, J3, 244, J4)
		G.DrawLine(Pens.Black, 292, J3, 292, J4)
		G.DrawLine(Pens.Black, 388, J3, 388, J4)
		G.DrawLine(Pens.Black, 484, J3, 484, J4)
		G.DrawString("形状の座標(m)", FONTAP, Brushes.Black, 364, J + 48, stringFormat01)
		G.DrawString("点名", FONTAP, Brushes.Black, 268, J + 68, stringFormat01)
		G.DrawString("Ｘ座標(m)", FONTAP, Brushes.Black, 340, J + 68, stringFormat01)
		G.DrawString("Ｙ座標(m)", FONTAP, Brushes.Black, 436, J + 68, stringFormat01)
		' Values are anchored with stringFormat02 four units inside each column's right border.
		' Point rows use the PR index pairs 600/601, 604/605, 608/609 and 610/611.
		J5 = J + 88
		G.DrawString("B", FONTAP, Brushes.Black, 276, J5, stringFormat02)
		G.DrawString(PR(600), FONTAP, Brushes.Black, 384, J5, stringFormat02)
		G.DrawString(PR(601), FONTAP, Brushes.Black, 480, J5, stringFormat02)
		G.DrawString("D", FONTAP, Brushes.Black, 276, J5 + 20, stringFormat02)
		G.DrawString(PR(604), FONTAP, Brushes.Black, 384, J5 + 20, stringFormat02)
		G.DrawString(PR(605), FONTAP, Brushes.Black, 480, J5 + 20, stringFormat02)
		G.DrawString("E", FONTAP, Brushes.Black, 276, J5 + 40, stringFormat02)
		G.DrawString(PR(608), FONTAP, Brushes.Black, 384, J5 + 40, stringFormat02)
		G.DrawString(PR(609), FONTAP, Brushes.Black, 480, J5 + 40, stringFormat02)
		G.DrawString("F", FONTAP, Brushes.Black, 276, J5 + 60, stringFormat02)
		G.DrawString(PR(610), FONTAP, Brushes.Black, 384, J5 + 60, stringFormat02)
		G.DrawString(PR(611), FONTAP, Brushes.Black, 480, J5 + 60, stringFormat02)

		'******************************
		'**   上載土砂（DEF）重量の計算　　**
		'******************************
		Y5 = J5 + 70
		' The cursor restarts 70 below the last table row, e.g. J5 = 598 gives Y5 = 668.
		G.DrawString("　　 (2)　上載土砂（DEF）重量", FONTAP, Brushes.Black, 116, Y5 + 32)

		BB = G.MeasureString("Ｗ1", Me.FONTAP)
		LINE1 = BB.Width : G.DrawString("Ｗ1", FONTAP, Brushes.Black, X5, Y5 + 64)
		G.DrawString("＝ Ｖ1×γ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 64)

		' PTEXT(33) is reused as scratch text. PTEXT(12) supplies the unit weight text, and the
		' weight PR(319) is followed by the unit string BSE2.
		PTEXT(33) = "＝ " & PR(318) & "× " & PTEXT(12)
		PTEXT(34) = "＝ " & PR(319) & Module1.BSE2
		BB = G.MeasureString(PTEXT(34), Me.FONTAP)
		LINE2 = BB.Width
		G.DrawString(PTEXT(33), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 84)
		G.DrawString(PTEXT(34), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 104)


		G.DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 136)
		G.DrawString("Ｗ1", FONTAP, Brushes.Black, X5 + 55, Y5 + 136, stringFormat02)
		G.DrawString("：上載土砂（DEF）重量(" & Module1.BSE2 & ")", FONTAP, Brushes.Black, X5 + 58, Y5 + 136)
		G.DrawString("Ｖ1", FONTAP, Brushes.Black, X5 + 55, Y5 + 156, stringFormat02)
		G.DrawString("：上載土砂（DEF）体積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 156)
		BB = G.MeasureString("：上載土砂（DEF）体積（m", Me.FONTAP)
		LINE1 = BB.Width : G.DrawString("3", Me.FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 154)

		G.DrawString("γ", FONTAP, Brushes.Black, X5 + 55, Y5 + 176, stringFormat02)
		' Trailing blanks inside the parentheses leave room for the "3" exponent, which is placed
		' by measuring the same text without those blanks.
		G.DrawString("：上載土（背面土）の単位体積重量(" & Module1.BSE2 & "  )", FONTAP, Brushes.Black, X5 + 58, Y5 + 176)
		BB = G.MeasureString("：上載土（背面土）の単位体積重量(" & Module1.BSE2, FONTAP)
		LINE1 = BB.Width : G.DrawString("3", Me.FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 174)

		Y5 = Y5 + 208
		G.DrawString("　　 (3)　上載土砂（DEF）の図心位置", FONTAP, Brushes.Black, 116, Y5)

		' The first moment shown is computed here as C(18) × C(20), while the quotient shown is
		' the preformatted PR(320), so both must come from the same calculation. For example,
		' C(18) = 12.5 and C(20) = 3.2 print "40.000".
		PTEXT(33) = "Ｘ ＝ Ｇx／Ａ ＝ " & Format(C(18) * C(20), "###,##0.000") & " ／ " & PR(318) & " ＝ " & PR(320) & " ｍ "
		G.DrawString(PTEXT(33), FONTAP, Brushes.Black, X5, Y5 + 32)
		PTEXT(33) = "Ｙ ＝ Ｇy／Ａ ＝ " & Format(C(18) * C(21), "###,##0.000") & " ／ " & PR(318) & " ＝ " & PR(321) & " ｍ "
		G.DrawString(PTEXT(33), FONTAP, Brushes.Black, X5, Y5 + 64)
		G.DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 96)
		G.DrawString("Ｘ", FONTAP, Brushes.Black, X5 + 55, Y5 + 96, stringFormat02)
		G.DrawString("：上載土砂（DEF）図心Ｘ座標(ｍ)", FONTAP, Brushes.Black, X5 + 58, Y5 + 96)
		G.DrawString("Ｙ", FONTAP, Brushes.Black, X5 + 55, Y5 + 116, stringFormat02)
		G.DrawString("：上載土砂（DEF）図心Ｙ座標(ｍ)", FONTAP, Brushes.Black, X5 + 58, Y5 + 116)
		G.DrawString("Ｇx", FONTAP, Brushes.Black, X5 + 55, Y5 + 136, stringFormat02)
		G.DrawString("：上載土砂（DEF）断面１次モーメント(m  )", FONTAP, Brushes.Black, X5 + 58, Y5 + 136)
		BB = G.MeasureString("：上載土砂（DEF）断面１次モーメント(m", Me.FONTAP)
		LINE1 = BB.Width : G.DrawString("3", Me.FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 134)

		G.DrawString("Ｇy", FONTAP, Brushes.Black, X5 + 55, Y5 + 156, stringFormat02)
		G.DrawString("：上載土砂（DEF）断面１次モーメント(m  )", FONTAP, Brushes.Black, X5 + 58, Y5 + 156)
		BB = G.MeasureString("：上載土砂（DEF）断面１次モーメント(m", Me.FONTAP)
		LINE1 = BB.Width : G.DrawString("3", Me.FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 154)

		G.DrawString("Ａ", FONTAP, Brushes.Black, X5 + 55, Y5 + 176, stringFormat02)
		G.DrawString("：上載土砂（DEF）面積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 176)
		BB = G.MeasureString("：上載土砂（DEF）面積（m", Me.FONTAP)
		LINE1 = BB.Width : G.DrawString("2", Me.FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 174)
	End Sub
	''' <summary>
	''' Draws the section 4 page, using the same page-routine order and single-page behaviour as the
	''' section 3 handler.
	''' </summary>
	Private Sub PrintDocument24_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument24.PrintPage
		Dim g As Graphics = e.Graphics
		Dim BB As SizeF

		PNO = PNO + 1
		Call PrintArea(e.Graphics)
		Call GridLine(e.Graphics)
		Call PageDate(e.Graphics)
		Call PageNumber(e.Graphics)
		Call PageFooter(e.Graphics)


		G.DrawString(VB.Str(BPNON), Me.FONTAP, Brushes.Black, 20, 1100)
		X5 = 188 : Y5 = 100 : X6 = 260
		G.DrawString("　　4.　上載荷重の計算", Me.FONTAP, Brushes.Black, 116, Y5)
		G.DrawString("　　 (1)　上載荷重（E～F）", Me.FONTAP, Brushes.Black, 116, Y5 + 32)

		BB = G.MeasureString("Ｗ2", Me.FONTAP)
		LINE1 = BB.Width : G.DrawString("Ｗ2", Me.FONTAP, Brushes.Black, X5, Y5 + 64)
		G.DrawString("＝ （ＸF－ＸE）×Ｌ×ｑ", Me.FONTAP, Brushes.Black, X5 + LINE1, Y5 + 64)

		' The width is F's X coordinate, PR(610), minus E's, PR(608), times a fixed 1.000 m depth
		' and the load text PTEXT(10). The result C(22) carries the unit BSE1.
		PTEXT(31) = "＝（ " & PR(610) & " － " & PR(608) & " ） × 1.000 m × " & PTEXT(10)
		PTEXT(32) = "＝　" & Format(C(22), "###,##0.000 ") & BSE1
		BB = G.MeasureString(PTEXT(32), Me.FONTAP)
		LINE2 = BB.Width
		G.DrawString(PTEXT(31), Me.FONTAP, Brushes.Black, X5 + LINE1, Y5 + 84)
		G.DrawString(PTEXT(32), Me.FONTAP, Brushes.Black, X5 + LINE1, Y5 + 104)

		G.DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 132)
		G.DrawString("Ｗ2", FONTAP, Brushes.Black, X5 + 55, Y5 + 132, stringFormat02)
		G.DrawString("：上載荷重（E～F）（" & BSE1 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 132)


		G.DrawString("ＸE", FONTAP, Brushes.Black, X5 + 55, Y5 + 152, stringFormat02)
		G.DrawString("：Ｅ点のＸ座標（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 152)
		G.DrawString("ＸF", FONTAP, Brushes.Black, X5 + 55, Y5 + 172, stringFormat02)
		G.DrawString("：Ｆ点のＸ座標（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 172)
		G.DrawString("Ｌ", FONTAP, Brushes.Black, X5 + 55, Y5 + 192, stringFormat02)
		G.DrawString("：奥行き幅（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 192)

		G.DrawString("ｑ", FONTAP, Brushes.Black, X5 + 55, Y5 + 212, stringFormat02)
		G.DrawString("：地表面載荷荷重（" & Module1.BSE2 & "   ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 212)
		BB = G.MeasureString("：地表面載荷荷重（" & Module1.BSE2 & " ", FONTAP)
		LINE1 = BB.Width : G.DrawString("2", Me.FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 210)


		' The figure and table sit lower than on the section 3 page (Y5 + 290 and Y5 + 560)
		' because the legend here has an extra row. This page draws its figure with ZYOUSAI rather
		' than ZYOUSAIDO.
		PLANX1 = 250 : PLANY1 = Y5 + 290 : PLANSIZEX = 300 : PLANSIZEY = 300
		Call ZYOUSAI(e.Graphics)
		Call ZAHYOU(e.Graphics)

		J = Y5 + 560 : J2 = 5 : J3 = J + 65
		For I = 0 To J2
			J4 = J3 + I * 20
			G.DrawLine(Pens.Black, 244, J4, 484, J4)
		Next I
		G.DrawLine(Pens.Black, 244, J3, 244, J4)
		G.DrawLine(Pens.Black, 292, J3, 292, J4)
		G.DrawLine(Pens.Black, 388, J3, 388, J4)
		G.DrawLine(Pens.Black, 484, J3, 484, J4)
		G.DrawString("形状の座標(m)", FONTAP, Brushes.Black, 364, J + 48, stringFormat01)
		G.DrawString("点名", FONTAP, Brushes.Black, 268, J + 68, stringFormat01)
		G.DrawString("Ｘ座標(m)", FONTAP, Brushes.Black, 340, J + 68, stringFormat01)
		G.DrawString("Ｙ座標(m)", FONTAP, Brushes.Black, 436, J + 68, stringFormat01)
		J5 = J + 88
		G.DrawString("B", FONTAP, Brushes.Black, 276, J5, stringFormat02)
		G.DrawString(PR(600), FONTAP, Brushes.Black, 384, J5, stringFormat02)
		G.DrawString(PR(601), FONTAP, Brushes.Black, 480, J5, stringFormat02)
		G.DrawString("D", FONTAP, Brushes.Black, 276, J5 + 20, stringFormat02)
		G.DrawString(PR(604), FONTAP, Brushes.Black, 384, J5 + 20, stringFormat02)
		G.DrawString(PR(605), FONTAP, Brushes.Black, 480, J5 + 20, stringFormat02)
		G.DrawString("E", FONTAP, Brushes.Black, 276, J5 + 40, stringFormat02)
		G.DrawString(PR(608), FONTAP, Brushes.Black, 384, J5 + 40, stringFormat02)
		G.DrawString(PR(609), FONTAP, Brushes.Black, 480, J5 + 40, stringFormat02)
		G.DrawString("F", FONTAP, Brushes.Black, 276, J5 + 60, stringFormat02)
		G.DrawString(PR(610), FONTAP, Brushes.Black, 384, J5 + 60, stringFormat02)
		G.DrawString(PR(611), FONTAP, Brushes.Black, 480, J5 + 60, stringFormat02)

		' The two assignments combine to put Y5 at J5 + 102.
		Y5 = J5 + 70

		Y5 = Y5 + 32
		G.DrawString("　　 (2)　上載荷重（E～F）の図心位置", FONTAP, Brushes.Black, 116, Y5)

		' The centroid shown is the midpoint of E and F. The final values PR(323) and PR(324) are
		' preformatted elsewhere and are not recomputed from the coordinates printed beside them.
		PTEXT(33) = "Ｘ ＝（ＸE＋ＸF）／２ ＝（ " & PR(608) & " ＋ " & PR(610) & ") ／ 2 ＝ " & PR(323) & " ｍ "
		G.DrawString(PTEXT(33), FONTAP, Brushes.Black, X5, Y5 + 32)
		PTEXT(33) = "Ｙ ＝（ＹE＋ＹF）／２ ＝（ " & PR(609) & " ＋ " & PR(611) & ") ／ 2 ＝ " & PR(324) & " ｍ "
		G.DrawString(PTEXT(33), FONTAP, Brushes.Black, X5, Y5 + 64)
		G.DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 96)
		G.DrawString("Ｘ", FONTAP, Brushes.Black, X5 + 55, Y5 + 96, stringFormat02)
		G.DrawString("：上載荷重（E～F）図心Ｘ座標(ｍ)", FONTAP, Brushes.Black, X5 + 58, Y5 + 96)
		G.DrawString("Ｙ", FONTAP, Brushes.Black, X5 + 55, Y5 + 116, stringFormat02)
		G.DrawString("：上載荷重（E～F）図心Ｙ座標(ｍ)", FONTAP, Brushes.Black, X5 + 58, Y5 + 116)

	End Sub
End Class
