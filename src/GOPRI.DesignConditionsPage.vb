Option Strict Off
Option Explicit On

Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the single design-conditions page. It first calls the shared frame helpers. It then
    ''' draws a heading and outline chosen by D(0), which is 1, 2 or 3, followed by the VIEW1
    ''' diagram and its caption. Last comes a bordered table of member sizes read from PR. All
    ''' positions are absolute page units. The running Y position J carries from the heading into
    ''' the table, so a longer heading moves everything below it down.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' e.HasMorePages is never set here, so the document ends after this page, and the page
        ' number is fixed at 1.
        PNO = 1
        ' When DrawString is given a point, Center makes x the middle of the text, Far makes x its
        ' right end for left-to-right text, and Near makes x its left end. The table uses 01 for
        ' headers, symbols and units, and 02 for values.
        stringFormat01.Alignment = StringAlignment.Center
        stringFormat02.Alignment = StringAlignment.Far
        stringFormat03.Alignment = StringAlignment.Near
        ' These four fonts are copied from each font dialog's current selection every time a page
        ' is printed.
        FONTST = FontDialog1.Font
        FONTA = FontDialogA.Font
        FONTB = FontDialogB.Font
        FONTC = FontDialogC.Font
        ' These fonts are fixed. FONTSP (14 pt) is for the main title, FONTAP (11 pt) for body
        ' text and table cells, and FONTMP (9 pt) for the small raised "2".
        FONTAP = New Font("MS UI Gothic", 11, FontStyle.Regular)
        FONTSP = New Font("MS UI Gothic", 14, FontStyle.Regular)
        FONTMP = New Font("MS UI Gothic", 9, FontStyle.Regular)
        ' The printed frame extends 20 units beyond each margin. For example, with a left margin
        ' of 100 and a width of 627, it runs from 80 to 747.
        XXTOP = e.MarginBounds.Left - (20)
        YYTOP = e.MarginBounds.Top - (20)
        ' The 40 is 20 on each side, so the frame is centred on the margin box.
        XXWIDTH = e.MarginBounds.Width + (40)
        YYHEIGHT = e.MarginBounds.Height + (40)
        ' PaperSize is in hundredths of an inch, the same unit MarginBounds uses, so the
        ' subtractions below mix the two directly.
        PAPERSIZEWIDTH = e.PageSettings.PaperSize.Width
        PAPERSIZEHEIGHT = e.PageSettings.PaperSize.Height
        ' This is the margin to the right of the printable area. For example, paper 827 wide with
        ' left 100 and width 627 gives 100.
        XXBOTTOM = e.PageSettings.PaperSize.Width - e.MarginBounds.Left - e.MarginBounds.Width
        ' This is the bottom margin, worked out the same way. Paper 1169 high with a top of 100
        ' and a height of 969 gives 100.
        YYBOTTOM = e.PageSettings.PaperSize.Height - e.MarginBounds.Top - e.MarginBounds.Height
        ' p is the same Graphics object that is passed to the helpers, so all drawing on this page
        ' shares one coordinate space.
        Dim p As System.Drawing.Graphics = e.Graphics

        ' The frame, grid, date, page number and footer are drawn before any report text, so the
        ' text here lands on top of them. The margin fields above are already set when these
        ' helpers run.
        Call PrintArea(e.Graphics)
        Call GridLine(e.Graphics)
        Call PageDate(e.Graphics)
        Call PageNumber(e.Graphics)
        Call PageFooter(e.Graphics)
        ' Str puts a leading space before a non-negative number. The position is absolute and is
        ' not taken from the margins.
        p.DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)
        '***---見出し
        Select Case D(0)
            ' This is the case 1 heading. After the project title, lines fall every 32 units, from
            ' 172 to 332.
            Case 1
                p.DrawString("***　丸太積み土留工の設計計算　***", FONTSP, Brushes.Black, 100, 100)
                ' TITLE sits between fixed markers. DrawString at a point does not wrap, so a long
                ' title runs on to the right.
                p.DrawString(" **　工事名：" & TITLE & " **", FONTAP, Brushes.Black, 100, 140)
                p.DrawString("§1.　設計要旨", FONTAP, Brushes.Black, 116, 172)
                p.DrawString("      　　丸太積み土留工の安定計算は、種々の方法が考えられるが、ここでは、控木の長さを奥行", FONTAP, Brushes.Black, 116, 204)
                p.DrawString("      　きとする土塊重量を安定要素とする重力式として設計する。", FONTAP, Brushes.Black, 116, 236)
                p.DrawString("§2.　設計条件", FONTAP, Brushes.Black, 116, 268)
                p.DrawString("　　1.　設計条件", FONTAP, Brushes.Black, 116, 300)
                p.DrawString("　　  　形　　式：丸太積み土留工", FONTAP, Brushes.Black, 116, 332)
                ' J is 48 below the last outline line (332 + 48). Case 2 has one more 32-unit
                ' line, so it ends at 364 + 48 = 412.
                J = 380
            ' Case 2 has a three-line summary instead of two, which moves every later line down by
            ' 32.
            Case 2
                p.DrawString("***　木枠詰石構造の設計計算　***", FONTSP, Brushes.Black, 100, 100)
                p.DrawString(" **　工事名：" & TITLE & " **", FONTAP, Brushes.Black, 100, 140)
                p.DrawString("§1.　設計要旨", FONTAP, Brushes.Black, 116, 172)
                p.DrawString("      　　木枠詰石構造については、土塊重量を安定要素とする重力式としての安定と、木枠と中詰", FONTAP, Brushes.Black, 116, 204)
                p.DrawString("      　からなるセル壁体と考え、外力を受けた場合、中詰のせん断破壊に関する検討と、枠材は中", FONTAP, Brushes.Black, 116, 236)
                p.DrawString("      　詰を拘束する強度を有すれば足りるというCellular Bulkhead理論により検討する。", FONTAP, Brushes.Black, 116, 268)
                p.DrawString("§2.　設計条件", FONTAP, Brushes.Black, 116, 300)
                p.DrawString("　　1.　設計条件", FONTAP, Brushes.Black, 116, 332)
                p.DrawString("　　  　形　　式：木枠詰石構造", FONTAP, Brushes.Black, 116, 364)
                ' 412 is 48 below the last outline line, which is at 364.
                J = 412
            ' Case 3 uses the same line positions as case 1, so it also ends with J = 380.
            Case 3
                p.DrawString("***　木枠擁壁体工の設計計算　***", FONTSP, Brushes.Black, 100, 100)
                p.DrawString(" **　工事名：" & TITLE & " **", FONTAP, Brushes.Black, 100, 140)
                p.DrawString("§1.　設計要旨", FONTAP, Brushes.Black, 116, 172)
                p.DrawString("      　　木枠擁壁体構造については、地上部分は土塊重量を安定要素とする重力式としての安定と、", FONTAP, Brushes.Black, 116, 204)
                p.DrawString("      　地下部分はくいとして設計する。", FONTAP, Brushes.Black, 116, 236)
                p.DrawString("§2.　設計条件", FONTAP, Brushes.Black, 116, 268)
                p.DrawString("　　1.　設計条件", FONTAP, Brushes.Black, 116, 300)
                p.DrawString("　　  　形　　式：木枠擁壁体工", FONTAP, Brushes.Black, 116, 332)
                J = 380
        End Select

        '***--- 構造図 
        Call VIEW1(e.Graphics)
        ' The caption is centred on x = 380 and placed 216 below J, under the diagram drawn by
        ' VIEW1. For case 1 that is y = 380 + 216 = 596.
        p.DrawString("図－2.1.1　模　式　図", FONTAP, Brushes.Black, 380, J + 216, stringFormat01)
        '***--- 表欄 設計条件
        J = J + 264
        ' J becomes the top line of the table: 380 + 264 = 644 for cases 1 and 3, and 412 + 264 =
        ' 676 for case 2.
        J1 = J + 24
        ' J1 closes the header row and J2 closes the first species row, 24 units each. J2 is
        ' therefore 692 for cases 1 and 3, and 724 for case 2.
        J2 = J1 + 24
        ' Any D(0) other than 1, 2 or 3 leaves J3 and later unchanged from their previous values,
        ' and the table below draws only partly.
        Select Case D(0)
            ' Case 1 bands from J = 644 are J3 = 740, J4 = 764, J5 = 836, J6 = 860 and J7 = 908.
            ' The measured rows lie in J2–J3, J4–J5 and J6–J7 (2, 3 and 2 rows); J3–J4 and J5–J6
            ' are species rows.
            Case 1
                J3 = J2 + 48
                J4 = J3 + 24
                J5 = J4 + 72
                J6 = J5 + 24
                J7 = J6 + 48
            ' Case 2 bands from J = 676 are J3 = 772, J4 = 796, J5 = 844, J6 = 868, J7 = 940, J8 =
            ' 964 and J9 = 1036. That gives four member groups: J1–J3, J3–J5, J5–J7 and J7–J9.
            Case 2
                J3 = J2 + 48
                J4 = J3 + 24
                J5 = J4 + 48
                J6 = J5 + 24
                J7 = J6 + 72
                J8 = J7 + 24
                J9 = J8 + 72
            ' Case 3 is a single group, with J3 = 692 + 72 = 764. It has one species row and three
            ' measured rows.
            Case 3
                J3 = J2 + 72
        End Select

        ' The column edges are left edge 132, item 196, symbol 460, unit 508, value 572 and right
        ' edge 700. The header texts are centred on the midpoints of these.
        VIEWX(1) = 132 : VIEWX(2) = 196 : VIEWX(3) = 460 : VIEWX(4) = 508 : VIEWX(5) = 572 : VIEWX(6) = 700
        ' The left column gets lines only at group boundaries, so each member label spans its
        ' whole group of rows.
        p.DrawLine(Pens.Black, VIEWX(1), J, VIEWX(2), J)
        ' These are left-column lines under the header (J1) and at the end of the first member
        ' group (J3). For case 3, J3 is also the bottom of the table.
        p.DrawLine(Pens.Black, VIEWX(1), J1, VIEWX(2), J1)
        p.DrawLine(Pens.Black, VIEWX(1), J3, VIEWX(2), J3)

        ' The symbol, unit and value dividers are drawn only over the header and the measured
        ' rows. The species rows (J1 to J2 and the other skipped bands) stay undivided so a long
        ' species name can run across the columns.
        p.DrawLine(Pens.Black, VIEWX(3), J, VIEWX(3), J1)
        p.DrawLine(Pens.Black, VIEWX(4), J, VIEWX(4), J1)
        p.DrawLine(Pens.Black, VIEWX(5), J, VIEWX(5), J1)
        p.DrawLine(Pens.Black, VIEWX(3), J2, VIEWX(3), J3)
        p.DrawLine(Pens.Black, VIEWX(4), J2, VIEWX(4), J3)
        p.DrawLine(Pens.Black, VIEWX(5), J2, VIEWX(5), J3)
        Select Case D(0)
            Case 1
                ' These are the group boundaries for the second and third members. Each group's
                ' label is later drawn in the left column, between these lines.
                p.DrawLine(Pens.Black, VIEWX(1), J5, VIEWX(2), J5)
                p.DrawLine(Pens.Black, VIEWX(1), J7, VIEWX(2), J7)
                ' Every row boundary from J to J7 is drawn by this 24-unit step, so each J offset
                ' must stay a multiple of 24 or the closing line at J7 is missed. Case 1 spans
                ' 24+24+48+24+72+24+48 = 264 units, which is a header plus ten rows.
                For I = J To J7 Step 24
                    ' Each line runs across the item, symbol, unit and value columns, from x = 196
                    ' to 700. For case 1 they fall at y = 644, 668, … 908, which is eleven lines.
                    p.DrawLine(Pens.Black, VIEWX(2), I, VIEWX(6), I)
                Next
                ' The left border runs the full height of the table. Its bottom at J7 meets the
                ' last line drawn by the loop.
                p.DrawLine(Pens.Black, VIEWX(1), J, VIEWX(1), J7)
                ' The VIEWX(2) divider starts at J1, not J, so the header row's item title spans
                ' both of the first two columns.
                p.DrawLine(Pens.Black, VIEWX(2), J1, VIEWX(2), J7)
                ' The right border also starts at J, so it encloses the header row.
                p.DrawLine(Pens.Black, VIEWX(6), J, VIEWX(6), J7)

                ' These dividers cover the second group's measured rows (J4 to J5) and the third
                ' group's (J6 to J7). The species rows J3–J4 and J5–J6 are left open.
                p.DrawLine(Pens.Black, VIEWX(3), J4, VIEWX(3), J5)
                p.DrawLine(Pens.Black, VIEWX(4), J4, VIEWX(4), J5)
                p.DrawLine(Pens.Black, VIEWX(5), J4, VIEWX(5), J5)
                p.DrawLine(Pens.Black, VIEWX(3), J6, VIEWX(3), J7)
                p.DrawLine(Pens.Black, VIEWX(4), J6, VIEWX(4), J7)
                p.DrawLine(Pens.Black, VIEWX(5), J6, VIEWX(5), J7)
            Case 2
                ' Case 2 adds a fourth group, so the left-column boundaries go down to J9.
                p.DrawLine(Pens.Black, VIEWX(1), J5, VIEWX(2), J5)
                p.DrawLine(Pens.Black, VIEWX(1), J7, VIEWX(2), J7)
                ' J9 both closes the fourth group and forms the bottom of the table.
                p.DrawLine(Pens.Black, VIEWX(1), J9, VIEWX(2), J9)
                ' Case 2 spans 24+24+48+24+48+24+72+24+72 = 360 units, a header plus fourteen
                ' rows, matching the text rows Y2*1 to Y2*14 below.
                For I = J To J9 Step 24
                    ' Fifteen lines are drawn, at y = 676, 700, … 1036.
                    p.DrawLine(Pens.Black, VIEWX(2), I, VIEWX(6), I)
                Next
                ' With the default heading, the borders end at J9 = 1036. That is above the BPNON
                ' string drawn at y = 1100.
                p.DrawLine(Pens.Black, VIEWX(1), J, VIEWX(1), J9)
                p.DrawLine(Pens.Black, VIEWX(2), J1, VIEWX(2), J9)
                p.DrawLine(Pens.Black, VIEWX(6), J, VIEWX(6), J9)

                ' There is one set of dividers per measured band after the first: J4–J5, J6–J7 and
                ' J8–J9. The species row above each band stays undivided.
                p.DrawLine(Pens.Black, VIEWX(3), J4, VIEWX(3), J5)
                p.DrawLine(Pens.Black, VIEWX(4), J4, VIEWX(4), J5)
                p.DrawLine(Pens.Black, VIEWX(5), J4, VIEWX(5), J5)
                p.DrawLine(Pens.Black, VIEWX(3), J6, VIEWX(3), J7)
                p.DrawLine(Pens.Black, VIEWX(4), J6, VIEWX(4), J7)
                p.DrawLine(Pens.Black, VIEWX(5), J6, VIEWX(5), J7)
                p.DrawLine(Pens.Black, VIEWX(3), J8, VIEWX(3), J9)
                p.DrawLine(Pens.Black, VIEWX(4), J8, VIEWX(4), J9)
                p.DrawLine(Pens.Black, VIEWX(5), J8, VIEWX(5), J9)
            Case 3
                ' Case 3 spans 24+24+72 = 120 units, a header plus four rows, matching the text
                ' rows Y2*1 to Y2*4.
                For I = J To J3 Step 24
                    ' Five lines are drawn, at y = 644, 668, 692, 716 and 740.
                    p.DrawLine(Pens.Black, VIEWX(2), I, VIEWX(6), I)
                Next
                ' Only the borders and the item-column divider are drawn here. The symbol, unit
                ' and value dividers for case 3 are the J to J1 and J2 to J3 lines drawn before
                ' this Select.
                p.DrawLine(Pens.Black, VIEWX(1), J, VIEWX(1), J3)
                p.DrawLine(Pens.Black, VIEWX(2), J1, VIEWX(2), J3)
                p.DrawLine(Pens.Black, VIEWX(6), J, VIEWX(6), J3)
        End Select


        ' Row n's text sits at Y5 + 24n, which is 4 units below that row's top line.
        Y5 = J + 4 : Y2 = 24
        ' Each header cell is centred on its column midpoint. The item header sits at (132 + 460)
        ' / 2 = 296, so it spans the left and item columns together. The symbol, unit and value
        ' headers sit at 484, 540 and 636.
        p.DrawString("項　　　　　　　　 目", FONTAP, Brushes.Black, (VIEWX(1) + VIEWX(3)) / 2, Y5, stringFormat01)
        p.DrawString("記号", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5, stringFormat01)
        p.DrawString("単位", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5, stringFormat01)
        p.DrawString("数　 　 値", FONTAP, Brushes.Black, (VIEWX(5) + VIEWX(6)) / 2, Y5, stringFormat01)
        Select Case D(0)
            Case 1

                ' Group labels are centred at x = (132 + 196) / 2 = 164 in the left column. This
                ' one is on row 2, the middle of rows 1 to 3.
                p.DrawString("控　　木", FONTAP, Brushes.Black, (VIEWX(1) + VIEWX(2)) / 2, Y5 + Y2 * 2, stringFormat01)
                ' WOODNO is set just before each WOOD call, and WOODNAME is read right after it.
                ' Keep the three in this order so each group prints its own species.
                WOODNO = D(100)
                Call Wood()

                ' Species names start at x = 204, eight units inside the item column. They use no
                ' format, so they extend rightward across the undivided species row.
                p.DrawString(WOODNAME, FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 1)
                p.DrawString("長    さ", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 2)
                ' Symbols centre at 484, inside the 48-unit symbol column, and units centre at
                ' 540, inside the 64-unit unit column.
                p.DrawString("Ｓ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 2, stringFormat01)
                p.DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 2, stringFormat01)
                ' With a point origin and Far alignment, the value ends at VIEWX(6) - 8, so
                ' numbers right-align inside the value column.
                p.DrawString(PR(104), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 2, stringFormat02)

                p.DrawString("末　　口", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 3)
                p.DrawString("ｄ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 3, stringFormat01)
                p.DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 3, stringFormat01)
                p.DrawString(PR(105), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 3, stringFormat02)

                ' This label covers rows 4 to 7. It is drawn at row 6, lifted 8 units, which puts
                ' it between rows 5 and 6, near the middle of the J3 to J5 group.
                p.DrawString("杭　　木", FONTAP, Brushes.Black, (VIEWX(1) + VIEWX(2)) / 2, Y5 + (Y2 * 6) - 8, stringFormat01)
                ' D(103) selects this group's species. This Wood call replaces WOODNAME, so the
                ' first group's name has to be drawn before it.
                WOODNO = D(103)
                Call Wood()
                p.DrawString(WOODNAME, FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 4)
                p.DrawString("杭　　長", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 5)
                p.DrawString("Ｈ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 5, stringFormat01)
                p.DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 5, stringFormat01)
                p.DrawString(PR(107), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 5, stringFormat02)

                p.DrawString("間　　隔", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 6)
                p.DrawString("Ｌ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 6, stringFormat01)
                p.DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 6, stringFormat01)
                p.DrawString(PR(108), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 6, stringFormat02)

                p.DrawString("末　　口", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 7)
                p.DrawString("ｄ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 7, stringFormat01)
                p.DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 7, stringFormat01)
                p.DrawString(PR(109), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 7, stringFormat02)
                ' The third group's label is on row 9, the middle of rows 8 to 10. It is drawn
                ' before Wood runs because it does not use WOODNAME.
                p.DrawString("横　　木", FONTAP, Brushes.Black, (VIEWX(1) + VIEWX(2)) / 2, Y5 + Y2 * 9, stringFormat01)
                WOODNO = D(107)
                Call Wood()
                p.DrawString(WOODNAME, FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 8)
                p.DrawString("長    さ", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 9)
                p.DrawString("ｌ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 9, stringFormat01)
                p.DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 9, stringFormat01)
                p.DrawString(PR(111), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 9, stringFormat02)

                p.DrawString("末　　口", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 10)
                p.DrawString("ｄ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 10, stringFormat01)
                p.DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 10, stringFormat01)
                p.DrawString(PR(112), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 10, stringFormat02)

            ' Case 2 puts a "材 種：" caption before each species name and has four groups. Its
            ' values come from PR(134) through PR(160), but not in index order: PR(159) and
            ' PR(160) hold the two spacing rows.
            Case 2
                p.DrawString("柱　　木", FONTAP, Brushes.Black, (VIEWX(1) + VIEWX(2)) / 2, Y5 + Y2 * 2, stringFormat01)
                WOODNO = D(130)
                Call Wood()
                ' Wood has just run with WOODNO = D(130), so this name belongs to the 柱木 group.
                p.DrawString("材    種： " & WOODNAME, FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 1)
                p.DrawString("長     さ", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 2)
                p.DrawString("Ｌ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 2, stringFormat01)
                p.DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 2, stringFormat01)
                p.DrawString(PR(134), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 2, stringFormat02)

                p.DrawString("末　　口", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 3)
                p.DrawString("ｄ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 3, stringFormat01)
                p.DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 3, stringFormat01)
                p.DrawString(PR(135), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 3, stringFormat02)

                ' The second group covers rows 4 to 6, and its label sits on row 5, the middle
                ' one.
                p.DrawString("貫　　木", FONTAP, Brushes.Black, (VIEWX(1) + VIEWX(2)) / 2, Y5 + Y2 * 5, stringFormat01)
                WOODNO = D(133)
                Call Wood()
                p.DrawString("材    種： " & WOODNAME, FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 4)
                p.DrawString("長     さ", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 5)
                p.DrawString("Ｌ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 5, stringFormat01)
                p.DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 5, stringFormat01)
                p.DrawString(PR(137), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 5, stringFormat02)

                p.DrawString("末　　口", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 6)
                p.DrawString("ｄ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 6, stringFormat01)
                p.DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 6, stringFormat01)
                p.DrawString(PR(138), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 6, stringFormat02)

                ' A half-row (12) drop centres the label on this four-row group, J5 to J7 = 96
                ' units.
                p.DrawString("敷 成 木", FONTAP, Brushes.Black, (VIEWX(1) + VIEWX(2)) / 2, (Y5 + Y2 * 8) + 12, stringFormat01)
                ' D(136) selects the species of the third group.
                WOODNO = D(136)
                Call Wood()
                p.DrawString("材    種： " & WOODNAME, FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 7)
                p.DrawString("長     さ", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 8)
                p.DrawString("Ｌ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 8, stringFormat01)
                p.DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 8, stringFormat01)
                p.DrawString(PR(140), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 8, stringFormat02)

                ' Spacing rows use "＠" as their symbol and are given in metres, like the lengths.
                p.DrawString("配置間隔", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 9)
                p.DrawString("＠", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 9, stringFormat01)
                p.DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 9, stringFormat01)
                p.DrawString(PR(159), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 9, stringFormat02)

                p.DrawString("末　　口", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 10)
                p.DrawString("ｄ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 10, stringFormat01)
                p.DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 10, stringFormat01)
                p.DrawString(PR(141), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 10, stringFormat02)

                ' Like the third group, the fourth covers four rows (11 to 14, J7 to J9 = 96
                ' units), so row 12 plus 12 centres its label.
                p.DrawString("立 成 木", FONTAP, Brushes.Black, (VIEWX(1) + VIEWX(2)) / 2, (Y5 + Y2 * 12) + 12, stringFormat01)
                WOODNO = D(139)
                Call Wood()

                p.DrawString("材    種： " & WOODNAME, FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 11)
                p.DrawString("長     さ", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 12)
                p.DrawString("Ｌ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 12, stringFormat01)
                p.DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 12, stringFormat01)
                p.DrawString(PR(143), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 12, stringFormat02)


                p.DrawString("配置間隔", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 13)
                p.DrawString("＠", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 13, stringFormat01)
                p.DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 13, stringFormat01)
                p.DrawString(PR(160), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 13, stringFormat02)

                p.DrawString("末　　口", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 14)
                p.DrawString("ｄ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 14, stringFormat01)
                p.DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 14, stringFormat01)
                p.DrawString(PR(144), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 14, stringFormat02)
            ' Case 3 has a single group, rows 1 to 4, with its label on row 2. The species name is
            ' printed on its own, with no caption, as in case 1.
            Case 3
                p.DrawString("杭　　木", FONTAP, Brushes.Black, (VIEWX(1) + VIEWX(2)) / 2, Y5 + Y2 * 2, stringFormat01)
                WOODNO = D(180)
                Call Wood()
                p.DrawString(WOODNAME, FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 1)

                p.DrawString("長    さ", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 2)
                p.DrawString("Ｌ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 2, stringFormat01)
                p.DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 2, stringFormat01)
                ' PR(184), PR(185) and PR(202) fill the three measured rows of this group.
                p.DrawString(PR(184), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 2, stringFormat02)

                p.DrawString("末　　口", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 3)
                p.DrawString("ｄ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 3, stringFormat01)
                p.DrawString("ｍ", FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2, Y5 + Y2 * 3, stringFormat01)
                p.DrawString(PR(185), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 3, stringFormat02)

                p.DrawString("杭本体の弾性係数", FONTAP, Brushes.Black, VIEWX(2) + 8, Y5 + Y2 * 4)

                p.DrawString("Ｅ", FONTAP, Brushes.Black, (VIEWX(3) + VIEWX(4)) / 2, Y5 + Y2 * 4, stringFormat01)

                ' The unit is shifted 4 left so the smaller FONTMP "2" can be drawn after it,
                ' raised 2 units as a superscript.
                p.DrawString(BSE6, FONTAP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 - 4, Y5 + Y2 * 4, stringFormat01)
                ' The "2" is placed at 540 + 16 = 556 with no format, so its left edge is at that
                ' x. It is drawn 2 units above the row text.
                p.DrawString("2", FONTMP, Brushes.Black, (VIEWX(4) + VIEWX(5)) / 2 + 16, Y5 + Y2 * 4 - 2)

                ' The value ends at x = 692, eight units inside the right border, like the other
                ' values.
                p.DrawString(PR(202), FONTAP, Brushes.Black, VIEWX(6) - 8, Y5 + Y2 * 4, stringFormat02)
        End Select
    End Sub
End Class
