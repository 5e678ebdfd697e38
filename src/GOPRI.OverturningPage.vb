' Prints the overturning-check page of the direct-foundation stability calculation as the
' PrintPage handler of PrintDocument8. It increments the page counter PNO, calls the page helpers
' for frame, grid line, date, page number and footer, then calls TENTO before drawing its own
' text. Values are read from PR and C and never changed here. PTEXT(43) to PTEXT(47) are
' overwritten as scratch text. Each formula is laid out by measuring strings with MeasureString
' and placing numerators, fraction bars and denominators from those widths, with X5 and Y5 as the
' moving origin.
Partial Public Class GOPRI
    Inherits Form

    ''' <summary>
    ''' No HasMorePages is set, so with the PrintPageEventArgs default the print job ends after this
    ''' one page.
    ''' </summary>
    Private Sub PrintDocument8_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument8.PrintPage

        ' PNO is incremented before the helpers run, so any of them reading it sees this page's
        ' count.
        PNO = PNO + 1
        Call PrintArea(e.Graphics)       '用紙枠の作成
        Call GridLine(e.Graphics) '底線の印刷
        Call PageDate(e.Graphics) '日時の印刷
        Call PageNumber(e.Graphics) 'ページ番号の印刷

        Call PageFooter(e.Graphics)    '左下の説明の印刷

        With e.Graphics

            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)

            .DrawString("　　2.　安定計算（直接基礎）", FONTAP, Brushes.Black, 116, 100)

            Call TENTO(e.Graphics)

            Y5 = 180
            X5 = 450

            .DrawString("    (1)　転倒に対する安定計算", FONTAP, Brushes.Black, 116, 132)

            ' The "＝" of the V, H and M lines starts one symbol-plus-space width right of X5, so
            ' the three lines share one column.
            LINE1 = .MeasureString("Ｖ ", FONTAP).Width
            .DrawString("Ｖ", FONTAP, Brushes.Black, X5, Y5 + 32)
            .DrawString("＝ " & PR(344) & BSE1, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 32)
            .DrawString("Ｈ", FONTAP, Brushes.Black, X5, Y5 + 56)
            .DrawString("＝ " & PR(345) & BSE1, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 56)
            .DrawString("Ｍ", FONTAP, Brushes.Black, X5, Y5 + 80)
            .DrawString("＝ " & PR(343) & BSE10, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 80)
            ' The origin moves to X5=188, Y5=282 for section a; all later coordinates are offsets
            ' from these.
            X5 = 188
            Y5 = 282

            .DrawString("       ａ．転倒に対する安全率の照査", FONTAP, Brushes.Black, 116, Y5 + 32)

            LINE1 = .MeasureString("Ｆo ", FONTAP).Width
            LINE2 = .MeasureString("Ｆo ＝ ", FONTAP).Width
            LINE3 = .MeasureString(" Ｍr ", FONTAP).Width
            .DrawString(" Ｍr", FONTAP, Brushes.Black, X5 + LINE2, Y5 + 64)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 80, X5 + LINE2 + LINE3, Y5 + 80)
            .DrawString("Ｆo ＝ ", FONTAP, Brushes.Black, X5, Y5 + 72)
            .DrawString(" Ｍo", FONTAP, Brushes.Black, X5 + LINE2, Y5 + 80)

            ' LINE4 takes the wider of the PR(342) and PR(341) texts, so the fraction bar spans
            ' both and neither overhangs it.
            If .MeasureString(" " & PR(342) & " ", FONTAP).Width < .MeasureString(" " & PR(341) & " ", FONTAP).Width Then
                LINE4 = .MeasureString(" " & PR(341) & " ", FONTAP).Width
            Else
                LINE4 = .MeasureString(" " & PR(342) & " ", FONTAP).Width
            End If


            ' The OK/NG verdict is decided from C(46) while the printed value is PR(346). For
            ' example, C(46)=1.42 gives "＜ 1.5 ----- NG", and exactly 1.5 gives "≧ 1.5 ----- OK".
            If C(46) < 1.5 Then
                DAT1 = " ＝ " & PR(346) & " ＜ 1.5 ----- NG"
            Else
                DAT1 = " ＝ " & PR(346) & " ≧ 1.5 ----- OK"
            End If

            ' Numerator at Y5+100, bar at +116 and denominator at +116 put "＝" and the result at
            ' +108, midway. The numerator and denominator are anchored at the bar's midpoint,
            ' LINE4/2, through stringFormat01.
            .DrawString(PR(342), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 100, stringFormat01)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 108)
            .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE2 + LINE4, Y5 + 108)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 116, X5 + LINE2 + LINE4, Y5 + 116)
            .DrawString(PR(341), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 116, stringFormat01)
            ' With the 4-pixel nudge, section b's heading lands at 282+4+216 = 502.
            Y5 = Y5 + 4
            .DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 144)
            .DrawString("Ｆo", FONTAP, Brushes.Black, X5 + 55, Y5 + 144, stringFormat02)
            .DrawString("：安全率", FONTAP, Brushes.Black, X5 + 58, Y5 + 144)
            .DrawString("Ｍr", FONTAP, Brushes.Black, X5 + 55, Y5 + 164, stringFormat02)
            .DrawString("：抵抗モーメント（" & BSE10 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 164)
            .DrawString("Ｍo", FONTAP, Brushes.Black, X5 + 55, Y5 + 184, stringFormat02)
            .DrawString("：転倒モーメント（" & BSE10 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 184)

            Y5 = Y5 + 216

            .DrawString("       ｂ．転倒に対する合力の作用位置の照査", FONTAP, Brushes.Black, 116, Y5)
            LINE1 = .MeasureString("ｅ ＝ ", FONTAP).Width
            LINE2 = .MeasureString(" Ｂ ", FONTAP).Width
            LINE3 = .MeasureString("ｅ ＝ Ｂ  －  ", FONTAP).Width

            .DrawString(" Ｂ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 32)
            .DrawString(" Ｍ ", FONTAP, Brushes.Black, X5 + LINE3 + LINE2 / 2, Y5 + 32, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE1, Y5 + 48, X5 + LINE1 + LINE2, Y5 + 48)
            .DrawLine(Pens.Black, X5 + LINE3, Y5 + 48, X5 + LINE3 + LINE2, Y5 + 48)
            .DrawString("ｅ ＝      －", FONTAP, Brushes.Black, X5, Y5 + 40)

            .DrawString(" ２ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 48)
            .DrawString(" Ｖ ", FONTAP, Brushes.Black, X5 + LINE3 + LINE2 / 2, Y5 + 48, stringFormat01)

            ' PTEXT(43), PTEXT(44) and PTEXT(45) are the leading-space texts of PR(349), PR(343)
            ' and PR(344). They fill the B, M and V slots of the numeric line, and PTEXT(43) is
            ' reused in the B/6 term.
            PTEXT(43) = " " & PR(349)
            PTEXT(44) = " " & PR(343)
            PTEXT(45) = " " & PR(344)

            ' C(51)=1 selects "≦" and OK wording here and in PTEXT(47); any other value selects
            ' "＞" and NG.
            If C(51) = 1 Then
                PTEXT(46) = "＝ " & PR(350) & " m ≦ ± "
            Else
                PTEXT(46) = "＝ " & PR(350) & " m ＞ ± "
            End If
            LINE2 = .MeasureString("ｅ ", FONTAP).Width
            LINE3 = .MeasureString(PTEXT(43), FONTAP).Width
            If .MeasureString(PTEXT(44), FONTAP).Width < .MeasureString(PTEXT(45), FONTAP).Width Then
                LINE4 = .MeasureString(PTEXT(45), FONTAP).Width
            Else
                LINE4 = .MeasureString(PTEXT(44), FONTAP).Width
            End If


            ' LINE5 is the width of the B term plus the minus sign, giving where the M/V fraction
            ' starts. The extra 16 to 18 pixels in the following lines shift that fraction clear
            ' of the sign.
            LINE5 = .MeasureString(PTEXT(43) & " －  ", FONTAP).Width
            LINE6 = .MeasureString(PTEXT(46), FONTAP).Width

            .DrawString(PTEXT(43), FONTAP, Brushes.Black, X5 + LINE1 + LINE3 / 2, Y5 + 68, stringFormat01)
            .DrawString(PTEXT(44), FONTAP, Brushes.Black, X5 + LINE1 + LINE5 + LINE4 / 2 + 16, Y5 + 68, stringFormat01)

            .DrawLine(Pens.Black, X5 + LINE1, Y5 + 84, X5 + LINE1 + LINE3 + 4, Y5 + 84)

            .DrawLine(Pens.Black, X5 + LINE1 + LINE5 + 18, Y5 + 84, X5 + LINE1 + LINE5 + LINE4 + 16, Y5 + 84)

            .DrawString("＝", FONTAP, Brushes.Black, X5 + LINE2, Y5 + 76)
            .DrawString(" －  ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3 + 8, Y5 + 76)
            .DrawString("2", FONTAP, Brushes.Black, X5 + LINE1 + LINE3 / 2, Y5 + 84, stringFormat01)
            .DrawString(PTEXT(45), FONTAP, Brushes.Black, X5 + LINE1 + LINE5 + LINE4 / 2 + 16, Y5 + 84, stringFormat01)
            .DrawString(PTEXT(46), FONTAP, Brushes.Black, X5 + LINE2, Y5 + 112)
            .DrawString(" Ｂ ", FONTAP, Brushes.Black, X5 + LINE2 + LINE6, Y5 + 104)
            LINE7 = .MeasureString(" Ｂ", FONTAP).Width
            LINE8 = .MeasureString(" ± ", FONTAP).Width
            .DrawLine(Pens.Black, X5 + LINE2 + LINE6, Y5 + 120, X5 + LINE2 + LINE6 + LINE7, Y5 + 120)
            .DrawString(" ＝ ± ", FONTAP, Brushes.Black, X5 + LINE2 + LINE6 + LINE7, Y5 + 112)
            .DrawString(" ６ ", FONTAP, Brushes.Black, X5 + LINE2 + LINE6, Y5 + 120)
            ' The B/6 fraction is placed after PTEXT(46), the "Ｂ/６" symbol and " ＝ ± ", and reuses
            ' LINE5 and LINE3 so it lines up under the earlier B term.
            .DrawString(PTEXT(43), FONTAP, Brushes.Black, X5 + LINE2 + LINE6 + LINE7 + LINE8 + LINE5 - LINE3 / 2 + 8, Y5 + 104, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE2 + LINE6 + LINE7 + LINE8 + LINE5 - LINE3 + 8, Y5 + 120, X5 + LINE2 + LINE6 + LINE7 + LINE8 + LINE5 + 10, Y5 + 120)
            .DrawString("6", FONTAP, Brushes.Black, X5 + LINE2 + LINE6 + LINE7 + LINE8 + LINE5 - LINE3 / 2 + 8, Y5 + 120, stringFormat01)

            If C(51) = 1 Then
                ' B/6 is computed from C(49) here rather than taken from PR. For example,
                ' C(49)=3.6 prints " ＝± 0.600 m ----- OK" when C(51)=1.
                PTEXT(47) = Format(C(49) / 6, " ＝± ###,##0.000 m ----- OK")
            Else
                PTEXT(47) = Format(C(49) / 6, " ＝± ###,##0.000 m ----- NG")
            End If

            .DrawString(PTEXT(47), FONTAP, Brushes.Black, X5 + LINE2 + LINE6 + LINE7 + LINE8 + LINE5 + 8, Y5 + 112)

            ' The legend for section b drops 8 pixels, twice section a's nudge, to clear the
            ' taller two-fraction layout above it.
            Y5 = Y5 + 8
            .DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 144)
            .DrawString("ｅ", FONTAP, Brushes.Black, X5 + 55, Y5 + 144, stringFormat02)
            .DrawString("：荷重の偏心距離（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 144)

            .DrawString("Ｂ", FONTAP, Brushes.Black, X5 + 55, Y5 + 164, stringFormat02)
            .DrawString("：基礎幅（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 164)
            .DrawString("Ｍ", FONTAP, Brushes.Black, X5 + 55, Y5 + 184, stringFormat02)
            .DrawString("：基礎前面を中心とするモーメント（" & BSE10 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 184)
            .DrawString("Ｖ", FONTAP, Brushes.Black, X5 + 55, Y5 + 204, stringFormat02)
            .DrawString("：基礎底面に作用する鉛直荷重（" & BSE1 & "）", FONTAP, Brushes.Black, X5 + 58, Y5 + 204)

        End With

    End Sub
End Class
