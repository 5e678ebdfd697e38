' Renders one printed page of a load summary table for a retaining wall stability check, as the
' PrintPage handler of PrintDocument7. Each call advances the shared page counter PNO and draws
' the common page frame, date, number and footer through shared helpers. It then sketches the wall
' section, choosing the layout and helper calls from the type code in D(0). Below the sketch it
' rules a grid whose row count depends on D(0) and fills it with preformatted strings from the
' shared PR array, so PR has to be filled before printing. All positions are fixed page
' coordinates.
Imports System.Drawing.Printing
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    Private Sub PrintDocument7_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument7.PrintPage

        ' PNO is shared state and is incremented before PageNumber runs, so the number drawn on
        ' this page reflects the increment; nothing here resets it, so its value carries over from
        ' earlier pages.
        PNO += 1

        Call PrintArea(e.Graphics)
        Call GridLine(e.Graphics)
        Call PageDate(e.Graphics)
        Call PageNumber(e.Graphics)
        Call PageFooter(e.Graphics)

        With e.Graphics
            ' BPNON is printed through Str, which puts a leading space before non-negative
            ' numbers, near the lower left of the page.
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)
            ' The sketch origin and size are written to the shared fields PLANX1, PLANY1,
            ' PLANSIZEX and PLANSIZEY before DOATU and the other helpers run, so those helpers
            ' read them; type 3 starts further right at x=350 and is drawn smaller at 250. A D(0)
            ' other than 1, 2 or 3 draws no sketch and leaves these fields as they were.
            Select Case D(0)
                Case 1
                    PLANX1 = 200
                    PLANY1 = 200
                    PLANSIZEX = 260
                    PLANSIZEY = 260
                    Call DOATU(e.Graphics)
                    Call ZAHYOU(e.Graphics)
                    Call DODOME(e.Graphics)
                Case 2
                    PLANX1 = 200
                    PLANY1 = 180
                    PLANSIZEX = 260
                    PLANSIZEY = 260
                    Call DOATU(e.Graphics)
                    Call KIWAKU(e.Graphics)
                    Call KIWAKUTUME(e.Graphics)
                Case 3
                    PLANX1 = 350
                    PLANY1 = 200
                    PLANSIZEX = 250
                    PLANSIZEY = 250
                    Call DOATU(e.Graphics)
                    Call ZAHYOU(e.Graphics)
                    Call MOKU(e.Graphics)
            End Select

            ' Y5 anchors the table: J = 164 + 384 = 548, the y of the table's top border.
            X5 = 188
            Y5 = 164
            X6 = 312

            .DrawString("§4.　重力式壁体としての安定計算", FONTAP, Brushes.Black, 116, 100)
            .DrawString("　　1.　荷重の集計（Ｂ点の断面力）", FONTAP, Brushes.Black, 116, 132)
            J = Y5 + 384

            ' J2 is the index of the last ruled data line; type 1 adds two rows for 控木 and 横木, so
            ' lines run from 596 to 764 (seven rows) or to 812 (nine rows).
            J2 = 7
            If D(0) = 1 Then J2 = 9

            ' The two header rows span J to J+48; the line at J+24 starts at x=392 so only the arm
            ' and moment headings split into X/Y and Mx/My, and the diagonal marks the corner
            ' cell.
            .DrawLine(Pens.Black, 104, J, 728, J)
            .DrawLine(Pens.Black, 392, J + 24, 728, J + 24)
            .DrawLine(Pens.Black, 104, J, 216, J + 48)
            J3 = J + 48


            ' After the loop J4 holds the last line, J3 + J2*24, where most vertical borders stop.
            For I = 0 To J2
                J4 = J3 + I * 24
                .DrawLine(Pens.Black, 104, J4, 728, J4)
            Next

            ' One extra row below the grid, spanning only the moment columns 536 to 728, holds the
            ' Mx－My result.
            .DrawLine(Pens.Black, 536, J4 + 24, 728, J4 + 24)

            ' The 464 and 632 dividers start at J+24 so the arm and moment headings span two
            ' subcolumns; the 536, 632 and 728 borders run one row further to enclose the extra
            ' row.
            .DrawLine(Pens.Black, 104, J, 104, J4)
            .DrawLine(Pens.Black, 216, J, 216, J4)
            .DrawLine(Pens.Black, 304, J, 304, J4)
            .DrawLine(Pens.Black, 392, J, 392, J4)
            .DrawLine(Pens.Black, 464, J + 24, 464, J4)
            .DrawLine(Pens.Black, 536, J, 536, J4 + 24)
            .DrawLine(Pens.Black, 632, J + 24, 632, J4 + 24)
            .DrawLine(Pens.Black, 728, J, 728, J4 + 24)

            ' Headings use stringFormat01 near each column centre (348 = (304+392)/2), while
            ' values use stringFormat02 four units left of the column's right border; text sits 5
            ' units below its ruled line.
            .DrawString("鉛直力", FONTAP, Brushes.Black, 264, J + 5, stringFormat01)
            .DrawString("水平力", FONTAP, Brushes.Black, 348, J + 5, stringFormat01)
            .DrawString("アーム長", FONTAP, Brushes.Black, 464, J + 5, stringFormat01)
            .DrawString("曲げモーメント", FONTAP, Brushes.Black, 632, J + 5, stringFormat01)
            .DrawString("Ｖ(" & BSE1 & ")", FONTAP, Brushes.Black, 264, J + 29, stringFormat01)
            .DrawString("Ｈ(" & BSE1 & ")", FONTAP, Brushes.Black, 348, J + 29, stringFormat01)
            .DrawString("Ｘ(m)", FONTAP, Brushes.Black, 428, J + 29, stringFormat01)
            .DrawString("Ｙ(m)", FONTAP, Brushes.Black, 500, J + 29, stringFormat01)
            .DrawString("Mx(" & BSE10 & ")", FONTAP, Brushes.Black, 584, J + 29, stringFormat01)
            .DrawString("My(" & BSE10 & ")", FONTAP, Brushes.Black, 682, J + 29, stringFormat01)
            .DrawString("背面土土圧", FONTAP, Brushes.Black, 160, J + 53, stringFormat01)
            .DrawString("背面土粘着力", FONTAP, Brushes.Black, 160, J + 77, stringFormat01)
            .DrawString("荷載荷重土圧", FONTAP, Brushes.Black, 160, J + 101, stringFormat01)
            .DrawString("壁　　体", FONTAP, Brushes.Black, 160, J + 125, stringFormat01)
            ' J6 tracks the next label's y, so the two member rows for type 1 push the remaining
            ' labels down by 48.
            J6 = J + 149

            If D(0) = 1 Then
                .DrawString("控　　木", FONTAP, Brushes.Black, 160, J6, stringFormat01)
                .DrawString("横　　木", FONTAP, Brushes.Black, 160, J6 + 24, stringFormat01)
                J6 = J6 + 48
            End If

            .DrawString("上載土砂", FONTAP, Brushes.Black, 160, J6, stringFormat01)
            .DrawString("載荷荷重", FONTAP, Brushes.Black, 160, J6 + 24, stringFormat01)
            .DrawString("計", FONTAP, Brushes.Black, 160, J6 + 48, stringFormat01)
            ' Values start at J+53, the first data row; each group of six is the V, H, X, Y, Mx
            ' and My entries of one row, and J5 advances 24 per row in step with the labels.
            J5 = J + 53
            .DrawString(PR(311), FONTAP, Brushes.Black, 300, J5, stringFormat02)
            .DrawString(PR(308), FONTAP, Brushes.Black, 388, J5, stringFormat02)
            .DrawString(PR(620), FONTAP, Brushes.Black, 460, J5, stringFormat02)
            .DrawString(PR(621), FONTAP, Brushes.Black, 532, J5, stringFormat02)
            .DrawString(PR(333), FONTAP, Brushes.Black, 628, J5, stringFormat02)
            .DrawString(PR(330), FONTAP, Brushes.Black, 724, J5, stringFormat02)
            J5 = J5 + 24

            ' The second row reads the 313/310/624/625/335/332 group and the third the
            ' 312/309/622/623/334/331 group, so PR indices do not follow row order here.
            .DrawString(PR(313), FONTAP, Brushes.Black, 300, J5, stringFormat02)
            .DrawString(PR(310), FONTAP, Brushes.Black, 388, J5, stringFormat02)
            .DrawString(PR(624), FONTAP, Brushes.Black, 460, J5, stringFormat02)
            .DrawString(PR(625), FONTAP, Brushes.Black, 532, J5, stringFormat02)
            .DrawString(PR(335), FONTAP, Brushes.Black, 628, J5, stringFormat02)
            .DrawString(PR(332), FONTAP, Brushes.Black, 724, J5, stringFormat02)

            J5 = J5 + 24

            .DrawString(PR(312), FONTAP, Brushes.Black, 300, J5, stringFormat02)
            .DrawString(PR(309), FONTAP, Brushes.Black, 388, J5, stringFormat02)
            .DrawString(PR(622), FONTAP, Brushes.Black, 460, J5, stringFormat02)
            .DrawString(PR(623), FONTAP, Brushes.Black, 532, J5, stringFormat02)
            .DrawString(PR(334), FONTAP, Brushes.Black, 628, J5, stringFormat02)
            .DrawString(PR(331), FONTAP, Brushes.Black, 724, J5, stringFormat02)

            J5 = J5 + 24

            ' The wall row takes its vertical force from PR(329) for type 1 and PR(315) otherwise;
            ' the short lines at J5+7 fill the H and My cells, which hold no value in this row.
            If D(0) = 1 Then
                .DrawString(PR(329), FONTAP, Brushes.Black, 300, J5, stringFormat02)
            Else
                .DrawString(PR(315), FONTAP, Brushes.Black, 300, J5, stringFormat02)
            End If
            .DrawLine(Pens.Black, 324, J5 + 7, 372, J5 + 7)
            .DrawString(PR(316), FONTAP, Brushes.Black, 460, J5, stringFormat02)
            .DrawString(PR(317), FONTAP, Brushes.Black, 532, J5, stringFormat02)
            .DrawString(PR(336), FONTAP, Brushes.Black, 628, J5, stringFormat02)
            .DrawLine(Pens.Black, 652, J5 + 7, 708, J5 + 7)

            J5 = J5 + 24

            ' For type 1 the two member rows read V from PR(326) and PR(328) and Mx from PR(339)
            ' and PR(340), and reuse the wall's arm lengths PR(316) and PR(317).
            If D(0) = 1 Then
                For I = 0 To 1
                    .DrawString(PR(326 + I * 2), FONTAP, Brushes.Black, 300, J5, stringFormat02)
                    .DrawLine(Pens.Black, 324, J5 + 7, 372, J5 + 7)
                    .DrawString(PR(316), FONTAP, Brushes.Black, 460, J5, stringFormat02)
                    .DrawString(PR(317), FONTAP, Brushes.Black, 532, J5, stringFormat02)
                    .DrawString(PR(339 + I), FONTAP, Brushes.Black, 628, J5, stringFormat02)
                    .DrawLine(Pens.Black, 652, J5 + 7, 708, J5 + 7)
                    J5 = J5 + 24
                Next
            End If
            ' I=0 gives PR(319), PR(320), PR(321) and PR(337) for the 上載土砂 row; I=1 gives PR(322),
            ' PR(323), PR(324) and PR(338) for the 載荷荷重 row.
            For I = 0 To 1
                .DrawString(PR(319 + I * 3), FONTAP, Brushes.Black, 300, J5, stringFormat02)
                .DrawLine(Pens.Black, 324, J5 + 7, 372, J5 + 7)
                .DrawString(PR(320 + I * 3), FONTAP, Brushes.Black, 460, J5, stringFormat02)
                .DrawString(PR(321 + I * 3), FONTAP, Brushes.Black, 532, J5, stringFormat02)
                .DrawString(PR(337 + I), FONTAP, Brushes.Black, 628, J5, stringFormat02)
                .DrawLine(Pens.Black, 652, J5 + 7, 708, J5 + 7)
                J5 = J5 + 24
            Next
            ' The total row has V and H sums but no arm length, so dashes fill both X and Y cells;
            ' Mx comes from PR(342) and My from PR(341).
            .DrawString(PR(344), FONTAP, Brushes.Black, 300, J5, stringFormat02)
            .DrawString(PR(345), FONTAP, Brushes.Black, 388, J5, stringFormat02)
            .DrawLine(Pens.Black, 412, J5 + 7, 444, J5 + 7)
            .DrawLine(Pens.Black, 484, J5 + 7, 516, J5 + 7)
            .DrawString(PR(342), FONTAP, Brushes.Black, 628, J5, stringFormat02)
            .DrawString(PR(341), FONTAP, Brushes.Black, 724, J5, stringFormat02)
            J5 = J5 + 24
            ' This lands in the extra row below the grid, with the label ending near x=630 and
            ' PR(343) in the My column.
            .DrawString("Mx－My＝", FONTAP, Brushes.Black, 630, J5, stringFormat02)
            .DrawString(PR(343), FONTAP, Brushes.Black, 724, J5, stringFormat02)
        End With
    End Sub
End Class
