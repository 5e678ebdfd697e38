' Prints the basic-conditions page of the report: a diagram drawn by VIEW1 with its caption, then
' a four-column table (item, symbol, unit, value) of the design inputs for the structure type held
' in D(0). The PrintPage handler lays out the page frame through PrintArea, GridLine, PageDate,
' PageNumber and PageFooter, then draws a table grid sized for that type's row count and fills
' each row from fixed labels plus the strings already stored in PR. Position is carried in
' variables not declared in this method: J marks the top of the current block, J1 the table
' bottom, VIEWX the column edges, and Y5 and Y2 the row origin and row height. Type 1 fills 13
' item rows, and types 2 and 3 fill 18 each.
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    '    *************************************************************
    '    *　報告書印刷プリントデザイン（地盤基礎模式図）　　Sub処理　*
    '    *************************************************************

    Private Sub PrintDocument23_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument23.PrintPage
        ' PNO counts printed pages and is raised once per PrintPage event, before PageNumber draws
        ' it. HasMorePages is never set here, so the print job ends after this page.
        PNO = PNO + 1
        ' PrintArea is called before GridLine; their own comments say the first sets the rule
        ' positions and the second draws the rules. Date, page number and footer follow.
        Call PrintArea(e.Graphics)      '罫線位置設定
        Call GridLine(e.Graphics)       '罫線書き込み
        Call PageDate(e.Graphics)       '作成年月日書き込み
        Call PageNumber(e.Graphics)     'ページ番号書き込み
        Call PageFooter(e.Graphics)     'フッター書き込み
        'タイトル書込み
        With e.Graphics
            ' The same five frame calls run again inside the With block, so each is invoked twice
            ' per page, and both PageNumber calls see the PNO value already raised above.
            Call PrintArea(e.Graphics)      '罫線位置設定
            Call GridLine(e.Graphics)       '罫線書き込み
            Call PageDate(e.Graphics)       '作成年月日書き込み
            Call PageNumber(e.Graphics)     'ページ番号書き込み
            Call PageFooter(e.Graphics)     'フッター書き込み
            ' Str reserves a leading space for positive numbers, so BPNON prints with one blank
            ' before its digits, at the fixed point (20, 1100) in FONTAP.
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100) '編集仮ページNo.書き込み
            '----- 基本条件 ---------------------------------
            J = 110
            Call VIEW1(e.Graphics)                                                               '図形座標軸描画
            .DrawString("図－2.1.1　模　式　図", FONTAP, Brushes.Black, 380, J + 216, stringFormat01)
            ' J moves down 264, from 110 to 374, and becomes the top rule of the table.
            J = J + 264
            ' J1 is the table's bottom rule. Type 1 adds 336 = 14 rows of 24 (the header plus 13
            ' items), giving 710. Types 2 and 3, and any other D(0), add 456 = 19 rows (the header
            ' plus 18 items), giving 830.
            If D(0) = 1 Then
                J1 = J + 336
            ElseIf D(0) = 2 Then
                J1 = J + 456
            Else
                J1 = J + 456
            End If
            ' Column edges are item label 132–460, symbol 460–508, unit 508–572 and value 572–700.
            ' The grid and text below use only VIEWX(1) and VIEWX(3) to VIEWX(6).
            VIEWX(1) = 132
            VIEWX(2) = 196
            VIEWX(3) = 460
            VIEWX(4) = 508
            VIEWX(5) = 572
            VIEWX(6) = 700
            ' Horizontal rules are drawn every 24 units, both ends included, so the span from 374
            ' to 710 gets 15 rules and the span from 374 to 830 gets 20.
            For I = J To J1 Step 24
                .DrawLine(Pens.Black, VIEWX(1), I, VIEWX(6), I)
            Next
            ' Vertical rules are drawn at the left edge and at VIEWX(3) to VIEWX(6). None is drawn
            ' at VIEWX(2), so the item label cell runs unbroken from 132 to 460.
            .DrawLine(Pens.Black, VIEWX(1), J, VIEWX(1), J1)
            For I = 3 To 6
                .DrawLine(Pens.Black, VIEWX(I), J, VIEWX(I), J1)
            Next
            ' Y5 is the header text position, 4 below the top rule. Y2 = 24 matches the rule
            ' spacing in the loop above, and text stays inside its cells only while both use the
            ' same 24.
            Y5 = J + 4
            Y2 = 24
            '====== 表  題 =================================
            .DrawString("項　　　　　　　　 目", FONTAP, Brushes.Black, (VIEWX(1) + VIEWX(3)) / 2, Y5, stringFormat01)
            .DrawString("記号", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5, stringFormat01)
            .DrawString("単位", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5, stringFormat01)
            .DrawString("数　 　 値", FONTAP, Brushes.Black, (VIEWX(5) + VIEWX(6)) / 2, Y5, stringFormat01)
            ' Y5 is rebased ten rows up so that a data row is written as Y5 + Y2 * n with n
            ' starting at 11. With J = 374, Y5 = 138, and row 11 lands at 138 + 264 = 402, which
            ' is J + 28, the first cell below the header.
            Y5 = J + 4 - Y2 * 10
            ' Values 1, 2 and 3 select a row set. Any other D(0) still gets the 19-row grid from
            ' the Else branch above, but no items are written into it.
            Select Case D(0)
                Case 1
                    '=== 1. のり面積 = ========================================================================
                    .DrawString("のり長", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 11)
                    .DrawString("ｈ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 11, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 11, stringFormat01)
                    ' Values are drawn straight from the PR strings with no formatting here, so
                    ' digits and rounding must already be set in PR before printing.
                    .DrawString(PR(113), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 11, stringFormat02)
                    .DrawString("のり勾配", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 12)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 12, stringFormat01)
                    ' The slope is printed as the ratio "1：" followed by PR(114). The full-width
                    ' colon is part of the literal, and PR(114) supplies only the second term.
                    .DrawString("1：" + PR(114), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 12, stringFormat02)
                    .DrawString("壁体土の単位体積重量", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 13)
                    .DrawString("γ1", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 13, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 13, stringFormat01)
                    ' LINE1 is half the measured width of BSE2 less 4, converted by CInt. Added to
                    ' the unit column midpoint, it places the exponent toward the end of the BSE2
                    ' text. For example, a BSE2 width of 40 gives LINE1 = 16 and an exponent at
                    ' 540 + 16 = 556.
                    LINE1 = CInt(.MeasureString(BSE2, FONTAP).Width / 2 - 4)
                    ' The exponent digit is drawn in the smaller FONTMP, 4 units above the row.
                    ' Rows that reuse BSE2 differ only in this digit: 3 for the unit-weight rows
                    ' and 2 for the other BSE2 rows.
                    .DrawString("3", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 13 - 4)
                    .DrawString(PR(115), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 13, stringFormat02)
                    .DrawString("背面土の単位体積重量", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 14)
                    .DrawString("γ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 14, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 14, stringFormat01)
                    .DrawString("3", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 14 - 4)
                    .DrawString(PR(116), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 14, stringFormat02)
                    .DrawString("背面土の内部摩擦角", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 15)
                    .DrawString("φ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 15, stringFormat01)
                    .DrawString("度", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 15, stringFormat01)
                    .DrawString(PR(117), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 15, stringFormat02)
                    .DrawString("背面土の粘着力", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 16)
                    .DrawString("Ｃ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 16, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 16, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 16 - 4)
                    .DrawString(PR(118), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 16, stringFormat02)
                    .DrawString("背面盛土傾斜角", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 17)
                    .DrawString("β", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 17, stringFormat01)
                    .DrawString("度", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 17, stringFormat01)
                    .DrawString(PR(119), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 17, stringFormat02)
                    .DrawString("背面盛土の法尻位置", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 18)
                    .DrawString("Ｗ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 18, stringFormat01)
                    .DrawString("m", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 18, stringFormat01)
                    ' Rows do not follow PR index order: W reads PR(122), δ PR(120), q PR(123) and
                    ' Qa PR(121). When moving or adding a row, check its index instead of assuming
                    ' the next number.
                    .DrawString(PR(122), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 18, stringFormat02)
                    .DrawString("背面土と壁体丸太面との摩擦角", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 19)
                    .DrawString("δ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 19, stringFormat01)
                    .DrawString("度", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 19, stringFormat01)
                    .DrawString(PR(120), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 19, stringFormat02)
                    .DrawString("地表面載荷荷重", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 20)
                    .DrawString("ｑ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 20, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 20, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 20 - 4)
                    .DrawString(PR(123), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 20, stringFormat02)
                    .DrawString("基礎地盤と底面の摩擦係数", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 21)
                    ' The friction coefficient row writes no unit text, so its unit cell stays
                    ' blank.
                    .DrawString("f", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 21, stringFormat01)
                    .DrawString(PR(124), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 21, stringFormat02)
                    .DrawString("基礎地盤の粘着力", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 22)
                    .DrawString("Ｃφ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 22, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 22, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 22 - 4)
                    .DrawString(PR(125), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 22, stringFormat02)
                    .DrawString("基礎地盤の地耐力（常時）", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 23)
                    .DrawString("Ｑa", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 23, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 23, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 23 - 4)
                    ' Row 23 is drawn at 138 + 552 = 690 for J = 374, inside the last row, which
                    ' ends at J1 = 710. A fourteenth item would fall below the grid unless the 336
                    ' height were raised.
                    .DrawString(PR(121), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 23, stringFormat02)
                Case 2
                    '=== 2. 土留木積 = ========================================================================
                    .DrawString("枠の高さ", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 11)
                    .DrawString("Ｈ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 11, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 11, stringFormat01)
                    .DrawString(PR(145), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 11, stringFormat02)
                    .DrawString("枠の奥行き", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 12)
                    .DrawString("Ｌ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 12, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 12, stringFormat01)
                    .DrawString(PR(146), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 12, stringFormat02)
                    .DrawString("枠の幅", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 13)
                    .DrawString("Ｂ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 13, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 13, stringFormat01)
                    ' B reads PR(163) and h reads PR(161), out of sequence with the
                    ' PR(145)–PR(148) used around them.
                    .DrawString(PR(163), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 13, stringFormat02)
                    .DrawString("下部貫木の下端よりの位置（底面よりの高さ）", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 14)
                    .DrawString("ｈ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 14, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 14, stringFormat01)
                    .DrawString(PR(161), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 14, stringFormat02)
                    .DrawString("背面土の単位体積重量", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 15)
                    .DrawString("γ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 15, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 15, stringFormat01)
                    ' LINE1 is measured again inside each case, so an exponent offset never
                    ' depends on which branch ran before. The measurement comes from the first
                    ' BSE2 row of each case.
                    LINE1 = CInt(.MeasureString(BSE2, FONTAP).Width / 2 - 4)
                    .DrawString("3", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 15 - 4)
                    .DrawString(PR(147), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 15, stringFormat02)
                    .DrawString("背面土の内部摩擦角", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 16)
                    .DrawString("φ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 16, stringFormat01)
                    .DrawString("度", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 16, stringFormat01)
                    .DrawString(PR(148), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 16, stringFormat02)
                    .DrawString("背面土の粘着力", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 17)
                    .DrawString("Ｃ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 17, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 17, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 17 - 4)
                    .DrawString(PR(149), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 17, stringFormat02)
                    .DrawString("背面盛土傾斜角", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 18)
                    .DrawString("β", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 18, stringFormat01)
                    .DrawString("度", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 18, stringFormat01)
                    .DrawString(PR(150), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 18, stringFormat02)
                    .DrawString("背面盛土の法尻位置", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 19)
                    .DrawString("Ｗ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 19, stringFormat01)
                    .DrawString("m", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 19, stringFormat01)
                    .DrawString(PR(155), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 19, stringFormat02)
                    .DrawString("背面土と壁体丸太面との摩擦角", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 20)
                    .DrawString("δ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 20, stringFormat01)
                    .DrawString("度", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 20, stringFormat01)
                    .DrawString(PR(151), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 20, stringFormat02)
                    .DrawString("地表面載荷荷重", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 21)
                    .DrawString("ｑ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 21, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 21, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 21 - 4)
                    .DrawString(PR(156), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 21, stringFormat02)
                    .DrawString("中詰土の単位体積重量", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 22)
                    .DrawString("γ1", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 22, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 22, stringFormat01)
                    .DrawString("3", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 22 - 4)
                    .DrawString(PR(152), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 22, stringFormat02)
                    .DrawString("中詰土の内部摩擦角", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 23)
                    .DrawString("φ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 23, stringFormat01)
                    .DrawString("度", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 23, stringFormat01)
                    .DrawString(PR(153), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 23, stringFormat02)
                    ' Ks has no unit text, like f, so its unit cell is left empty.
                    .DrawString("中詰土静止土圧係数", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 24)
                    .DrawString("Ks", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 24, stringFormat01)
                    .DrawString(PR(162), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 24, stringFormat02)
                    .DrawString("基礎地盤と底面の摩擦係数", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 25)
                    .DrawString("f", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 25, stringFormat01)
                    .DrawString(PR(157), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 25, stringFormat02)
                    .DrawString("基礎地盤の粘着力", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 26)
                    .DrawString("Ｃφ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 26, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 26, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 26 - 4)
                    .DrawString(PR(164), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 26, stringFormat02)
                    .DrawString("基礎地盤の地耐力（常時）", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 27)
                    .DrawString("Qa", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 27, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 27, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 27 - 4)
                    .DrawString(PR(154), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 27, stringFormat02)
                    ' Row 28 is drawn at 138 + 672 = 810 for J = 374, inside the last row, which
                    ' ends at J1 = 830.
                    .DrawString("立成木断面計算支間長", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 28)
                    .DrawString("Ls", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 28, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 28, stringFormat01)
                    .DrawString(PR(158), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 28, stringFormat02)
                ' Type 3 reads from PR(186) to PR(205), in sequence up to row 18 and out of order
                ' from row 19 onward. It uses the same 18-row layout as type 2.
                Case 3
                    '=== 3. 擁壁工 = ========================================================================
                    .DrawString("擁壁の高さ", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 11)
                    .DrawString("Ｈ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 11, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 11, stringFormat01)
                    .DrawString(PR(186), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 11, stringFormat02)
                    .DrawString("擁壁の堤底幅", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 12)
                    .DrawString("Ｂ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 12, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 12, stringFormat01)
                    .DrawString(PR(187), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 12, stringFormat02)
                    .DrawString("擁壁の天端幅", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 13)
                    .DrawString("Ｔ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 13, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 13, stringFormat01)
                    .DrawString(PR(188), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 13, stringFormat02)
                    ' Rows 11 to 14 hold plain metre dimensions, so no exponent is drawn and LINE1
                    ' is not yet needed. It is first measured at row 15.
                    .DrawString("杭間隔", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 14)
                    .DrawString("Ｌ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 14, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 14, stringFormat01)
                    .DrawString(PR(189), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 14, stringFormat02)
                    .DrawString("背面土の単位体積重量", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 15)
                    .DrawString("γ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 15, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 15, stringFormat01)
                    LINE1 = CInt(.MeasureString(BSE2, FONTAP).Width / 2 - 4)
                    .DrawString("3", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 15 - 4)
                    .DrawString(PR(190), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 15, stringFormat02)
                    .DrawString("背面土の内部摩擦角", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 16)
                    .DrawString("φ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 16, stringFormat01)
                    .DrawString("度", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 16, stringFormat01)
                    .DrawString(PR(191), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 16, stringFormat02)
                    .DrawString("背面土の粘着力", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 17)
                    .DrawString("Ｃ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 17, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 17, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 17 - 4)
                    .DrawString(PR(192), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 17, stringFormat02)
                    .DrawString("背面盛土傾斜角", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 18)
                    .DrawString("β", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 18, stringFormat01)
                    .DrawString("度", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 18, stringFormat01)
                    .DrawString(PR(193), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 18, stringFormat02)
                    .DrawString("背面盛土の法尻位置", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 19)
                    .DrawString("Ｗ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 19, stringFormat01)
                    .DrawString("m", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 19, stringFormat01)
                    .DrawString(PR(198), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 19, stringFormat02)
                    .DrawString("背面土と壁体丸太面との摩擦角", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 20)
                    .DrawString("δ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 20, stringFormat01)
                    .DrawString("度", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 20, stringFormat01)
                    .DrawString(PR(194), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 20, stringFormat02)
                    .DrawString("地表面載荷荷重", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 21)
                    .DrawString("ｑ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 21, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 21, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 21 - 4)
                    .DrawString(PR(199), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 21, stringFormat02)
                    .DrawString("中詰土の単位体積重量", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 22)
                    .DrawString("γ1", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 22, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 22, stringFormat01)
                    .DrawString("3", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 22 - 4)
                    .DrawString(PR(195), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 22, stringFormat02)
                    .DrawString("中詰土の内部摩擦角", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 23)
                    .DrawString("φ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 23, stringFormat01)
                    .DrawString("度", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 23, stringFormat01)
                    .DrawString(PR(196), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 23, stringFormat02)
                    .DrawString("中詰土静止土圧係数", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 24)
                    .DrawString("Ks", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 24, stringFormat01)
                    .DrawString(PR(201), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 24, stringFormat02)
                    .DrawString("基礎地盤と底面の摩擦係数", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 25)
                    .DrawString("f", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 25, stringFormat01)
                    .DrawString(PR(200), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 25, stringFormat02)
                    .DrawString("基礎地盤の粘着力", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 26)
                    .DrawString("Ｃφ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 26, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 26, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 26 - 4)
                    .DrawString(PR(205), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 26, stringFormat02)
                    .DrawString("基礎地盤の地耐力（常時）", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 27)
                    .DrawString("Ｑa", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 27, stringFormat01)
                    .DrawString(BSE2, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 27, stringFormat01)
                    .DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 27 - 4)
                    .DrawString(PR(197), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 27, stringFormat02)
                    ' The last row of type 3 uses BSE13 as its unit text.
                    .DrawString("横方向地盤反力係数", FONTAP, Brushes.Black, VIEWX(1) + 8, Y5 + Y2 * 28)
                    .DrawString("Ｋ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 28, stringFormat01)
                    .DrawString(BSE13, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 28, stringFormat01)
                    ' This exponent's offset is the LINE1 measured from BSE2 at row 15, not a
                    ' width measured from BSE13.
                    .DrawString("3", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + LINE1, Y5 + Y2 * 28 - 4)
                    .DrawString(PR(203), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 28, stringFormat02)
            End Select
            '------------------------------------------------------------------------
        End With
    End Sub
    '*************************************************************************
End Class
