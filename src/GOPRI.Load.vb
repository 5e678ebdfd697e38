' Reads one saved calculation from a random-access data file into form-level arrays, turns the
' values into print-ready strings, and sets up the print preview and a contents list. GOPRI_Load
' fetches records by fixed record number into R, D, C, X, Y, LINEX and LINEY. It then builds PR as
' text copies of records 3 to 1000 and re-formats selected entries according to the flag D(1) and
' the branch value D(0). From these it fills PTEXT with angle expressions and the BSE unit labels,
' and chooses PageCount(4), which selects the set of contents entries added to ListBox1. The check
' box handlers re-enable, in pairs, the group boxes and numeric inputs that Load leaves disabled.
Imports System.Drawing.Printing

Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    Private Sub GOPRI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A flag value of 999 skips the whole load, so no file is read and no arrays, print
        ' strings or contents entries are filled.
        If NEWF = 999 Then
            Exit Sub
        End If

        '出力グラフのパスを取得
        Dim folder As String
        ' The image paths depend on the working directory at load time, not on the executable's
        ' folder, so the program must be started where MD2.BMP, MD3.BMP and MD4.BMP live.
        folder = System.IO.Directory.GetCurrentDirectory() '(捜したいパス)
        GRAPPATH1 = System.IO.Path.Combine(folder, "MD2.BMP") '(捜したいファイル名)
        GRAPPATH2 = System.IO.Path.Combine(folder, "MD3.BMP") '(捜したいファイル名)
        GRAPPATH3 = System.IO.Path.Combine(folder, "MD4.BMP") '(捜したいファイル名)

        'データファイルＯＰＥＮ
        filenum = FreeFile()
        ' Random mode reads by 1-based record number, so every FileGet below names its record
        ' directly and the order of the reads does not matter.
        FileOpen(filenum, savefile, OpenMode.Random)
        ' Records 1 and 2 hold the title and company name; numeric data starts at record 3.
        FileGet(filenum, TITLE, 1)
        FileGet(filenum, ComName, 2)

        '読み込み（計算データ）
        For I = 0 To 1000
            ' R(I) comes from record I+3, so R(0) to R(1000) cover records 3 to 1003.
            J = I + 3
            FileGet(filenum, R(I), J)
        Next I
        For I = 0 To 229
            J = I + 3
            FileGet(filenum, D(I), J)
        Next I
        For I = 0 To 230
            ' C(I) comes from record I+300, so the later PR(300+I) entries re-format the same
            ' record that C(I) holds.
            J = I + 300
            FileGet(filenum, C(I), J)
        Next I
        J = 600
        ' X and Y are interleaved from record 600: X(I) is record 600+2I and Y(I) is 601+2I, so
        ' I=5 gives records 610 and 611, and I=99 ends at 799.
        For I = 0 To 99
            FileGet(filenum, X(I), J)
            FileGet(filenum, Y(I), J + 1)
            J = J + 2
        Next I
        J = 800
        ' Same interleave from record 800, ending at record 999 for LINEX(99) and LINEY(99).
        For I = 0 To 99
            FileGet(filenum, LINEX(I), J)
            FileGet(filenum, LINEY(I), J + 1)
            J = J + 2
        Next I
        ' Record 50 is inside the range already read into R and D, so KYODO reads the record D(47)
        ' came from, converted to KYODO's own type.
        FileGet(filenum, KYODO, 50)
        LINE1 = Len(ComName)

        ' Example: Y(3)=1.0 and Y(5)=4.0 give H1=3, PTEXT(0)="3.000", HDAT1="1.000" and
        ' HDAT2="1.500".
        H1 = Y(5) - Y(3)
        PTEXT(0) = Format(H1, "##0.000")

        HDAT1 = Format(H1 / 3, "##0.000")
        HDAT2 = Format(H1 / 2, "##0.000")

        Me.TextBoxC.Text = ComName

        '印刷用変数に格納
        '初期化************************************************
        For I = 1 To 200
            ' The loop starts at 1, so PTEXT(0) set above survives; starting it at 0 would erase
            ' the height text.
            PTEXT(I) = ""
        Next I
        '**********************************************

        PR(1) = TITLE
        PR(2) = ComName
        For I = 3 To 1000
            ' Every record from 3 to 1000 is first copied into PR with three decimals; the blocks
            ' below overwrite only chosen entries with other patterns, so any entry they skip
            ' keeps this default.
            FileGet(filenum, A, I)
            PR(I) = Format(A, "###,##0.000")
        Next I
        ' C(100), C(103), C(106) and C(109) keep three decimals only when D(1)=1; otherwise they
        ' are rounded to whole numbers, so 12345.6789 prints as "12,345.679" or "12,346".
        If D(1) = 1 Then
            For I = 100 To 109 Step 3
                PR(300 + I) = Format(C(I), "###,###,##0.000")
            Next I
        Else
            For I = 100 To 109 Step 3
                PR(300 + I) = Format(C(I), "###,###,##0")
            Next I
        End If
        ' The next two loops step by 3 from 101 and from 102, so each group of three C values gets
        ' one fixed-format entry and two in exponent form, for example 0.00123 as "1.230000E-3".
        For I = 101 To 110 Step 3
            PR(300 + I) = Format(C(I), "0.000000E+0")
        Next I
        For I = 102 To 111 Step 3
            PR(300 + I) = Format(C(I), "0.000000E+0")
        Next I

        ' Only the exact value 2 uses this pattern: for each I1 in 4, 9, …, 29 it re-formats D(I1)
        ' to D(I1+3). It skips D(8), D(13), D(18), D(23) and D(28), so PR(11) keeps its
        ' three-decimal text.
        If D(1) = 2 Then
            For I1 = 4 To 29 Step 5
                For I = 0 To 3
                    PR(3 + I1 + I) = Format(D(I1 + I), "###,##0.00")
                Next I
            Next I1
        Else
            ' Any D(1) other than 2, including values other than 1, re-formats all of D(3) to
            ' D(32) into PR(6) to PR(35) with two decimals.
            For I = 3 To 32
                PR(3 + I) = Format(D(I), "###,##0.00")
            Next
        End If

        '土質条件による各分岐
        Select Case D(0)
            ' Because PR(k+3) is the text of D(k)'s record, PTEXT(1), PTEXT(2) and PTEXT(3) are
            ' the formatted forms of the FAI, BETA and DELTA values set just below.
            Case 1
                PTEXT(1) = PR(117)
                PTEXT(2) = PR(119)
                PTEXT(3) = PR(120)
                FAI = D(114)
                BETA = D(116)
                DELTA = D(117)
                PTEXT(10) = PR(123)
                PTEXT(12) = PR(116)
                PTEXT(13) = PR(115)
                PTEXT(14) = PR(118)
                PTEXT(15) = PR(124)
                PTEXT(16) = PR(121)
                PTEXT(17) = PR(125)
                Q = D(118)
                QT1 = D(120)
            ' Same pairing as the first branch, shifted: PR(148), PR(150) and PR(151) are the
            ' texts of D(145), D(147) and D(148).
            Case 2
                PTEXT(1) = PR(148)
                PTEXT(2) = PR(150)
                PTEXT(3) = PR(151)
                FAI = D(145)
                BETA = D(147)
                DELTA = D(148)
                PTEXT(10) = PR(156)
                PTEXT(12) = PR(147)
                PTEXT(13) = PR(152)
                PTEXT(14) = PR(149)
                PTEXT(15) = PR(157)
                PTEXT(16) = PR(154)
                PTEXT(17) = PR(164)
                Q = D(151)
                QT1 = D(153)

                ' PR(365) gets five decimals when D(1)=1 and four otherwise; the other C entries
                ' in this branch use fixed patterns whatever the flag.
                If D(1) = 1 Then
                    PR(365) = Format(C(65), "###,##0.00000")
                Else
                    PR(365) = Format(C(65), "###,##0.0000")
                End If

                PR(360) = Format(C(60), "###,##0.0000")
                PR(363) = Format(C(63), "###,##0.0000")
                PR(364) = Format(C(64), "###,##0.0000")
                PR(371) = Format(C(71), "###,##0.0000")
                PR(372) = Format(C(72), "###,##0.0000")
                PR(373) = Format(C(73), "###,##0.0000")
                PR(379) = Format(C(79), "###,##0.0000")
                PR(380) = Format(C(80), "###,##0.0000")
                PR(383) = Format(C(83), "###,##0.0000")
                PR(384) = Format(C(84), "###,##0.0000")
                PR(385) = Format(C(85), "###,##0.0000")
                PR(370) = Format(C(70), "###,##0")
                For I = 66 To 69
                    PR(300 + I) = Format(C(I), "###,##0.00")
                Next I
                For I = 74 To 77
                    PR(300 + I) = Format(C(I), "###,##0.00")
                Next I
                PR(381) = Format(C(81), "###,##0.00")
                PR(382) = Format(C(82), "###,##0.00")
                PR(386) = Format(C(86), "###,##0.00")
                PR(387) = Format(C(87), "###,##0.00")
            ' Again PR(191), PR(193) and PR(194) match D(188), D(190) and D(191). The exponent
            ' entries replace the default three-decimal text for very small or very large values.
            Case 3
                PTEXT(1) = PR(191)
                PTEXT(2) = PR(193)
                PTEXT(3) = PR(194)
                FAI = D(188)
                BETA = D(190)
                DELTA = D(191)
                PTEXT(10) = PR(199)
                PTEXT(12) = PR(190)
                PTEXT(13) = PR(195)
                PTEXT(14) = PR(192)
                PTEXT(15) = PR(200)
                PTEXT(16) = PR(197)
                PTEXT(17) = PR(205)
                Q = D(194)
                QT1 = D(196)
                PR(202) = Format(D(199), "0.000000E+0")
                PR(210) = Format(D(207), "0.000000E+0")
                PR(362) = Format(C(62), "0.000000E+0")
                PR(363) = Format(C(63), "0.000000E+0")
                PR(366) = Format(C(66), "###,##0.0000")
                PR(367) = Format(C(67), "###,##0.00")
                PR(368) = Format(C(68), "###,##0.00")
                '単位フラグを見て設定（曲げモーメント）
                If (D(1) = 1) Then
                    PR(203) = Format(D(200), "###,##0.000")
                Else
                    PR(203) = Format(D(200), "###,###,##0.0")
                End If
        End Select
        ' FAI, BETA, DELTA and C(0) are combined only by adding and subtracting. If D(0) is not 1,
        ' 2 or 3, FAI, BETA and DELTA keep whatever values they held before this load.
        COS1 = FAI - C(0)
        COS2 = C(0) + DELTA
        SIN1 = FAI + DELTA
        COS3 = C(0) - BETA
        ' The difference is clamped at zero: FAI=30 and BETA=35 give SIN2=0, while FAI=30 and
        ' BETA=20 give 10.
        If BETA > FAI Then
            SIN2 = 0
        Else
            SIN2 = FAI - BETA
        End If
        ' Each angle is printed to three decimals inside a cos or sin label, for example COS1=12.5
        ' gives "cos  (12.500)".
        PTEXT(4) = "cos  (" & Format(COS1, "##0.000") & ")"
        PTEXT(5) = "cos  (" & Format(C(0), "##0.000") & ")"
        PTEXT(6) = "cos(" & Format(COS2, "##0.000") & ")"
        PTEXT(7) = "sin(" & Format(SIN1, "##0.000") & ")"
        PTEXT(8) = "sin(" & Format(SIN2, "##0.000") & ")"
        PTEXT(9) = "cos(" & Format(COS3, "##0.000") & ")"
        ' PTEXT(11) shows the same angle as PTEXT(6), C(0)+DELTA, but under a sine label.
        PTEXT(11) = "sin(" & Format(COS2, "##0.000") & ")"

        '単位フラグを見てそれぞれ設定
        If D(1) = 1 Then
            ' With D(1)=1, the tf, kg and cm labels are used.
            BSE1 = " tf "
            BSE2 = " tf/m "
            BSE3 = " tf/m2 "
            BSE4 = " tf/m3 "
            BSE5 = " kg "
            BSE6 = " kg/cm "
            BSE7 = " kg/cm2 "
            BSE8 = " kg/cm3 "
            BSE9 = "0.80"
            BSE10 = " tf・m "
            BSE11 = "5"
            BSE12 = " cm "
            ' PR(210) is set here for every D(0) branch, scaled by 10 in this unit set: D(199)=1.5
            ' gives "1.500000E+1".
            PR(210) = Format(D(199) * 10, "0.000000E+0")
            BSE13 = " kg/cm "
        Else
            ' Any D(1) other than 1 falls here, so a value that is neither 1 nor 2 prints kN, N
            ' and mm labels while still using the full two-decimal D re-format above.
            BSE1 = " kN "
            BSE2 = " kN/m "
            BSE3 = " kN/m2 "
            BSE4 = " kN/m3 "
            BSE5 = " N "
            BSE6 = " N/mm "
            BSE7 = " N/mm2 "
            BSE8 = " N/mm3 "
            BSE9 = "8.0"
            BSE10 = " kN・m "
            BSE11 = "6"
            BSE12 = " mm "
            ' In this unit set the scale is 1000, so D(199)=1.5 gives "1.500000E+3".
            PR(210) = Format(D(199) * 1000, "0.000000E+0")
            BSE13 = " kN/m "
        End If

        '計算条件   
        If KYODO = 1 Then PPP = "  (長期)  ------ " Else PPP = "  (短期)  ------ "

        'ページ数の計算
        '初期化
        For I = 0 To 20
            ' Only PageCount(4) is set below; entries 0 to 20 are cleared first so that no count
            ' from an earlier load remains.
            PageCount(I) = 0
        Next

        '高さによって分岐
        If X(4) < X(2) Then
            '土質条件
            Select Case D(0)
                ' When X(4) < X(2), D(0)=1, 2 and 3 map to 2, 4 and 6. Any other D(0) leaves
                ' PageCount(4) at 0.
                Case 1
                    PageCount(4) = 2
                Case 2
                    PageCount(4) = 4
                Case 3
                    PageCount(4) = 6
            End Select

        Else
            '土質条件
            Select Case D(0)
                ' Equal X values also take this branch, giving 1, 3 and 5 for D(0)=1, 2 and 3.
                Case 1
                    PageCount(4) = 1
                Case 2
                    PageCount(4) = 3
                Case 3
                    PageCount(4) = 5
            End Select

        End If

        'ファイルＣＬＯＳＥ
        FileClose(filenum)

        ' Set only after the data file is closed, so every value above is in place before the
        ' preview controls are shown.
        WAKUSEN = 1

        Me.PrintPreviewControl1.Visible = True
        Me.PrintPreviewControl1.Columns = 1
        ' The contents entries start with "0:", so the viewer begins at 0.
        Me.NumericUpDown1.Value = 0

        ' All six group boxes start disabled. Load does not read the check boxes, so the enabled
        ' state follows a box only after that box's first change.
        Me.GroupBoxA.Enabled = False
        Me.GroupBoxB.Enabled = False
        Me.GroupBoxC.Enabled = False

        Me.GroupBoxA2.Enabled = False
        Me.GroupBoxB2.Enabled = False
        Me.GroupBoxC2.Enabled = False

        Me.NumericUpDownAX.Enabled = False
        Me.NumericUpDownAY.Enabled = False
        Me.NumericUpDownBX.Enabled = False
        Me.NumericUpDownBY.Enabled = False
        Me.NumericUpDownCX.Enabled = False
        Me.NumericUpDownCY.Enabled = False

        '目次作成
        BPNOM = 20
        ' BPNOM is set just before the contents list, whose every entry starts with a number and a
        ' colon.
        Me.ListBox1.Items.Add("")
        Me.ListBox1.Items.Add("0:  ***   目　　　次   ***")
        Me.ListBox1.Items.Add("")

        Me.ListBox1.Items.Add(" 1:§1.設計要旨")
        Me.ListBox1.Items.Add(" 1:§2.設計条件")
        Me.ListBox1.Items.Add(" 1:　1.設計条件")
        Me.ListBox1.Items.Add(" 3:§3.設計荷重")
        Me.ListBox1.Items.Add(" 3:　1.土圧の計算")
        Me.ListBox1.Items.Add(" 3:　 (1)主働土圧係数の計算")
        Me.ListBox1.Items.Add(" 4: 　(2)主働土圧力の計算(単位幅1ｍ当り)")
        Me.ListBox1.Items.Add(" 6:　2.壁体自重の計算")
        ' Each PageCount(4) value adds its own contents block; values 1 to 6 are the only ones
        ' handled, so a count of 0 leaves only the heading lines.
        Select Case PageCount(4)
            Case 1
                Me.ListBox1.Items.Add(" 6:　 (1)壁体全体（ABCD）体積")
                Me.ListBox1.Items.Add(" 6: 　(2)控木・横木控除後の壁体（ABCD）重量")
                Me.ListBox1.Items.Add(" 6: 　(3)壁体（ABCD）の図心位置")
                Me.ListBox1.Items.Add(" 7: 　(4)壁体部控木体積・重量")
                Me.ListBox1.Items.Add(" 7: 　(5)壁体部横木体積・重量")
                Me.ListBox1.Items.Add(" 8:§4.重力式壁体としての安定計算")
                Me.ListBox1.Items.Add(" 8:  1.荷重の集計")
                Me.ListBox1.Items.Add(" 9:  2.安定計算（直接基礎）")
                Me.ListBox1.Items.Add(" 9:   (1)転倒に対する安定計算")
                Me.ListBox1.Items.Add("10:   (2)滑動に対する安定計算")
                Me.ListBox1.Items.Add("11:   (3)支持に対する安定計算")
            ' This block matches value 1 but adds the sections on the soil above and the surcharge
            ' load, so the numbers of the later entries move up by 2, for example §4 at 10 instead
            ' of 8.
            Case 2
                Me.ListBox1.Items.Add(" 6: 　(1)壁体全体（ABCD）体積")
                Me.ListBox1.Items.Add(" 6: 　(2)控木・横木控除後の壁体（ABCD）重量")
                Me.ListBox1.Items.Add(" 6: 　(3)壁体（ABCD）の図心位置")
                Me.ListBox1.Items.Add(" 7: 　(4)壁体部控木体積・重量")
                Me.ListBox1.Items.Add(" 7: 　(5)壁体部横木体積・重量")
                Me.ListBox1.Items.Add(" 8:　3.上載土砂重量の計算")
                Me.ListBox1.Items.Add(" 8: 　(1)上載土砂（DEF）体積")
                Me.ListBox1.Items.Add(" 8: 　(2)上載土砂（DEF）重量")
                Me.ListBox1.Items.Add(" 8: 　(3)上載土砂（DEF）の図心位置")
                Me.ListBox1.Items.Add(" 9:　4.上載荷重の計算")
                Me.ListBox1.Items.Add(" 9: 　(1)上載荷重（E～F）")
                Me.ListBox1.Items.Add(" 9: 　(2)上載荷重（E～F）の図心位置")
                Me.ListBox1.Items.Add("10:§4.重力式壁体としての安定計算")
                Me.ListBox1.Items.Add("10:  1.荷重の集計")
                Me.ListBox1.Items.Add("11:  2.安定計算（直接基礎）")
                Me.ListBox1.Items.Add("11:   (1)転倒に対する安定計算")
                Me.ListBox1.Items.Add("12:   (2)滑動に対する安定計算")
                Me.ListBox1.Items.Add("13:   (3)支持に対する安定計算")
            ' Values 3 and 4 add §5 and §6 sections, and 4 again inserts the soil and surcharge
            ' sections, moving §4 from 7 to 9.
            Case 3
                Me.ListBox1.Items.Add(" 6:　 (1)壁体全体（A'B'C'D'）体積")
                Me.ListBox1.Items.Add(" 6: 　(2)壁体全体（A'B'C'D'）重量")
                Me.ListBox1.Items.Add(" 6: 　(3)壁体全体（A'B'C'D'）の図心位置")
                Me.ListBox1.Items.Add(" 7:§4.重力式壁体としての安定計算")
                Me.ListBox1.Items.Add(" 7:  1.荷重の集計")
                Me.ListBox1.Items.Add(" 8:  2.安定計算（直接基礎）")
                Me.ListBox1.Items.Add(" 8:   (1)転倒に対する安定計算")
                Me.ListBox1.Items.Add(" 9:   (2)滑動に対する安定計算")
                Me.ListBox1.Items.Add("10:   (3)支持に対する安定計算")
                Me.ListBox1.Items.Add("11:§5.セル壁体としての安定計算")
                Me.ListBox1.Items.Add("11:  1.土圧の計算")
                Me.ListBox1.Items.Add("11:   (1)中詰土の主働土圧係数の計算")
                Me.ListBox1.Items.Add("11:   (2)中詰土の受動土圧係数の計算")
                Me.ListBox1.Items.Add("11:  2.中詰土の塑性化時のせん断変形に対する抵抗モーメント（北島式）")
                Me.ListBox1.Items.Add("11:  3.セル壁体の安全率")
                Me.ListBox1.Items.Add("12:§6.枠材の設計")
                Me.ListBox1.Items.Add("12:  1.枠部材の設計手法")
                Me.ListBox1.Items.Add("12:  2.各部材の使用部材と断面性能")
                Me.ListBox1.Items.Add("13:  3.壁材（立成木）の設計")
                Me.ListBox1.Items.Add("13:   (1)荷重")
                Me.ListBox1.Items.Add("13:   (2)反力")
                Me.ListBox1.Items.Add("13:   (3)断面力")
                Me.ListBox1.Items.Add("14:   (4)応力度計算")
                Me.ListBox1.Items.Add("15:  4.下部水平材（貫木）の設計")
                Me.ListBox1.Items.Add("15:   (1)荷重")
                Me.ListBox1.Items.Add("15:   (2)反力")
                Me.ListBox1.Items.Add("15:   (3)断面力")
                Me.ListBox1.Items.Add("16:   (4)応力度計算")
                Me.ListBox1.Items.Add("17:  5.柱材（柱木）の設計")
                Me.ListBox1.Items.Add("17:   (1)荷重")
                Me.ListBox1.Items.Add("17:   (2)反力")
                Me.ListBox1.Items.Add("17:   (3)断面力")
                Me.ListBox1.Items.Add("18:   (4)応力度計算")
            Case 4
                Me.ListBox1.Items.Add(" 6:　 (1)壁体全体（A'B'C'D'）体積")
                Me.ListBox1.Items.Add(" 6: 　(2)壁体全体（A'B'C'D'）重量")
                Me.ListBox1.Items.Add(" 6: 　(3)壁体全体（A'B'C'D'）の図心位置")
                Me.ListBox1.Items.Add(" 7:　3.上載土砂重量の計算")
                Me.ListBox1.Items.Add(" 7: 　(1)上載土砂（DEF）体積")
                Me.ListBox1.Items.Add(" 7: 　(2)上載土砂（DEF）重量")
                Me.ListBox1.Items.Add(" 7: 　(3)上載土砂（DEF）の図心位置")
                Me.ListBox1.Items.Add(" 8:　4.上載荷重の計算")
                Me.ListBox1.Items.Add(" 8: 　(1)上載荷重（E～F）")
                Me.ListBox1.Items.Add(" 8: 　(2)上載荷重（E～F）の図心位置")
                Me.ListBox1.Items.Add(" 9:§4.重力式壁体としての安定計算")
                Me.ListBox1.Items.Add(" 9:  1.荷重の集計")
                Me.ListBox1.Items.Add("10:  2.安定計算（直接基礎）")
                Me.ListBox1.Items.Add("10:   (1)転倒に対する安定計算")
                Me.ListBox1.Items.Add("11:   (2)滑動に対する安定計算")
                Me.ListBox1.Items.Add("12:   (3)支持に対する安定計算")
                Me.ListBox1.Items.Add("13:§5.セル壁体としての安定計算")
                Me.ListBox1.Items.Add("13:  1.土圧の計算")
                Me.ListBox1.Items.Add("13:   (1)中詰土の主働土圧係数の計算")
                Me.ListBox1.Items.Add("13:   (2)中詰土の受動土圧係数の計算")
                Me.ListBox1.Items.Add("13:  2.中詰土の塑性化時のせん断変形に対する抵抗モーメント（北島式）")
                Me.ListBox1.Items.Add("13:  3.セル壁体の安全率")
                Me.ListBox1.Items.Add("14:§6.枠材の設計")
                Me.ListBox1.Items.Add("14:  1.枠部材の設計手法")
                Me.ListBox1.Items.Add("14:  2.各部材の使用部材と断面性能")
                Me.ListBox1.Items.Add("15:  3.壁材（立成木）の設計")
                Me.ListBox1.Items.Add("15:   (1)荷重")
                Me.ListBox1.Items.Add("15:   (2)反力")
                Me.ListBox1.Items.Add("15:   (3)断面力")
                Me.ListBox1.Items.Add("16:   (4)応力度計算")
                Me.ListBox1.Items.Add("17:  4.下部水平材（貫木）の設計")
                Me.ListBox1.Items.Add("17:   (1)荷重")
                Me.ListBox1.Items.Add("17:   (2)反力")
                Me.ListBox1.Items.Add("17:   (3)断面力")
                Me.ListBox1.Items.Add("18:   (4)応力度計算")
                Me.ListBox1.Items.Add("19:  5.柱材（柱木）の設計")
                Me.ListBox1.Items.Add("19:   (1)荷重")
                Me.ListBox1.Items.Add("19:   (2)反力")
                Me.ListBox1.Items.Add("19:   (3)断面力")
                Me.ListBox1.Items.Add("20:   (4)応力度計算")
            ' Values 5 and 6 end with a §5 on a different subject than 3 and 4, and again differ
            ' from each other by the inserted soil and surcharge sections.
            Case 5
                Me.ListBox1.Items.Add(" 6:　 (1)壁体全体（ABCD）体積")
                Me.ListBox1.Items.Add(" 6: 　(2)壁体全体（ABCD）重量")
                Me.ListBox1.Items.Add(" 6: 　(3)壁体全体（ABCD）の図心位置")
                Me.ListBox1.Items.Add(" 7:§4.重力式壁体としての安定計算")
                Me.ListBox1.Items.Add(" 7:  1.荷重の集計")
                Me.ListBox1.Items.Add(" 8:  2.安定計算（直接基礎）")
                Me.ListBox1.Items.Add(" 8:   (1)転倒に対する安定計算")
                Me.ListBox1.Items.Add(" 9:   (2)滑動に対する安定計算")
                Me.ListBox1.Items.Add("10:   (3)支持に対する安定計算")
                Me.ListBox1.Items.Add("11:§5.くい材の設計")
                Me.ListBox1.Items.Add("11:　1.くいの諸元")
                Me.ListBox1.Items.Add("12:　2.設計荷重")
                Me.ListBox1.Items.Add("12:  3.くいの特性値")
                Me.ListBox1.Items.Add("12:  4.くい計算方法の判定")
                Me.ListBox1.Items.Add("13:  5.くい本体の変位・断面力")
                Me.ListBox1.Items.Add("14:  6.くい本体の応力度計算")
            Case 6
                Me.ListBox1.Items.Add(" 6:　 (1)壁体全体（ABCD）体積")
                Me.ListBox1.Items.Add(" 6: 　(2)壁体全体（ABCD）重量")
                Me.ListBox1.Items.Add(" 6: 　(3)壁体全体（ABCD）の図心位置")
                Me.ListBox1.Items.Add(" 7:　3.上載土砂重量の計算")
                Me.ListBox1.Items.Add(" 7: 　(1)上載土砂（DEF）体積")
                Me.ListBox1.Items.Add(" 7: 　(2)上載土砂（DEF）重量")
                Me.ListBox1.Items.Add(" 7: 　(3)上載土砂（DEF）の図心位置")
                Me.ListBox1.Items.Add(" 8:　4.上載荷重の計算")
                Me.ListBox1.Items.Add(" 8: 　(1)上載荷重（E～F）")
                Me.ListBox1.Items.Add(" 8: 　(2)上載荷重（E～F）の図心位置")
                Me.ListBox1.Items.Add(" 9:§4.重力式壁体としての安定計算")
                Me.ListBox1.Items.Add(" 9:  1.荷重の集計")
                Me.ListBox1.Items.Add("10:  2.安定計算（直接基礎）")
                Me.ListBox1.Items.Add("10:   (1)転倒に対する安定計算")
                Me.ListBox1.Items.Add("11:   (2)滑動に対する安定計算")
                Me.ListBox1.Items.Add("12:   (3)支持に対する安定計算")
                Me.ListBox1.Items.Add("13:§5.くい材の設計")
                Me.ListBox1.Items.Add("13:　1.くいの諸元")
                Me.ListBox1.Items.Add("14:　2.設計荷重")
                Me.ListBox1.Items.Add("14:  3.くいの特性値")
                Me.ListBox1.Items.Add("14:  4.くい計算方法の判定")
                Me.ListBox1.Items.Add("15:  5.くい本体の変位・断面力")
                Me.ListBox1.Items.Add("16:  6.くい本体の応力度計算")
        End Select

    End Sub

    ''' <summary>
    ''' Each handler copies its box's Checked state onto two controls, so unchecking disables them
    ''' again. CheckBoxA, B and C drive the paired group boxes.
    ''' </summary>
    Private Sub CheckBoxA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxA.CheckedChanged
        Me.GroupBoxA.Enabled = CheckBoxA.Checked
        Me.GroupBoxA2.Enabled = CheckBoxA.Checked
    End Sub

    Private Sub CheckBoxB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxB.CheckedChanged
        Me.GroupBoxB.Enabled = CheckBoxB.Checked
        Me.GroupBoxB2.Enabled = CheckBoxB.Checked
    End Sub

    Private Sub CheckBoxC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxC.CheckedChanged
        Me.GroupBoxC.Enabled = CheckBoxC.Checked
        Me.GroupBoxC2.Enabled = CheckBoxC.Checked
    End Sub

    ''' <summary>
    ''' The S boxes drive the X and Y numeric inputs of the matching letter, which Load leaves
    ''' disabled.
    ''' </summary>
    Private Sub CheckBoxAS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxAS.CheckedChanged
        Me.NumericUpDownAX.Enabled = CheckBoxAS.Checked
        Me.NumericUpDownAY.Enabled = CheckBoxAS.Checked
    End Sub

    Private Sub CheckBoxBS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxBS.CheckedChanged
        Me.NumericUpDownBX.Enabled = CheckBoxBS.Checked
        Me.NumericUpDownBY.Enabled = CheckBoxBS.Checked
    End Sub

    Private Sub CheckBoxCS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxCS.CheckedChanged
        Me.NumericUpDownCX.Enabled = CheckBoxCS.Checked
        Me.NumericUpDownCY.Enabled = CheckBoxCS.Checked
    End Sub

End Class
