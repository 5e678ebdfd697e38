' Prints one page of the wall self-weight calculation per 1 m of width through the PrintPage event
' of PrintDocument5, drawing onto the page Graphics with form-level fonts, counters, text buffers
' and result arrays. The handler first advances the page counter and calls the frame, grid, date,
' page-number and footer routines, then writes three numbered parts: wall volume by the shoelace
' polygon formula, wall weight, and centroid position. A running vertical cursor Y5 and a table
' anchor J position each block, so a taller block pushes everything below it down. D(0) selects
' among three variants of labels, shape figure and formulas: D(0)=2 uses primed corners and an
' effective width L, and D(0)=1 subtracts two extra volumes in the weight formula.
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    Private Sub PrintDocument5_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument5.PrintPage

        ' PNO is advanced before any of the page subroutines below are called, so every page this
        ' handler prints adds one to the running count.
        PNO = PNO + 1


        Call PrintArea(e.Graphics)   '罫線印刷サブルーチンコール
        Call GridLine(e.Graphics)    '方眼紙印刷サブルーチンコール
        Call PageDate(e.Graphics)    '日付プリントサブルーチンコール
        Call PageNumber(e.Graphics)  '頁番号印刷サブルーチンコール
        Call PageFooter(e.Graphics)  '頁数印刷サブルーチンコール
        With e.Graphics
            ' Str gives positive numbers a leading space, so the value printed near the
            ' bottom-left edge at y=1100 starts one blank in.
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)    '文字列印刷

            ' X5 is the left indent shared by every formula line, Y5 is the running top of the
            ' current block, and all later positions are offsets from these two.
            X5 = 188
            Y5 = 100
            X6 = 260
            .DrawString("　　2.　壁体自重の計算(単位幅1ｍ当り)", FONTAP, Brushes.Black, 116, Y5)
            If D(0) = 2 Then
                .DrawString("　　 (1)　壁体全体（A'B'C'D'）体積", FONTAP, Brushes.Black, 116, Y5 + 32)
            Else
                .DrawString("　　 (1)　壁体全体（ABCD）体積", FONTAP, Brushes.Black, 116, Y5 + 32)
            End If
            Dim doublesize_1 As SizeF
            doublesize_1 = .MeasureString("Ｖ ", FONTAP)
            ' LINE1 holds the width of "Ｖ " so the equals sign and the value lines below it line
            ' up one symbol width to the right of X5.
            LINE1 = doublesize_1.Width
            .DrawString("Ｖ ", FONTAP, Brushes.Black, X5, Y5 + 64)
            .DrawString("＝ 1/2×Σ(Xi+1・Yi－Xi・Yi+1)×Ｌ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 64)
            ' With D(0)=2 the volume is area times the effective width C(40); in the other cases
            ' the depth is fixed at 1.000 m and the volume equals the area C(14).
            If D(0) = 2 Then
                PTEXT(31) = "＝　" & PR(314) & " × " & PR(340) & " m"
                PTEXT(32) = "＝　" & Format(C(14) * C(40), "###,##0.000 m")
            Else
                PTEXT(31) = "＝　" & PR(314) & " × 1.000 m"
                PTEXT(32) = "＝　" & Format(C(14), "###,##0.000 m")
            End If
            ' LINE2 is the measured width of the result line, so the small "3" drawn next falls
            ' right after it as a cubic-metre superscript, 2 units to the left and 2 units higher.
            doublesize_1 = .MeasureString(PTEXT(32), FONTAP)
            LINE2 = doublesize_1.Width
            .DrawString(PTEXT(31), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 84)
            .DrawString(PTEXT(32), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 104)
            .DrawString("3", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 - 2, Y5 + 102)
            ' Only D(0)=2 prints the effective-width derivation, e.g. D(160)=1.0 and D(141)=0.1
            ' give (1.0−0.1)/1.0 = 0.900; Y5 then moves down 64 so the legend below clears these
            ' three extra lines.
            If D(0) = 2 Then
                doublesize_1 = .MeasureString("＊ 枠の有効幅：Ｌ", FONTAP)
                LINE1 = doublesize_1.Width
                .DrawString("＊ 枠の有効幅：Ｌ", FONTAP, Brushes.Black, X5, Y5 + 128)
                .DrawString("＝（枠の幅－立成木径）／枠の幅 ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 128)
                DAT1 = "＝（ " & PR(163) & " － " & PR(144) & " ）／ " & PR(163)
                DAT2 = "＝　" & Format((D(160) - D(141)) / D(160), "###,##0.000 m")
                .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 148)
                .DrawString(DAT2, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 168)
                Y5 = Y5 + 64
            Else
                ' Adds nothing, which leaves the legend directly under the volume result when
                ' there is no effective-width block.
                Y5 = Y5 + 0
            End If
            ' The legend rows are 20 units apart; each symbol is placed at X5+55 with
            ' stringFormat02 and its description starts at X5+58.
            .DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 132)
            .DrawString("Ｖ", FONTAP, Brushes.Black, X5 + 55, Y5 + 132, stringFormat02)
            If D(0) = 2 Then
                ' The two spaces after "m" leave room for the "3" drawn next at the measured width
                ' of the text up to "m", which produces a superscript without a second string
                ' layout.
                .DrawString("：壁体全体（A'B'C'D'）体積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 132)
                doublesize_1 = .MeasureString("：壁体全体（A'B'C'D'）体積（m", FONTAP)
                LINE2 = doublesize_1.Width
                .DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE2 - 2, Y5 + 128)
                .DrawString("Ｌ", FONTAP, Brushes.Black, X5 + 55, Y5 + 192, stringFormat02)
                .DrawString("：枠の有効幅（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 192)
            Else
                .DrawString("：壁体全体（ABCD）体積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 132)
                doublesize_1 = .MeasureString("：壁体全体（ABCD）体積（m", FONTAP)
                LINE2 = doublesize_1.Width
                .DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE2 - 2, Y5 + 128)
                .DrawString("Ｌ", FONTAP, Brushes.Black, X5 + 55, Y5 + 192, stringFormat02)
                .DrawString("：奥行き幅（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 192)
            End If
            .DrawString("Ｘi", FONTAP, Brushes.Black, X5 + 55, Y5 + 152, stringFormat02)
            .DrawString("：各点のＸ座標（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 152)
            .DrawString("Ｙi", FONTAP, Brushes.Black, X5 + 55, Y5 + 172, stringFormat02)
            .DrawString("：各点のＹ座標（ｍ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 172)
            ' Each branch sets PLANX1, PLANY1, PLANSIZEX and PLANSIZEY immediately before calling
            ' its drawing routines, and sets J to the top of the space below the figure where the
            ' coordinate table goes.
            If D(0) = 2 Then
                ' The primed rectangle is inset from X(1) and X(2) by D(141) plus half of D(135),
                ' e.g. X(1)=0, D(141)=0.1, D(135)=0.2 gives A1=0.2; A3 and A4 are its top and
                ' bottom Y.
                A1 = X(1) + (D(141) + (D(135) / 2))
                A2 = X(2) - (D(141) + (D(135) / 2))
                A3 = Y(1)
                A4 = Y(1) - ((D(142) - (D(158) + D(138) + (D(135) / 2))))
                PLANX1 = 200
                PLANY1 = Y5 + 240
                PLANSIZEX = 190
                PLANSIZEY = 180
                Call KIWAKUTUME(e.Graphics)   '形状作図サブルーチンコール
                J = Y5 + 370
            ElseIf D(0) = 1 Then
                PLANX1 = 200
                PLANY1 = Y5 + 260
                PLANSIZEX = 220
                PLANSIZEY = 220
                Call DOATU(e.Graphics)      '形状作図サブルーチンコール
                Call ZAHYOU(e.Graphics)     '座標作図サブルーチンコール
                J = Y5 + 380
            Else
                PLANX1 = 260
                PLANY1 = Y5 + 240
                PLANSIZEX = 180
                PLANSIZEY = 180
                Call DOATU(e.Graphics)      '形状作図サブルーチンコール
                Call ZAHYOU(e.Graphics)   '座標作図サブルーチンコール
                J = Y5 + 380
            End If
            ' The table has six horizontal rules, from J3 to J3+100 in steps of 20, which gives
            ' one header row and four corner rows.
            J2 = 5
            J3 = J + 65
            For I = 0 To J2   '罫印刷
                J4 = J3 + I * 20
                .DrawLine(Pens.Black, 244, J4, 484, J4)
            Next I
            ' The vertical rules reuse J4 as it stands after the loop, J3+100, so they stop at the
            ' last horizontal rule; changing J2 changes both.
            .DrawLine(Pens.Black, 244, J3, 244, J4)
            .DrawLine(Pens.Black, 292, J3, 292, J4)
            .DrawLine(Pens.Black, 388, J3, 388, J4)
            .DrawLine(Pens.Black, 484, J3, 484, J4)
            ' Header and row text start 3 units below each rule (J+68 against J3=J+65), so each
            ' string sits inside its 20-unit cell.
            .DrawString("形状の座標(m)", FONTAP, Brushes.Black, 364, J + 48, stringFormat01)
            .DrawString("点名", FONTAP, Brushes.Black, 268, J + 68, stringFormat01)
            .DrawString("Ｘ座標(m)", FONTAP, Brushes.Black, 340, J + 68, stringFormat01)
            .DrawString("Ｙ座標(m)", FONTAP, Brushes.Black, 436, J + 68, stringFormat01)
            J5 = J + 88
            ' The corner table pairs A' with (A1,A3), B' with (A1,A4), C' with (A2,A4) and D' with
            ' (A2,A3), so the rows go around the rectangle in order.
            If D(0) = 2 Then
                A1 = X(1) + (D(141) + (D(135) / 2))
                A2 = X(2) - (D(141) + (D(135) / 2))
                A3 = Y(1)
                A4 = Y(1) - ((D(142) - (D(158) + D(138) + (D(135) / 1))))
                .DrawString("A'", FONTAP, Brushes.Black, 276, J5, stringFormat02)
                ' Values are drawn with stringFormat02 at 384 and 480, which is 4 units inside the
                ' right rules of the X and Y columns.
                .DrawString(Format(A1, "###,##0.000"), FONTAP, Brushes.Black, 384, J5, stringFormat02)
                .DrawString(Format(A3, "###,##0.000"), FONTAP, Brushes.Black, 480, J5, stringFormat02)
                .DrawString("B'", FONTAP, Brushes.Black, 276, J5 + 20, stringFormat02)
                .DrawString(Format(A1, "###,##0.000"), FONTAP, Brushes.Black, 384, J5 + 20, stringFormat02)
                .DrawString(Format(A4, "###,##0.000"), FONTAP, Brushes.Black, 480, J5 + 20, stringFormat02)
                .DrawString("C'", FONTAP, Brushes.Black, 276, J5 + 40, stringFormat02)
                .DrawString(Format(A2, "###,##0.000"), FONTAP, Brushes.Black, 384, J5 + 40, stringFormat02)
                .DrawString(Format(A4, "###,##0.000"), FONTAP, Brushes.Black, 480, J5 + 40, stringFormat02)
                .DrawString("D'", FONTAP, Brushes.Black, 276, J5 + 60, stringFormat02)
                .DrawString(Format(A2, "###,##0.000"), FONTAP, Brushes.Black, 384, J5 + 60, stringFormat02)
                .DrawString(Format(A3, "###,##0.000"), FONTAP, Brushes.Black, 480, J5 + 60, stringFormat02)
            Else
                ' In the non-primed case the corner coordinates come ready-formatted from
                ' PR(600)–PR(607); note that A takes the 602/603 pair and B the 600/601 pair.
                .DrawString("A", FONTAP, Brushes.Black, 276, J5, stringFormat02)
                .DrawString(PR(602), FONTAP, Brushes.Black, 384, J5, stringFormat02)
                .DrawString(PR(603), FONTAP, Brushes.Black, 480, J5, stringFormat02)
                .DrawString("B", FONTAP, Brushes.Black, 276, J5 + 20, stringFormat02)
                .DrawString(PR(600), FONTAP, Brushes.Black, 384, J5 + 20, stringFormat02)
                .DrawString(PR(601), FONTAP, Brushes.Black, 480, J5 + 20, stringFormat02)
                .DrawString("C", FONTAP, Brushes.Black, 276, J5 + 40, stringFormat02)
                .DrawString(PR(606), FONTAP, Brushes.Black, 384, J5 + 40, stringFormat02)
                .DrawString(PR(607), FONTAP, Brushes.Black, 480, J5 + 40, stringFormat02)
                .DrawString("D", FONTAP, Brushes.Black, 276, J5 + 60, stringFormat02)
                .DrawString(PR(604), FONTAP, Brushes.Black, 384, J5 + 60, stringFormat02)
                .DrawString(PR(605), FONTAP, Brushes.Black, 480, J5 + 60, stringFormat02)
            End If
            ' The weight section starts 70 units below the first table row, which clears the three
            ' corner rows that follow it.
            Y5 = J5 + 70
            ' For D(0)=1 the weight is (V − (V1+V2)) × γ1, shown with PR(314), PR(325), PR(327)
            ' and PR(115), and the result PR(329) is printed with the unit text in BSE2.
            If D(0) = 1 Then
                .DrawString("　　 (2)　控木・横木控除後の壁体（ABCD）重量", FONTAP, Brushes.Black, 116, Y5 + 32)
                doublesize_1 = .MeasureString("Ｗ ", FONTAP)
                LINE1 = doublesize_1.Width
                .DrawString("Ｗ ", FONTAP, Brushes.Black, X5, Y5 + 64)
                .DrawString("＝ ｛Ｖ－（V1＋V2）｝×γ1", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 64)
                PTEXT(33) = "＝ ｛ " & PR(314) & " －（ " & PR(325) & " ＋ " & PR(327) & " ）｝× " & PR(115)
                PTEXT(34) = "＝ " & PR(329) & BSE2
                doublesize_1 = .MeasureString(PTEXT(34), FONTAP)
                LINE2 = doublesize_1.Width
                .DrawString(PTEXT(33), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 84)
                .DrawString(PTEXT(34), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 104)
                .DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 136)
                .DrawString("Ｗ", FONTAP, Brushes.Black, X5 + 55, Y5 + 136, stringFormat02)
                .DrawString("：控木・横木控除後の壁体（ABCD）重量(" & BSE2 & ")", FONTAP, Brushes.Black, X5 + 58, Y5 + 136)
                .DrawString("Ｖ", FONTAP, Brushes.Black, X5 + 55, Y5 + 156, stringFormat02)
                .DrawString("：壁体全体（ABCD）体積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 156)
                doublesize_1 = .MeasureString("：壁体全体（ABCD）体積（m", FONTAP)
                LINE1 = doublesize_1.Width
                .DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 154)
                .DrawString("V1", FONTAP, Brushes.Black, X5 + 55, Y5 + 176, stringFormat02)
                .DrawString("：控木の体積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 176)
                doublesize_1 = .MeasureString("：控木の体積（m", FONTAP)
                LINE1 = doublesize_1.Width
                .DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 174)
                .DrawString("V2", FONTAP, Brushes.Black, X5 + 55, Y5 + 196, stringFormat02)
                .DrawString("：横木の体積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 196)
                doublesize_1 = .MeasureString("：横木の体積（m", FONTAP)
                LINE1 = doublesize_1.Width
                .DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 194)
                .DrawString("γ1", FONTAP, Brushes.Black, X5 + 55, Y5 + 216, stringFormat02)
                ' The unit string BSE2 is measured together with the label so that the superscript
                ' "3" lands in the blank left before the closing parenthesis, whatever length BSE2
                ' has.
                .DrawString("：壁体土の単位体積重量(" & BSE2 & "  )", FONTAP, Brushes.Black, X5 + 58, Y5 + 216)
                doublesize_1 = .MeasureString("：壁体土の単位体積重量(" & BSE2, FONTAP)
                LINE1 = doublesize_1.Width
                .DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 214)
                ' This branch has four legend rows after W, so it advances 248 instead of the 208
                ' used by the two-row branch below, and section (3) starts right after whichever
                ' block was printed.
                Y5 = Y5 + 248
            Else
                If D(0) = 2 Then
                    .DrawString("　　 (2)　壁体（A'B'C'D'）重量", FONTAP, Brushes.Black, 116, Y5 + 32)
                Else
                    .DrawString("　　 (2)　壁体（ABCD）重量", FONTAP, Brushes.Black, 116, Y5 + 32)
                End If
                doublesize_1 = .MeasureString("Ｗ ", FONTAP)
                LINE1 = doublesize_1.Width
                .DrawString("Ｗ ", FONTAP, Brushes.Black, X5, Y5 + 64)
                .DrawString("＝ Ｖ×γ1", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 64)
                ' For D(0)=2 the volume factor is recomputed from C(14)*C(40), the same product
                ' printed as the volume in section (1), and it is multiplied by the unit-weight
                ' text in PTEXT(13).
                If D(0) = 2 Then
                    PTEXT(33) = "＝ " & Format(C(14) * C(40), "###,##0.000") & "× " & PTEXT(13)    '2013.09.25 Format追加
                Else
                    PTEXT(33) = "＝ " & PR(314) & "× " & PTEXT(13)
                End If
                ' Both of these branches print the weight from PR(315); only the D(0)=1 branch
                ' uses PR(329).
                PTEXT(34) = "＝ " & PR(315) & BSE2
                doublesize_1 = .MeasureString(PTEXT(34), FONTAP)
                LINE2 = doublesize_1.Width
                .DrawString(PTEXT(33), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 84)
                .DrawString(PTEXT(34), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 104)
                .DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 136)
                .DrawString("Ｗ", FONTAP, Brushes.Black, X5 + 55, Y5 + 136, stringFormat02)
                If D(0) = 2 Then
                    .DrawString("：壁体（A'B'C'D'）重量(" & BSE2 & ")", FONTAP, Brushes.Black, X5 + 58, Y5 + 136)
                    .DrawString("Ｖ", FONTAP, Brushes.Black, X5 + 55, Y5 + 156, stringFormat02)
                    .DrawString("：壁体全体（A'B'C'D'）体積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 156)
                    doublesize_1 = .MeasureString("：壁体全体（A'B'C'D'）体積（m", FONTAP)
                    LINE1 = doublesize_1.Width
                    .DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 154)
                Else
                    .DrawString("：壁体（ABCD）重量(" & BSE2 & ")", FONTAP, Brushes.Black, X5 + 58, Y5 + 136)
                    .DrawString("Ｖ", FONTAP, Brushes.Black, X5 + 55, Y5 + 156, stringFormat02)
                    .DrawString("：壁体全体（ABCD）体積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 156)
                    doublesize_1 = .MeasureString("：壁体全体（ABCD）体積（m", FONTAP)
                    LINE1 = doublesize_1.Width
                    .DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 154)
                End If
                .DrawString("γ1", FONTAP, Brushes.Black, X5 + 55, Y5 + 176, stringFormat02)
                .DrawString("：壁体土の単位体積重量(" & BSE2 & "  )", FONTAP, Brushes.Black, X5 + 58, Y5 + 176)
                doublesize_1 = .MeasureString("：壁体土の単位体積重量(" & BSE2, FONTAP)
                LINE1 = doublesize_1.Width
                .DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 174)
                Y5 = Y5 + 208
            End If
            If D(0) = 2 Then
                .DrawString("　　 (3)　壁体（A'B'C'D'）の図心位置", FONTAP, Brushes.Black, 116, Y5)
            Else
                .DrawString("　　 (3)　壁体（ABCD）の図心位置", FONTAP, Brushes.Black, 116, Y5)
            End If
            ' Gx is computed while printing as area C(14) times C(16), e.g. C(14)=2.5 and
            ' C(16)=1.2 give 3.000, and the line then shows the division by PR(314) and the result
            ' PR(316).
            PTEXT(33) = "Ｘ ＝ Ｇx／Ａ ＝ " & Format(C(14) * C(16), "###,##0.000") & " ／ " & PR(314) & " ＝ " & PR(316) & " ｍ "
            .DrawString(PTEXT(33), FONTAP, Brushes.Black, X5, Y5 + 32)
            PTEXT(33) = "Ｙ ＝ Ｇy／Ａ ＝ " & Format(C(14) * C(17), "###,##0.000") & " ／ " & PR(314) & " ＝ " & PR(317) & " ｍ "
            .DrawString(PTEXT(33), FONTAP, Brushes.Black, X5, Y5 + 56)
            ' Moving the cursor up 8 tightens the gap between the two centroid lines and the
            ' legend that follows; the legend offsets below assume this shift.
            Y5 = Y5 - 8
            .DrawString("ここに、", FONTAP, Brushes.Black, X5 - 16, Y5 + 96)
            .DrawString("Ｘ", FONTAP, Brushes.Black, X5 + 55, Y5 + 96, stringFormat02)
            If D(0) = 2 Then
                .DrawString("：壁体（A'B'C'D'）図心Ｘ座標(ｍ)", FONTAP, Brushes.Black, X5 + 58, Y5 + 96)
                .DrawString("Ｙ", FONTAP, Brushes.Black, X5 + 55, Y5 + 116, stringFormat02)
                .DrawString("：壁体（A'B'C'D'）図心Ｙ座標(ｍ)", FONTAP, Brushes.Black, X5 + 58, Y5 + 116)
                .DrawString("Ｇx", FONTAP, Brushes.Black, X5 + 55, Y5 + 136, stringFormat02)
                ' First moments take a superscript "3" and the area legend a superscript "2", each
                ' placed by measuring its label up to "m".
                .DrawString("：壁体（A'B'C'D'）断面１次モーメント(m  )", FONTAP, Brushes.Black, X5 + 58, Y5 + 136)
                doublesize_1 = .MeasureString("：壁体（A'B'C'D'）断面１次モーメント(m", FONTAP)
                LINE1 = doublesize_1.Width
                .DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 134)
                .DrawString("Ｇy", FONTAP, Brushes.Black, X5 + 55, Y5 + 156, stringFormat02)
                .DrawString("：壁体（A'B'C'D'）断面１次モーメント(m  )", FONTAP, Brushes.Black, X5 + 58, Y5 + 156)
                doublesize_1 = .MeasureString("：壁体（A'B'C'D'）断面１次モーメント(m", FONTAP)
                LINE1 = doublesize_1.Width
                .DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 154)
                .DrawString("Ａ", FONTAP, Brushes.Black, X5 + 55, Y5 + 176, stringFormat02)
                .DrawString("：壁体全体（A'B'C'D'）面積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 176)
                doublesize_1 = .MeasureString("：壁体全体（A'B'C'D'）面積（m", FONTAP)
                LINE1 = doublesize_1.Width
                .DrawString("2", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 174)
            Else
                .DrawString("：壁体（ABCD）図心Ｘ座標(ｍ)", FONTAP, Brushes.Black, X5 + 58, Y5 + 96)
                .DrawString("Ｙ", FONTAP, Brushes.Black, X5 + 55, Y5 + 116, stringFormat02)
                .DrawString("：壁体（ABCD）図心Ｙ座標(ｍ)", FONTAP, Brushes.Black, X5 + 58, Y5 + 116)
                .DrawString("Ｇx", FONTAP, Brushes.Black, X5 + 55, Y5 + 136, stringFormat02)
                .DrawString("：壁体（ABCD）断面１次モーメント(m  )", FONTAP, Brushes.Black, X5 + 58, Y5 + 136)
                doublesize_1 = .MeasureString("：壁体（ABCD）断面１次モーメント(m", FONTAP)
                LINE1 = doublesize_1.Width
                .DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 134)
                .DrawString("Ｇy", FONTAP, Brushes.Black, X5 + 55, Y5 + 156, stringFormat02)
                .DrawString("：壁体（ABCD）断面１次モーメント(m  )", FONTAP, Brushes.Black, X5 + 58, Y5 + 156)
                doublesize_1 = .MeasureString("：壁体（ABCD）断面１次モーメント(m", FONTAP)
                LINE1 = doublesize_1.Width
                .DrawString("3", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 154)
                .DrawString("Ａ", FONTAP, Brushes.Black, X5 + 55, Y5 + 176, stringFormat02)
                .DrawString("：壁体全体（ABCD）面積（m  ）", FONTAP, Brushes.Black, X5 + 58, Y5 + 176)
                doublesize_1 = .MeasureString("：壁体全体（ABCD）面積（m", FONTAP)
                LINE1 = doublesize_1.Width
                .DrawString("2", FONTMP, Brushes.Black, X5 + 55 + LINE1, Y5 + 174)
            End If
        End With
    End Sub

End Class
