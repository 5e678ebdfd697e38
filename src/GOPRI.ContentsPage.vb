' Prints the table-of-contents page of the calculation report and lets the user choose whether
' pages carry frame lines. The PrintPage handler first runs the shared page helpers. It then fills
' TAB with "page:heading" strings; entries from index 8 up depend on PageCount(4), J is set to the
' last index used and J1 to the row spacing. Each entry is drawn as an indented heading, a leader
' line and a right-hand page number. TAB, J, J1 and the layout variables are declared outside
' these methods, so they keep their values between calls. The button handler stores the frame-line
' choice in WAKUSEN before calling PageSet.
Imports System.Drawing.Printing

Partial Public Class GOPRI

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs for each page of PrintDocument26. Everything is drawn with absolute coordinates on
    ''' e.Graphics, and HasMorePages is never set, so this document prints as a single page.
    ''' </summary>
    Private Sub PrintDocument26_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument26.PrintPage
        ' PNO is reset before the page helpers run, so any of them that reads it sees zero.
        PNO = 0
        PrintArea(e.Graphics)
        GridLine(e.Graphics)
        PageDate(e.Graphics)
        PageNumber(e.Graphics)
        PageFooter(e.Graphics)


        With e.Graphics
            ' Str puts a leading space in front of a non-negative number, so the value of BPNON is
            ' drawn one space to the right of x 20, below every contents row.
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)


            ' Each entry is "page:heading", with the page number before the first colon. Indexes 0
            ' to 7 are the same in every case; the trailing comments give each entry's index and
            ' its 1-based row.
            TAB(0) = "1:§1. 設計要旨"                                                         '0    1
            TAB(1) = "1:§2. 設計条件"                                                         '1    2
            TAB(2) = "1:1. 設計条件"                                                         '2    3
            TAB(3) = "3:§3. 設計荷重"                                                         '3    4
            TAB(4) = "3:1. 土圧の計算"                                                         '4    5
            TAB(5) = "3:(1) 主働土圧係数の計算"                                                         '5   6
            TAB(6) = "4:(2) 主働土圧力の計算(単位幅1ｍ当り)"                                                         '6    7
            TAB(7) = "6:2. 壁体自重の計算"                                                         '7    8

            ' PageCount(4) selects the layout, which can be 1 to 6. Any other value matches no
            ' case, so J, J1 and TAB(8) upward keep whatever they held before.
            Select Case PageCount(4)
                ' Gravity-wall layout whose wall weight deducts the tie and cross timbers. There
                ' are 19 rows (0 to 18) at 20 units each, so the last row is drawn at y 132 + 18 ×
                ' 20 = 492.
                Case 1

                    TAB(8) = "6:(1) 壁体全体（ABCD）体積"                                                         '8    9
                    TAB(9) = "6:(2) 控木・横木控除後の壁体（ABCD）重量"                                                         '9   10
                    TAB(10) = "6:(3) 壁体（ABCD）の図心位置"                                                         '10   11
                    TAB(11) = "7:(4) 壁体部控木体積・重量"                                                         '11   12
                    TAB(12) = "7:(5) 壁体部横木体積・重量"                                                         '12   13
                    TAB(13) = "8:§4. 重力式壁体としての安定計算"                                                         '13   14
                    TAB(14) = "8:1. 荷重の集計"                                                         '14   15
                    TAB(15) = "9:2. 安定計算（直接基礎）"                                                         '15   16
                    TAB(16) = "9:(1) 転倒に対する安定計算"                                                         '16   17


                    TAB(17) = "10:(2) 滑動に対する安定計算"                                                         '17   18
                    TAB(18) = "11:(3) 支持に対する安定計算"                                                         '18   19

                    J = 18   '最終行 

                    J1 = 20


                ' Same as case 1 plus the overburden-soil and surcharge-load sections (indexes 13
                ' to 19). This moves the stability headings two pages later and ends with 26 rows.
                Case 2


                    TAB(8) = "6:(1) 壁体全体（ABCD）体積"                                                         '8    9
                    TAB(9) = "6:(2) 控木・横木控除後の壁体（ABCD）重量"                                                         '9   10
                    TAB(10) = "6:(3) 壁体（ABCD）の図心位置"                                                         '10   11
                    TAB(11) = "7:(4) 壁体部控木体積・重量"                                                         '11   12
                    TAB(12) = "7:(5) 壁体部横木体積・重量"                                                         '12   13
                    TAB(13) = "8:3. 上載土砂重量の計算"                                                         '13   14
                    TAB(14) = "8:(1) 上載土砂（DEF）体積"                                                         '14   15
                    TAB(15) = "8:(2) 上載土砂（DEF）重量"                                                         '15   16
                    TAB(16) = "8:(3) 上載土砂（DEF）の図心位置"                                                         '16   17
                    TAB(17) = "9:4. 上載荷重の計算"                                                         '17   18
                    TAB(18) = "9:(1) 上載荷重（E～F）"                                                         '18   19
                    TAB(19) = "9:(2) 上載荷重（E～F）の図心位置"                                                         '19   20
                    TAB(20) = "10:§4. 重力式壁体としての安定計算"                                                         '20   21
                    TAB(21) = "10:1. 荷重の集計"                                                         '21   22
                    TAB(22) = "11:2. 安定計算（直接基礎）"                                                         '22   23
                    TAB(23) = "11:(1) 転倒に対する安定計算"                                                         '23   24
                    TAB(24) = "12:(2) 滑動に対する安定計算"                                                         '24   25
                    TAB(25) = "13:(3) 支持に対する安定計算"                                                         '25   26

                    J = 25   '最終行 
                    J1 = 20


                ' Layout for the A'B'C'D' wall body, with no timber deduction. Cell-wall stability
                ' and frame-member design are added after the gravity stability checks, giving 41
                ' rows with the last at y 132 + 40 × 20 = 932.
                Case 3

                    TAB(8) = "6:(1) 壁体全体（A'B'C'D'）体積"                                                         '8    9
                    TAB(9) = "6:(2) 壁体全体（A'B'C'D'）重量"                                                         '9   10
                    TAB(10) = "6:(3) 壁体全体（A'B'C'D'）の図心位置"                                                         '10   11
                    TAB(11) = "7:§4. 重力式壁体としての安定計算"                                                         '11   12
                    TAB(12) = "7:1. 荷重の集計"                                                         '12   13
                    TAB(13) = "8:2. 安定計算（直接基礎）"                                                         '13   14
                    TAB(14) = "8:(1) 転倒に対する安定計算"                                                         '14   15
                    TAB(15) = "9:(2) 滑動に対する安定計算"                                                         '15   16
                    TAB(16) = "10:(3) 支持に対する安定計算"                                                         '16   17
                    TAB(17) = "11:§5. セル壁体としての安定計算"                                                         '17   18
                    TAB(18) = "11:1. 土圧の計算"                                                         '18   19
                    TAB(19) = "11:(1) 中詰土の主働土圧係数の計算"                                                         '19   20
                    TAB(20) = "11:(2) 中詰土の受動土圧係数の計算"                                                         '20   21
                    TAB(21) = "11:2. 中詰土の塑性化時のせん断変形に対する抵抗モーメント（北島式）"                                                         '21   22
                    TAB(22) = "11:3. セル壁体の安全率"                                                         '22   23
                    TAB(23) = "12:§6. 枠材の設計"                                                         '23   24
                    TAB(24) = "12:1. 枠部材の設計手法"                                                         '24   25
                    TAB(25) = "12:2. 各部材の使用部材と断面性能"                                                         '25   26
                    TAB(26) = "13:3. 壁材（立成木）の設計"                                                         '26   27
                    TAB(27) = "13:(1) 荷重"                                                         '27   28
                    TAB(28) = "13:(2) 反力"                                                         '28   29
                    TAB(29) = "13:(3) 断面力"                                                         '29   30
                    TAB(30) = "14:(4) 応力度計算"                                                         '30   31
                    TAB(31) = "15:4. 下部水平材（貫木）の設計"                                                         '31   32
                    TAB(32) = "15:(1) 荷重"                                                         '32   33
                    TAB(33) = "15:(2) 反力"                                                         '33   34
                    TAB(34) = "15:(3) 断面力"                                                         '34   35
                    TAB(35) = "16:(4) 応力度計算"                                                         '35   36
                    TAB(36) = "17:5. 柱材（柱木）の設計"                                                         '36   37
                    TAB(37) = "17:(1) 荷重"                                                         '37   38
                    TAB(38) = "17:(2) 反力"                                                         '38   39
                    TAB(39) = "17:(3) 断面力"                                                         '39   40
                    TAB(40) = "18:(4) 応力度計算"                                                         '40   41

                    J = 40   '最終行 
                    J1 = 20


                ' Case 3 plus the overburden-soil and surcharge sections. At 48 rows this is the
                ' longest list, running to page 20.
                Case 4

                    TAB(8) = "6:(1) 壁体全体（A'B'C'D'）体積"                                                         '8    9
                    TAB(9) = "6:(2) 壁体全体（A'B'C'D'）重量"                                                         '9   10
                    TAB(10) = "6:(3) 壁体全体（A'B'C'D'）の図心位置"                                                         '10   11
                    TAB(11) = "7:3. 上載土砂重量の計算"                                                         '11   12
                    TAB(12) = "7:(1) 上載土砂（DEF）体積"                                                         '12   13
                    TAB(13) = "7:(2) 上載土砂（DEF）重量"                                                         '13   14
                    TAB(14) = "7:(3) 上載土砂（DEF）の図心位置"                                                         '14   15
                    TAB(15) = "8:4. 上載荷重の計算"                                                         '15   16
                    TAB(16) = "8:(1) 上載荷重（E～F）"                                                         '16   17
                    TAB(17) = "8:(2) 上載荷重（E～F）の図心位置"                                                         '17   18
                    TAB(18) = "9:§4. 重力式壁体としての安定計算"                                                         '18   19
                    TAB(19) = "9:1. 荷重の集計"                                                         '19   20
                    TAB(20) = "10:2. 安定計算（直接基礎）"                                                         '20   21
                    TAB(21) = "10:(1) 転倒に対する安定計算"                                                         '21   22
                    TAB(22) = "11:(2) 滑動に対する安定計算"                                                         '22   23
                    TAB(23) = "12:(3) 支持に対する安定計算"                                                         '23   24
                    TAB(24) = "13:§5. セル壁体としての安定計算"                                                         '24   25
                    TAB(25) = "13:1. 土圧の計算"                                                         '25   26
                    TAB(26) = "13:(1) 中詰土の主働土圧係数の計算"                                                         '26   27
                    TAB(27) = "13:(2) 中詰土の受動土圧係数の計算"                                                         '27   28
                    TAB(28) = "13:2. 中詰土の塑性化時のせん断変形に対する抵抗モーメント（北島式）"                                                         '28   29
                    TAB(29) = "13:3. セル壁体の安全率"                                                         '29   30
                    TAB(30) = "14:§6. 枠材の設計"                                                         '30   31
                    TAB(31) = "14:1. 枠部材の設計手法"                                                         '31   32
                    TAB(32) = "14:2. 各部材の使用部材と断面性能"                                                         '32   33
                    TAB(33) = "15:3. 壁材（立成木）の設計"                                                         '33   34
                    TAB(34) = "15:(1) 荷重"                                                         '34   35
                    TAB(35) = "15:(2) 反力"                                                         '35   36
                    TAB(36) = "15:(3) 断面力"                                                         '36   37
                    TAB(37) = "16:(4) 応力度計算"                                                         '37   38
                    TAB(38) = "17:4. 下部水平材（貫木）の設計"                                                         '38   39
                    TAB(39) = "17:(1) 荷重"                                                         '39   40
                    TAB(40) = "17:(2) 反力"                                                         '40   41
                    TAB(41) = "17:(3) 断面力"                                                         '41   42
                    TAB(42) = "18:(4) 応力度計算"                                                         '42   43
                    TAB(43) = "19:5. 柱材（柱木）の設計"                                                         '43   44
                    TAB(44) = "19:(1) 荷重"                                                         '44   45
                    TAB(45) = "19:(2) 反力"                                                         '45   46
                    TAB(46) = "19:(3) 断面力"                                                         '46   47
                    TAB(47) = "20:(4) 応力度計算"                                                         '47   48

                    J = 47   '最終行 
                    ' With a spacing of 20, the last row (index 47) would sit at 132 + 47 × 20 =
                    ' 1072, just above the number drawn at y 1100. With 18 it sits at 132 + 47 ×
                    ' 18 = 978.
                    J1 = 18


                ' Gravity-wall layout on ABCD followed by a pile design section instead of
                ' cell-wall and frame design. It has 24 rows.
                Case 5

                    TAB(8) = "6:(1) 壁体全体（ABCD）体積"                                                         '8    9
                    TAB(9) = "6:(2) 壁体全体（ABCD）重量"                                                         '9   10
                    TAB(10) = "6:(3) 壁体全体（ABCD）の図心位置"                                                         '10   11
                    TAB(11) = "7:§4. 重力式壁体としての安定計算"                                                         '11   12
                    TAB(12) = "7:1. 荷重の集計"                                                         '12   13
                    TAB(13) = "8:2. 安定計算（直接基礎）"                                                         '13   14
                    TAB(14) = "8:(1) 転倒に対する安定計算"                                                         '14   15
                    TAB(15) = "9:(2) 滑動に対する安定計算"                                                         '15   16
                    TAB(16) = "10:(3) 支持に対する安定計算"                                                         '16   17
                    TAB(17) = "11:§5. くい材の設計"                                                         '17   18
                    TAB(18) = "11:1. くいの諸元"                                                         '18   19
                    TAB(19) = "12:2. 設計荷重"                                                         '19   20
                    TAB(20) = "12:3. くいの特性値"                                                         '20   21
                    TAB(21) = "12:4. くい計算方法の判定"                                                         '21   22
                    TAB(22) = "13:5. くい本体の変位・断面力"                                                         '22   23
                    TAB(23) = "14:6. くい本体の応力度計算"                                                         '23   24

                    J = 23   '最終行 
                    J1 = 20


                ' Case 5 plus the overburden-soil and surcharge sections, giving 31 rows.
                Case 6

                    TAB(8) = "6:(1) 壁体全体（ABCD）体積"                                                         '8    9
                    TAB(9) = "6:(2) 壁体全体（ABCD）重量"                                                         '9   10
                    TAB(10) = "6:(3) 壁体全体（ABCD）の図心位置"                                                         '10   11
                    TAB(11) = "7:3. 上載土砂重量の計算"                                                         '11   12
                    TAB(12) = "7:(1) 上載土砂（DEF）体積"                                                       '12  13
                    TAB(13) = "7:(2) 上載土砂（DEF）重量"                                                         '13   14
                    TAB(14) = "7:(3) 上載土砂（DEF）の図心位置"                                                         '14   15
                    TAB(15) = "8:4. 上載荷重の計算"                                                         '15   16
                    TAB(16) = "8:(1) 上載荷重（E～F）"                                                         '16   17
                    TAB(17) = "8:(2) 上載荷重（E～F）の図心位置"                                                         '17   18
                    TAB(18) = "9:§4. 重力式壁体としての安定計算"                                                         '18   19
                    TAB(19) = "9:1. 荷重の集計"                                                         '19   20
                    TAB(20) = "10:2. 安定計算（直接基礎）"                                                         '20   21
                    TAB(21) = "10:(1) 転倒に対する安定計算"                                                         '21   22
                    TAB(22) = "11:(2) 滑動に対する安定計算"                                                         '22   23
                    TAB(23) = "12:(3) 支持に対する安定計算"                                                         '23   24
                    TAB(24) = "13:§5. くい材の設計"                                                         '24   25
                    TAB(25) = "13:1. くいの諸元"                                                         '25   26
                    TAB(26) = "14:2. 設計荷重"                                                         '26   27
                    TAB(27) = "14:3. くいの特性値"                                                         '27   28
                    TAB(28) = "14:4. くい計算方法の判定"                                                         '28   29
                    TAB(29) = "15:5. くい本体の変位・断面力"                                                         '29   30
                    TAB(30) = "16:6. くい本体の応力度計算"                                                         '30   31

                    J = 30   '最終行 
                    J1 = 20

            End Select

            ' X5 is the left edge of the least-indented headings and Y5 the current vertical
            ' position. X1 is not read anywhere in this method.
            X1 = 150
            X5 = 130
            Y5 = 100

            ' Indent widths are measured in FONTAP on this Graphics, so the indents follow the
            ' real glyph widths of the print font rather than fixed pixel counts.
            LINE1 = CInt(.MeasureString("§1.", FONTAP).Width)
            LINE2 = CInt(.MeasureString("1. ", FONTAP).Width)
            LINE3 = CInt(.MeasureString("2.中詰土の塑性化時のせん断変形に対する抵抗モーメント（北島式）　", FONTAP).Width)

            .DrawString("目　　　次", FONTAP, Brushes.Black, 425, Y5, stringFormat01)
            Y5 = Y5 + 32

            ' J is the last index, not a count, so the loop draws J + 1 rows. Entries above J may
            ' still hold text from an earlier, longer layout, but they are not drawn.
            For I = 0 To J Step 1

                ' InStr finds the first colon, so a heading may contain colons but the page part
                ' may not. For "10:(2) 滑動に対する安定計算", J2 is 3, DAT1 is the 15 characters after the
                ' colon, and DAT2 is "10". Every entry needs a colon: without one, J2 is 0 and
                ' Left is asked for -1 characters, which raises an error.
                J2 = InStr(TAB(I), ":")
                J3 = Len(TAB(I))
                DAT1 = Microsoft.VisualBasic.Right(TAB(I), J3 - J2)

                DAT2 = Microsoft.VisualBasic.Left(TAB(I), J2 - 1)

                ' The indent depends on the heading's first character. "§" headings start at X5
                ' (130). Numbered items such as "1." are one "§1." width in. Parenthesised items
                ' such as "(1)" are a further "1. " width in. GetChar needs at least one character
                ' after the colon.
                If GetChar(DAT1, 1) = "§" Then
                    X6 = X5
                ElseIf GetChar(DAT1, 1) = "(" Then
                    X6 = X5 + LINE1 + LINE2
                Else
                    X6 = X5 + LINE1
                End If


                LINE4 = CInt(.MeasureString(DAT1, FONTAP).Width)
                ' The leader line starts 24 units past the end of the measured heading and runs to
                ' x 630. It is drawn 8 units below the text's top, roughly level with the middle
                ' of the line.
                X4 = X6 + LINE4 + 24
                .DrawString(DAT1, FONTAP, Brushes.Black, X6, Y5 + (I * J1))
                .DrawLine(Pens.Black, X4, Y5 + (I * J1) + 8, 630, Y5 + (I * J1) + 8)
                ' The page number is drawn at x 700 using stringFormat02, after the leader line
                ' ends at 630.
                .DrawString(DAT2, FONTAP, Brushes.Black, 700, Y5 + (I * J1), stringFormat02)

            Next


        End With
   
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' A Yes answer to the frame-line prompt sets WAKUSEN to 1. Any other answer sets it to 2, so
    ''' closing the box counts as No.
    ''' </summary>
    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Msg = MsgBox("枠線有り", vbYesNo, "枠線の有無")
        If Msg = vbYes Then
            WAKUSEN = 1
        Else
            WAKUSEN = 2
        End If
        ' WAKUSEN is assigned before this call, so anything that reads it during PageSet sees the
        ' new choice.
        PageSet()


    End Sub
End Class
