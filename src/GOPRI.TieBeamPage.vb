' Draws one printed page of the design calculation for the lower horizontal member. The page holds
' the frame, date, page number and footer, a sketch, and then four sections: load, support
' reactions, maximum bending moment and maximum shear. Each section shows a formula followed by
' numbers taken from the preformatted PR strings. Y5 carries the vertical layout and is reset or
' advanced by fixed offsets. X5 anchors the formula column, and LINE1–LINE4 hold measured text
' widths so that "＝" signs and fraction bars line up after each left-hand side. All of this relies
' on state held by the form: PNO, BPNON, FONTAP, the string formats, and the PR, PTEXT, C and D
' arrays.
Option Strict Off
Option Explicit On
Imports System.Drawing.Printing

Partial Public Class GOPRI
	Inherits System.Windows.Forms.Form
	'フォント設定
	Private Sub PrintDocument16_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument16.PrintPage
		' PNO is form-level state, so it counts up across every page of the print job before the
		' shared header helpers draw it.
		PNO = PNO + 1
		Call PrintArea(e.Graphics)
		Call GridLine(e.Graphics)
		Call PageDate(e.Graphics)
		Call PageNumber(e.Graphics)
		Call PageFooter(e.Graphics)
		e.Graphics.DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)
		X5 = 188 : Y5 = 100
		e.Graphics.DrawString("　　4.　下部水平材（貫木）の設計", FONTAP, Brushes.Black, 116, Y5)
		Y5 = Y5 + 32
		' These plan-origin and plan-size fields must be set before NUKI runs.
		PLANX1 = 250 : PLANY1 = 150
		PLANSIZEX = 230 : PLANSIZEY = 230
		Call NUKI(e.Graphics)

		Y5 = 320
		e.Graphics.DrawString("    　(1)  荷重 ", FONTAP, Brushes.Black, 116, Y5)
		' LINE1 is the width of the left-hand symbol, so each continuation "＝" line starts just
		' after it.
		LINE1 = e.Graphics.MeasureString("Ｐi ", FONTAP).Width
		e.Graphics.DrawString("Ｐi ", FONTAP, Brushes.Black, X5, Y5 + 32)
		e.Graphics.DrawString("＝ ＲB", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 32)
		e.Graphics.DrawString("＝ " & PR(364) & BSE1, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 52)
		e.Graphics.DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 84)
		e.Graphics.DrawString("Ｐi", FONTAP, Brushes.Black, X5 + 55, Y5 + 84, stringFormat02)
		e.Graphics.DrawString("：貫木に載荷される立成木１本の反力（" & BSE1 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 84)

		Y5 = Y5 + 32 + 84
		e.Graphics.DrawString("    　(2)  反力 ", FONTAP, Brushes.Black, 116, Y5)
		e.Graphics.DrawString("　　　　 水平材に働く荷重は等間隔に配置された立成木の反力であり水平部材支点の反力は", FONTAP, Brushes.Black, 116, Y5 + 32)
		e.Graphics.DrawString("　　　全体の１／２となる。", FONTAP, Brushes.Black, 116, Y5 + 52)

		Y5 = Y5 + 52 '1行空け
		LINE1 = e.Graphics.MeasureString("ＲC ", FONTAP).Width
		LINE2 = e.Graphics.MeasureString("ＲC ＝ ", FONTAP).Width
		LINE3 = e.Graphics.MeasureString(" ｎ・Ｐi ", FONTAP).Width
		' The fraction is built from the widths of "ＲC ＝ " and the numerator. The numerator and
		' the "２" are placed at the midpoint of a bar drawn between them.
		e.Graphics.DrawString("ｎ・Ｐi", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 32, stringFormat01)
		e.Graphics.DrawLine(Pens.Black, X5 + LINE2, Y5 + 48, X5 + LINE2 + LINE3, Y5 + 48)
		e.Graphics.DrawString("ＲC ", FONTAP, Brushes.Black, X5, Y5 + 40)
		e.Graphics.DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 40)
		e.Graphics.DrawString("２", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 48, stringFormat01)
		PTEXT(72) = PR(370) & " × " & PR(364)
		' The bar for the substituted numbers is sized from their own measured width, because it
		' can be longer than the symbolic one.
		LINE4 = e.Graphics.MeasureString(" " & PTEXT(72) & " ", FONTAP).Width
		e.Graphics.DrawString(PTEXT(72), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 68, stringFormat01)
		e.Graphics.DrawLine(Pens.Black, X5 + LINE2, Y5 + 84, X5 + LINE2 + LINE4, Y5 + 84)
		e.Graphics.DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 76)
		e.Graphics.DrawString("2", FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 84, stringFormat01)
		e.Graphics.DrawString(" ＝ " & PR(371) & BSE1, FONTAP, Brushes.Black, X5 + LINE2 + LINE4 + 4, Y5 + 76)

		e.Graphics.DrawString("ＲD ＝ ＲC ＝ " & PR(372) & BSE1, FONTAP, Brushes.Black, X5, Y5 + 116)
		e.Graphics.DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 148)
		e.Graphics.DrawString("ｎ", FONTAP, Brushes.Black, X5 + 55, Y5 + 148, stringFormat02)
		e.Graphics.DrawString("：立成木の本数（本）", FONTAP, Brushes.Black, X5 + 58, Y5 + 148)

		e.Graphics.DrawString("    　(3)  断面力 ", FONTAP, Brushes.Black, 116, Y5 + 180)
		e.Graphics.DrawString("    　　 ＊ 最大曲げモーメント ＊", FONTAP, Brushes.Black, 116, Y5 + 212)
		e.Graphics.DrawString("　　　　 水平材に働く荷重は等間隔に配置された立成木の反力であり水平部材の最大曲げモーメント", FONTAP, Brushes.Black, 116, Y5 + 244)
		e.Graphics.DrawString("　　　　は支間の中央に発生する。", FONTAP, Brushes.Black, 116, Y5 + 264)

		' PTEXT(101..120) is shared and filled by appending with "&", so it must be emptied before
		' each page builds its terms again.
		For I = 101 To 120
			PTEXT(I) = ""
		Next
		J1 = 0
		' This builds one "－ Pi × distance" term per post, stopping at C(70) posts or at the first
		' post lying beyond half the span C(78)/2. For example, with C(78)=6 and D(157)=1, the
		' distances are 3.000, 2.000 and 1.000, and I=4 exits.
		For I = 1 To C(70)
			If D(157) * I > C(78) / 2 Then Exit For
			L1 = C(78) / 2 - D(157) * (I - 1)
			DAT1 = Format(L1, "###,##0.000")
			DAT2 = " － " & PR(364) & " × " & DAT1
			' Terms are grouped with I\3. Terms I=1 and 2 fill PTEXT(101), and terms 3–5 fill
			' PTEXT(102). J1 ends as the index of the last group that was filled.
			J1 = I \ 3
			PTEXT(101 + J1) = PTEXT(101 + J1) & DAT2
		Next
		Y5 = Y5 + 264 '2行空け
		LINE1 = e.Graphics.MeasureString("Ｍmax ", FONTAP).Width
		LINE2 = e.Graphics.MeasureString("Ｍmax ＝ ", FONTAP).Width
		LINE3 = e.Graphics.MeasureString(" ＲC・Ｌ ", FONTAP).Width
		e.Graphics.DrawString("ＲC・Ｌ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 32, stringFormat01)
		e.Graphics.DrawLine(Pens.Black, X5 + LINE2, Y5 + 48, X5 + LINE2 + LINE3, Y5 + 48)
		e.Graphics.DrawString("Ｍmax ", FONTAP, Brushes.Black, X5, Y5 + 40)
		e.Graphics.DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 40)
		e.Graphics.DrawString(" － Σ{Pi・(L/2-ai)}", FONTAP, Brushes.Black, X5 + LINE2 + LINE3, Y5 + 40)
		e.Graphics.DrawString("２", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 48, stringFormat01)
		PTEXT(100) = PR(371) & " × " & PR(378)
		LINE4 = e.Graphics.MeasureString(" " & PTEXT(100) & " ", FONTAP).Width
		e.Graphics.DrawString(PTEXT(100), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 68, stringFormat01)
		e.Graphics.DrawLine(Pens.Black, X5 + LINE2, Y5 + 84, X5 + LINE2 + LINE4, Y5 + 84)
		e.Graphics.DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 76)
		e.Graphics.DrawString("2", FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 84, stringFormat01)
		' The first group of terms goes on the same line as the substituted fraction. The
		' remaining groups are drawn below it.
		e.Graphics.DrawString(PTEXT(101), FONTAP, Brushes.Black, X5 + LINE2 + LINE4, Y5 + 76)
		Y5 = Y5 + 104 '3行空け

		' When more than four continuation lines are needed, the line spacing shrinks from 20 to
		' 18 to keep the block compact. If J1 is 0, no continuation lines are drawn.
		If J1 > 4 Then J2 = 18 Else J2 = 20
		If J1 >= 1 Then
			For I = 1 To J1
				e.Graphics.DrawString(PTEXT(101 + I), FONTAP, Brushes.Black, X5 + LINE2, Y5)
				Y5 = Y5 + J2
			Next
		End If
		' The moment result uses BSE10, while the load, reaction and shear lines use BSE1.
		e.Graphics.DrawString("＝ " & PR(373) & BSE10, FONTAP, Brushes.Black, X5 + LINE1, Y5)

		e.Graphics.DrawString("    　　 ＊ 最大せん断力 ＊", FONTAP, Brushes.Black, 116, Y5 + 32)
		LINE1 = e.Graphics.MeasureString("Ｓmax ", FONTAP).Width
		e.Graphics.DrawString("Ｓmax ＝ ＲC-Ｐ0", FONTAP, Brushes.Black, X5, Y5 + 64)
		' The shear is shown as the reaction minus one post load: PR(371) minus PR(364).
		e.Graphics.DrawString("＝ " & PR(371) & " － " & PR(364), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 84)
		e.Graphics.DrawString("＝ " & PR(379) & BSE1, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 104)
	End Sub
End Class
