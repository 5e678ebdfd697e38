' Prints one page of the sliding stability calculation: the shared page frame, the vertical,
' horizontal and moment values, the worked shear resistance Hu and effective area Ae, the safety
' factor Fs as a fraction with an OK/NG verdict against 1.5, an optional remark, and a symbol
' legend. Layout runs through the form fields X5, Y5 and LINE1 to LINE4, which are reassigned
' block by block, and through the text fields DAT1 and PTEXT. Each block places its rows at fixed
' offsets from Y5 and then moves Y5 down for the next block.
Imports System.Drawing.Printing

Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    '========================================
    ' 　ＧＯ・ＰＲＩ　印刷制御・他
    '========================================

    '----------------------------
    ' 印刷イベント
    '----------------------------
    Private Sub PrintDocument9_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument9.PrintPage
        ' PNO is bumped before PageNumber is called, so this page uses the new count.
        PNO = PNO + 1

        ' Frame, title grid, date, page number and footer come from the form's own helpers. They
        ' receive only the Graphics object, so everything else on the page is drawn here.
        Call PrintArea(e.Graphics) ' 印刷範囲
        Call GridLine(e.Graphics) ' タイトルグリッド

        Call PageDate(e.Graphics)

        Call PageNumber(e.Graphics)
        Call PageFooter(e.Graphics) ' Ｅ・Ｎ・Ｄ

        With e.Graphics
            ' Str gives non-negative numbers a leading space. The value is printed near the
            ' bottom-left at y 1100.
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)

            ' 安全率

            Call ANTEI(e.Graphics)


            ' X5 and Y5 are assigned right after ANTEI, so this block's positions do not depend on
            ' what they held before.
            Y5 = 160
            X5 = 450

            .DrawString("    (2)　滑動に対する安定計算", FONTAP, Brushes.Black, 116, 100)

            Dim txtSize As SizeF = .MeasureString("ＨB ", FONTAP)
            ' LINE1 is the width of the widest label, so the "＝" columns of the V, H and M rows,
            ' which are 24 units apart, line up.
            LINE1 = txtSize.Width


            .DrawString("Ｖ", FONTAP, Brushes.Black, X5, Y5 + 32)
            .DrawString("＝ " & PR(344) & BSE1, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 32)

            .DrawString("Ｈ", FONTAP, Brushes.Black, X5, Y5 + 56)
            .DrawString("＝ " & PR(345) & BSE1, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56)

            .DrawString("Ｍ", FONTAP, Brushes.Black, X5, Y5 + 80)
            .DrawString("＝ " & PR(343) & BSE10, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 80)


            X5 = 188
            Y5 = 314

            txtSize = .MeasureString("Ｈu ", FONTAP)
            LINE1 = txtSize.Width
            txtSize = .MeasureString("Ｈu ＝ ", FONTAP)
            LINE2 = txtSize.Width


            ' The substituted Hu line follows the order Cφ·Ae + V·f: PTEXT(17) goes in the Cφ slot
            ' and PTEXT(15) in the f slot.
            PTEXT(49) = "＝ " & PTEXT(17) & " × " & PR(354) & " ＋ " & PR(344) & " × " & PTEXT(15)

            .DrawString("Ｈu ", FONTAP, Brushes.Black, X5, Y5 + 32)
            .DrawString("＝ Ｃφ・Ａe ＋ Ｖ・ｆ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 32)
            .DrawString(PTEXT(49), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 52)
            .DrawString("＝ " & PR(355) & " " & BSE1, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 72)

            ' Y5 moves from 314 to 386, so the Ae rows fall at 418, 438 and 458, just below Hu's
            ' last row at 386.
            Y5 = Y5 + 72
            txtSize = .MeasureString("Ａe ", FONTAP)
            LINE1 = txtSize.Width
            txtSize = .MeasureString("Ａe ＝ ", FONTAP)
            LINE2 = txtSize.Width
            ' LINE3 is measured on the result text with its trailing " m ", so the small "2" drawn
            ' at LINE3 - 4 and 2 units higher lands just after "m" as a superscript.
            txtSize = .MeasureString("＝ " & PR(354) & " m ", FONTAP)
            LINE3 = txtSize.Width


            ' The absolute value drops the sign of e, and the format gives three decimals with
            ' grouping, so -0.25 prints as "0.250". The depth is printed as a fixed 1.000.
            DAT1 = Format(Math.Abs(c(50)), "###,##0.000")
            PTEXT(50) = "＝ （" & PR(349) & " － 2 × " & DAT1 & " ）× 1.000 "


            .DrawString("Ａe ", FONTAP, Brushes.Black, X5, Y5 + 32)
            .DrawString("＝（Ｂ－２・ｅ）・Ｄ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 32)
            .DrawString(PTEXT(50), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 52)
            .DrawString("＝ " & PR(354) & " m", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 72)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE3 - 4, Y5 + 70)

            ' Y5 becomes 426, so the Fs fraction's bar is at 506 and the second fraction's bar is
            ' at 542.
            Y5 = Y5 + 40
            txtSize = .MeasureString("Ｆs ", FONTAP)
            LINE1 = txtSize.Width
            txtSize = .MeasureString("Ｆs ＝ ", FONTAP)
            LINE2 = txtSize.Width
            txtSize = .MeasureString(" Ｈu ", FONTAP)
            LINE3 = txtSize.Width

            .DrawString("Ｈu", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 64, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 80, X5 + LINE2 + LINE3, Y5 + 80)
            .DrawString("Ｆs ＝ ", FONTAP, Brushes.Black, X5, Y5 + 72)
            .DrawString("Ｈ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 80, stringFormat01)

            ' LINE4 takes the wider of the two padded numbers, so the second fraction bar spans
            ' both values and the verdict text starts right after the bar.
            txtSize = .MeasureString(" " & PR(355) & " ", FONTAP)
            If txtSize.Width < .MeasureString(" " & PR(345) & " ", FONTAP).Width Then
                LINE4 = .MeasureString(" " & PR(345) & " ", FONTAP).Width
            Else
                LINE4 = .MeasureString(" " & PR(355) & " ", FONTAP).Width
            End If

            ' The verdict uses c(47) itself, not the formatted PR(347). A value of exactly 1.5
            ' counts as OK.
            If c(47) < 1.5 Then
                DAT1 = " ＝ " & PR(347) & " ＜ 1.5 ----- NG"
            Else
                DAT1 = " ＝ " & PR(347) & " ≧ 1.5 ----- OK"
            End If

            .DrawString(PR(355), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 100, stringFormat01)

            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 108)
            .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE2 + LINE4, Y5 + 108)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 116, X5 + LINE2 + LINE4, Y5 + 116)
            .DrawString(PR(345), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 116, stringFormat01)

            ' Below 1 always adds a remark. From 1 up to 1.5, a remark appears only when d(0) is 1
            ' or 3; otherwise Y5 is left unchanged.
            Y5 = Y5 + 148
            If c(47) < 1 Then
                .DrawString("* 滑動に対する安全率が不足しています。", FONTAP, Brushes.Black, X5, Y5)
                Y5 = Y5 + 32
            ElseIf c(47) >= 1 And c(47) < 1.5 Then
                If d(0) = 1 Then
                    .DrawString("* 滑動に対する安全率が不足していますが、底面の傾斜及び杭により十分安定", FONTAP, Brushes.Black, X5, Y5)
                    .DrawString("   していると思われます。", FONTAP, Brushes.Black, X5, Y5 + 20)
                    Y5 = Y5 + 52

                ElseIf d(0) = 3 Then
                    .DrawString("* 滑動に対する安全率が不足していますが、杭により十分安定していると思わ", FONTAP, Brushes.Black, X5, Y5)
                    .DrawString("   れます。", FONTAP, Brushes.Black, X5, Y5 + 20)
                    Y5 = Y5 + 52

                End If
            End If

            ' The 144 removed here is added back in every legend row, so the legend starts where
            ' the remark ends. With no remark, Y5 goes 574 → 430 and the first row is at 574;
            ' after a 32-unit remark it is at 606.
            Y5 = Y5 - 144

            .DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 144)
            ' Symbols are drawn at X5 + 55 with stringFormat02, and descriptions start at X5 + 58.
            ' Rows are spaced 20 units apart.
            .DrawString("Ｈu", FONTAP, Brushes.Black, X5 + 55, Y5 + 144, stringFormat02)
            .DrawString("：基礎底面と地盤との間に働くせん断抵抗力（" & BSE1 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 144)
            .DrawString("Ｃφ", FONTAP, Brushes.Black, X5 + 55, Y5 + 164, stringFormat02)
            .DrawString("：基礎底面と地盤との間の付着力（" & BSE2 & " ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 164)
            ' The superscript "2" is placed at the measured width of a string close to the drawn
            ' text, so it follows the unit and is raised 2 units.
            LINE1 = .MeasureString("：基礎底面と地盤との間の付着力(" & BSE2 & "  ", FONTAP).Width
            .DrawString("2", FONTMP, Brushes.Black, X5 + 57 + LINE1, Y5 + 162)

            .DrawString("Ａe", FONTAP, Brushes.Black, X5 + 55, Y5 + 184, stringFormat02)
            .DrawString("：有効載荷面積  Ａe＝（Ｂ－２･ｅ）・Ｌ （m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 184)
            LINE1 = .MeasureString("：有効載荷面積  Ａe＝（Ｂ－２･ｅ）・Ｌ（m   ", FONTAP).Width
            .DrawString("2", FONTMP, Brushes.Black, X5 + 58 + LINE1, Y5 + 182)

            .DrawString("Ｂ", FONTAP, Brushes.Black, X5 + 55, Y5 + 204, stringFormat02)
            .DrawString("：基礎幅（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 204)

            .DrawString("ｅ", FONTAP, Brushes.Black, X5 + 55, Y5 + 224, stringFormat02)
            .DrawString("：荷重の偏心距離（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 224)

            .DrawString("Ｄ", FONTAP, Brushes.Black, X5 + 55, Y5 + 244, stringFormat02)
            .DrawString("：基礎の奥行き幅（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 244)

            .DrawString("Ｖ", FONTAP, Brushes.Black, X5 + 55, Y5 + 264, stringFormat02)
            .DrawString("：基礎底面に作用する鉛直荷重（" & BSE1 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 264)

            .DrawString("ｆ", FONTAP, Brushes.Black, X5 + 55, Y5 + 284, stringFormat02)
            .DrawString("：基礎底面と地盤との間の摩擦係数", FONTAP, Brushes.Black, X5 + 58, Y5 + 284)

            .DrawString("Ｈ", FONTAP, Brushes.Black, X5 + 55, Y5 + 304, stringFormat02)
            .DrawString("：基礎底面に作用する水平荷重（" & BSE1 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 304)

            .DrawString("Ｆs", FONTAP, Brushes.Black, X5 + 55, Y5 + 324, stringFormat02)
            .DrawString("：安全率", FONTAP, Brushes.Black, X5 + 58, Y5 + 324)


        End With
    End Sub
End Class
