' Prints the column timber page of the stress-calculation report and holds several form event
' handlers. The PrintPage handler draws the page frame, grid, date, number and footer, then lays
' out the timber properties, the bending and shear stress fractions, and an OK/NG verdict for
' each. Text positions come from MeasureString widths, and later blocks reuse widths measured in
' earlier ones, so the drawing order matters. The font buttons and the list box call PageSet again
' after the user changes a setting, and a timer resets the date picker to today.
Option Strict Off
Option Explicit On
Imports System.Drawing.Printing

Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Y5 starts at 100 and then moves to 420 for the bending block and to 560 for the shear block.
    ''' Superscripts use the smaller FONTMP, placed 4 px left of the measured text end and 2 px
    ''' higher than the line.
    ''' </summary>
    Private Sub PrintDocument19_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument19.PrintPage

        '-------------------------------------------ページ番号カウント＆用紙枠及び日付等の書き込み
        PNO = PNO + 1 'ページ番号カウント
        ' プリンタの描画面を取得
        PrintArea(e.Graphics)
        ' The page frame and headers are drawn before the body text, so the body is drawn over
        ' them.
        GridLine(e.Graphics)
        PageDate(e.Graphics)
        PageNumber(e.Graphics)
        PageFooter(e.Graphics)
        With e.Graphics
            ' Str gives a non-negative number a leading space, so BPNON is printed with one space
            ' in front of it.
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)
            '------------------------------------------- 使用する柱木の性能定義
            X1 = 188 : X5 = 188 : Y5 = 100   'X1,Y5は本文の左上端位置
            ' WOODNO is set before WOOD() is called, and WOODNAME is read only after that call.
            ' WOODNO also picks the PR entries used for the strength rows below.
            WOODNO = D(130)
            WOOD()
            .DrawString("    　(4)  応力度計算 ", FONTAP, Brushes.Black, 116, Y5)
            .DrawString("    　　 ＊ 柱木の諸元 ＊", FONTAP, Brushes.Black, 116, Y5 + 32)
            '---------------------------------------------------- 柱木の諸元-----------------------
            .DrawString("柱木の材種", FONTAP, Brushes.Black, X5, Y5 + 64)
            ' The width of the "せん断強度(長期)" label fixes the x where every ": value" in this block
            ' starts, so the colons line up in one column.
            LINE1 = .MeasureString("せん断強度(長期)", FONTAP).Width
            .DrawString("：" + WOODNAME, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 64)
            .DrawString("末口径", FONTAP, Brushes.Black, X5, Y5 + 96)
            ' When D(1) is 1, the diameter gets two decimals, otherwise one. For example, a
            ' product of 12.345 prints as "12.35" in the first case and "12.3" in the second.
            If D(1) = 1 Then
                DAT1 = Format(D(132) * C(112), "###,##0.00")
            Else
                DAT1 = Format(D(132) * C(112), "###,##0.0")
            End If
            .DrawString("：Ｄ＝ " + DAT1 + BSE12, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 96)
            .DrawString("断面積", FONTAP, Brushes.Black, X5, Y5 + 128)
            .DrawString("：Ａ＝ " + PR(400) + BSE12, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 128)
            LINE2 = .MeasureString("：Ａ＝ " + PR(403) + BSE12, FONTAP).Width
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 - 4, Y5 + 126)
            .DrawString("断面係数", FONTAP, Brushes.Black, X5, Y5 + 160)
            .DrawString("：Ｚ＝ " + PR(402) + BSE12, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 160)
            LINE2 = .MeasureString("：Ｚ＝ " + PR(405) + BSE12, FONTAP).Width
            ' LINE3 is the width of "：σca". It is used for all four strength rows, so each "＝"
            ' starts at the same x.
            LINE3 = .MeasureString("：σca", FONTAP).Width
            .DrawString("3", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 - 4, Y5 + 158)
            .DrawString("圧縮強度(長期)", FONTAP, Brushes.Black, X5, Y5 + 192)
            ' Each timber type takes five PR slots, and offsets 2 to 5 are the four long-term
            ' strengths. For example, WOODNO = 1 reads PR(7), PR(8), PR(9) and PR(10).
            DAT1 = PR(WOODNO * 5 + 2) + BSE6
            ' LINE4 is measured only for the compression row and reused for the tension, bending
            ' and shear rows. The value is drawn at that x with stringFormat02, and the "2"
            ' exponent goes at the same x minus 4.
            LINE4 = .MeasureString("＝ " + PR(WOODNO * 5 + 2) + BSE6, FONTAP).Width
            .DrawString("：σca", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 192)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3, Y5 + 192)
            .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4, Y5 + 192, stringFormat02)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4 - 4, Y5 + 190)
            .DrawString("引張強度(長期)", FONTAP, Brushes.Black, X5, Y5 + 224)
            DAT1 = PR(WOODNO * 5 + 3) + BSE6
            .DrawString("：σta", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 224)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3, Y5 + 224)
            .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4, Y5 + 224, stringFormat02)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4 - 4, Y5 + 222)
            .DrawString("曲げ強度(長期)", FONTAP, Brushes.Black, X5, Y5 + 256)
            DAT1 = PR(WOODNO * 5 + 4) + BSE6
            .DrawString("：σa", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 256)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3, Y5 + 256)
            .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4, Y5 + 256, stringFormat02)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4 - 4, Y5 + 254)
            .DrawString("せん断強度(長期)", FONTAP, Brushes.Black, X5, Y5 + 288)
            DAT1 = PR(WOODNO * 5 + 5) + BSE6
            .DrawString("：τa", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 288)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3, Y5 + 288)
            .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4, Y5 + 288, stringFormat02)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE3 + LINE4 - 4, Y5 + 286)
            '-----------------------------------------------------------------------------------------
            Y5 = Y5 + 32 * 10
            '-----------------------------------------------------------------------------------   曲げ応力度
            .DrawString("    　　 ＊ 曲げ応力度 ＊", FONTAP, Brushes.Black, 116, Y5)
            ' LINE1 and LINE2 are measured here and also reused by the shear block below. That
            ' block must stay after this one.
            LINE1 = .MeasureString("σ ", FONTAP).Width
            LINE2 = .MeasureString("σ ＝ ", FONTAP).Width
            LINE3 = .MeasureString(" Ｍ ", FONTAP).Width
            ' Each fraction puts its numerator at Y5+32, centred by stringFormat01 on half the
            ' measured width. The bar is at Y5+48 and the denominator just below it. The numeric
            ' version of the fraction repeats this at Y5+68 and Y5+84.
            .DrawString("Ｍ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 32, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 48, X5 + LINE2 + LINE3, Y5 + 48)
            .DrawString("σ ", FONTAP, Brushes.Black, X5, Y5 + 40)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 40)
            .DrawString("Ｚ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 48, stringFormat01)
            PTEXT(78) = PR(380) + " × 10 "
            LINE4 = .MeasureString(PTEXT(78), FONTAP).Width
            ' PTEXT(78) is both drawn and measured. Its width sets the length of the fraction bar
            ' and the x of the BSE11 exponent.
            .DrawString(PTEXT(78), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 68, stringFormat01)
            .DrawString(BSE11, FONTMP, Brushes.Black, X5 + LINE2 + LINE4 - 4, Y5 + 66)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 84, X5 + LINE2 + LINE4, Y5 + 84)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 76)
            .DrawString(PR(402), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 84, stringFormat01)
            .DrawString("＝ " + PR(381) + BSE6, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 108)
            LINE5 = .MeasureString("＝ " + PR(381) + BSE6, FONTAP).Width
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE5 - 4, Y5 + 106)
            ' C(81) <= C(82) chooses the "≦ … OK" text, and anything else chooses "＞ … NG". Equal
            ' values count as OK.
            If C(81) <= C(82) Then
                DAT1 = " ≦ σa＝ " + PR(382) + BSE6 + PPP + "OK"
            Else
                DAT1 = " ＞ σa＝ " + PR(382) + BSE6 + PPP + "NG"
            End If
            ' The width is always measured on the "≦" form, so the exponent has the same x for
            ' both verdicts.
            LINE6 = .MeasureString(" ≦ σa＝ " + PR(382) + BSE6, FONTAP).Width
            .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE1 + LINE5, Y5 + 108)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE5 + LINE6 - 4, Y5 + 106)
            '-----------------------------------------------------------------------------------------
            Y5 = Y5 + 140
            '-----------------------------------------------------------------------------------   せん断応力度
            .DrawString("    　　 ＊ せん断応力度 ＊", FONTAP, Brushes.Black, 116, Y5)
            ' Only LINE3 is measured again here, for " Ｓ ". The start x of the τ and ＝ text comes
            ' from the bending block's LINE1 and LINE2.
            LINE3 = .MeasureString(" Ｓ ", FONTAP).Width
            .DrawString("Ｓ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 32, stringFormat01)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 48, X5 + LINE2 + LINE3, Y5 + 48)
            .DrawString("τ ", FONTAP, Brushes.Black, X5, Y5 + 40)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 40)
            .DrawString("Ａ", FONTAP, Brushes.Black, X5 + LINE2 + LINE3 / 2, Y5 + 48, stringFormat01)
            ' This block follows the bending layout. The numerator PR(385) takes a literal "3"
            ' exponent and the denominator is PR(400).
            PTEXT(79) = PR(385) + " × 10 "
            LINE4 = .MeasureString(PTEXT(79), FONTAP).Width
            .DrawString(PTEXT(79), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 68, stringFormat01)
            .DrawString("3", FONTMP, Brushes.Black, X5 + LINE2 + LINE4 - 4, Y5 + 66)
            .DrawLine(Pens.Black, X5 + LINE2, Y5 + 84, X5 + LINE2 + LINE4, Y5 + 84)
            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE1, Y5 + 76)
            .DrawString(PR(400), FONTAP, Brushes.Black, X5 + LINE2 + LINE4 / 2, Y5 + 84, stringFormat01)
            .DrawString("＝ " + PR(386) + BSE6, FONTAP, Brushes.Black, X5 + LINE1, Y5 + 108)
            LINE5 = .MeasureString("＝ " + PR(386) + BSE6, FONTAP).Width
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE5 - 4, Y5 + 106)
            ' C(86) <= C(87) gives OK and a larger C(86) gives NG, the same rule as the bending
            ' check.
            If C(86) <= C(87) Then
                DAT1 = " ≦ τa＝ " + PR(387) + BSE6 + PPP + "OK"
            Else
                DAT1 = " ＞ τa＝ " + PR(387) + BSE6 + PPP + "NG"
            End If
            LINE6 = .MeasureString(" ≦ τa＝ " + PR(387) + BSE6, FONTAP).Width
            .DrawString(DAT1, FONTAP, Brushes.Black, X5 + LINE1 + LINE5, Y5 + 108)
            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE5 + LINE6 - 4, Y5 + 106)
        End With
    End Sub
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each tick overwrites the picker with today's date, so a date the user picked lasts only
        ' until the next tick.
        DateTimePickerA.Value = Today
    End Sub

    ''' <summary>
    ''' The dialog result is not checked. PageSet and Show run in a separate Try, so they run
    ''' whether the user confirmed or cancelled, and even when the dialog raised an error.
    ''' </summary>
    Private Sub ButtonFA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonFA.Click
        Try
            FontDialogA.ShowEffects = True
            FontDialogA.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Try
            PageSet()
            Me.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as ButtonFA for font dialog B. Errors are shown in a message box and not rethrown.
    ''' </summary>
    Private Sub ButtonFB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonFB.Click
        Try
            FontDialogB.ShowEffects = True
            FontDialogB.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Try
            PageSet()
            Me.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as ButtonFA for font dialog C.
    ''' </summary>
    Private Sub ButtonFC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonFC.Click
        Try
            FontDialogC.ShowEffects = True
            FontDialogC.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Try
            PageSet()
            Me.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    Private Sub CheckBoxA_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxA.CheckedChanged

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Val reads the first two characters of the selected item, so "05…" becomes 5 and
        ' non-numeric text becomes 0. PageSet runs after NumericUpDown1 is updated.
        NumericUpDown1.Value = Val(Microsoft.VisualBasic.Left(ListBox1.SelectedItem, 2))
        PageSet()
    End Sub

    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

End Class
