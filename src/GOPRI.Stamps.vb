' Drives a print-preview form. It applies the shared page settings in PPrintSetting to the form's
' PrintDocument components, sets the preview zoom, and draws stamps onto a Graphics passed in by
' the caller: an optional frame, a date and a page number. Each settings handler runs its dialog
' first, if it has one, and then calls PageSet. PageDate and PageNumber work the same way: a
' corner chosen in a combo box picks an anchor from the fields XXTOP, YYTOP, YYHEIGHT,
' PAPERSIZEWIDTH and XXBOTTOM, an optional user offset is added, and the text is drawn with an
' optional underline and box. These fields, the fonts FONTA and FONTB and the string formats are
' read here but not assigned.
Option Strict Off
Option Explicit On

Imports System
Imports System.Drawing.Drawing2D

Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form


    '//////////////////////////////////////////////
    '' ComBoBox 関連             
    '//////////////////////////////////////////////
    Private Sub ComboBoxA1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxA1.Enter
        ' Opening the list as soon as the box gains focus, by tab or by click, lets the user pick
        ' a value without pressing the arrow; each of the other combo box Enter handlers below
        ' repeats this for its own box.
        ComboBoxA1.DroppedDown = True
    End Sub

    Private Sub ComboBoxA2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxA2.Enter
        ComboBoxA2.DroppedDown = True
    End Sub

    Private Sub ComboBoxB1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxB1.Enter
        ComboBoxB1.DroppedDown = True
    End Sub

    Private Sub ComboBoxB2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxB2.Enter
        ComboBoxB2.DroppedDown = True
    End Sub
    Private Sub ComboBoxC_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxC.Enter
        ComboBoxC.DroppedDown = True
    End Sub
    Private Sub ComboBox6_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox6.Enter
        ComboBox6.DroppedDown = True
    End Sub
    ''' <summary>
    ''' Closes this form; nothing is written or applied before closing.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    '' --------------------------
    '' NumericUpDown        
    '' --------------------------
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        ' Any change to the spin value reruns PageSet; the handler does nothing else.
        Call PageSet()
        Exit Sub
    End Sub


    ''////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click

        ''// PageSetupDialog Print Set /////////////////////////////////////////////////////////////////////////////////
        Try
            ' The dialog is given PPrintSetting so it opens on the settings chosen last time; the
            ' result of ShowDialog is not checked, so the block below runs whether the user
            ' pressed OK or Cancel.
            PageSetupDialog1.PageSettings = PPrintSetting '// 前回設定データを反映
            PageSetupDialog1.ShowDialog()
        Catch obj As Exception
            MessageBox.Show(obj.Message)
        End Try


        ' 現在のページ設定値が印刷ドキュメントに反映される
        Try
            ' The two Try blocks are separate, so PPrintSetting is applied and PageSet runs even
            ' if the dialog raised an error; an error here shows a message box and skips the
            ' remaining assignments.
            PrintDocument1.DefaultPageSettings = PPrintSetting
            PrintDocument2.DefaultPageSettings = PPrintSetting
            Call PageSet()
            Me.Show()
        Catch obj As Exception
            MessageBox.Show(obj.Message)
        End Try
        ''/////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////

    End Sub

    ''////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub GOPRI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click, PrintPreviewControl1.Click
        ''////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////

        '' PrintDocument1のデフォルトのページ設定を合わせる
        Try
            ' Clicking either the form background or the preview control applies PPrintSetting to
            ' three documents and reruns PageSet; ButtonA_Click does exactly the same steps in the
            ' same order.
            PrintDocument26.DefaultPageSettings = PPrintSetting
            PrintDocument1.DefaultPageSettings = PPrintSetting
            PrintDocument2.DefaultPageSettings = PPrintSetting
            Call PageSet()
            Me.Show()
        Catch obj As Exception
            MessageBox.Show(obj.Message)
        End Try

    End Sub

    ''////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub ButtonA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonA.Click

        '' PrintDocument1のデフォルトのページ設定を合わせる
        Try
            PrintDocument26.DefaultPageSettings = PPrintSetting
            PrintDocument1.DefaultPageSettings = PPrintSetting
            PrintDocument2.DefaultPageSettings = PPrintSetting
            Call PageSet()
            Me.Show()
        Catch obj As Exception
            MessageBox.Show(obj.Message)
        End Try

    End Sub

    ''////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub ButtonB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonB.Click
        '' PrintDocument1のデフォルトのページ設定を合わせる
        Try
            ' Applies PPrintSetting to 21 PrintDocument components before PageSet. ButtonC_Click
            ' carries the identical list, so a document added to one list needs adding to the
            ' other if both buttons are to reach it.
            PrintDocument26.DefaultPageSettings = PPrintSetting
            PrintDocument1.DefaultPageSettings = PPrintSetting
            PrintDocument23.DefaultPageSettings = PPrintSetting
            PrintDocument2.DefaultPageSettings = PPrintSetting
            PrintDocument3.DefaultPageSettings = PPrintSetting
            PrintDocument4.DefaultPageSettings = PPrintSetting
            PrintDocument5.DefaultPageSettings = PPrintSetting
            PrintDocument11.DefaultPageSettings = PPrintSetting
            PrintDocument24.DefaultPageSettings = PPrintSetting
            PrintDocument7.DefaultPageSettings = PPrintSetting
            PrintDocument8.DefaultPageSettings = PPrintSetting
            PrintDocument9.DefaultPageSettings = PPrintSetting
            PrintDocument10.DefaultPageSettings = PPrintSetting
            PrintDocument12.DefaultPageSettings = PPrintSetting
            PrintDocument13.DefaultPageSettings = PPrintSetting
            PrintDocument14.DefaultPageSettings = PPrintSetting
            PrintDocument15.DefaultPageSettings = PPrintSetting
            PrintDocument16.DefaultPageSettings = PPrintSetting
            PrintDocument17.DefaultPageSettings = PPrintSetting
            PrintDocument18.DefaultPageSettings = PPrintSetting
            PrintDocument19.DefaultPageSettings = PPrintSetting

            Call PageSet()
            Me.Show()
        Catch obj As Exception
            MessageBox.Show(obj.Message)
        End Try
    End Sub

    ''////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub ButtonC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonC.Click

        ' The text of TextBoxC is saved before the settings refresh. This step sits outside the
        ' Try below, so if opening or writing the file throws, the handler stops before any page
        ' settings are applied.
        filenum = FreeFile()
        FileOpen(filenum, savefile, OpenMode.Random)
        ComName = TextBoxC.Text
        ' In Random mode FilePut writes ComName at record position 2 and leaves the other records
        ' of the file unchanged.
        FilePut(filenum, ComName, 2)
        FileClose(filenum)

        ' Same 21 documents, in the same order, as ButtonB_Click.
        Try

            PrintDocument26.DefaultPageSettings = PPrintSetting
            PrintDocument1.DefaultPageSettings = PPrintSetting
            PrintDocument23.DefaultPageSettings = PPrintSetting
            PrintDocument2.DefaultPageSettings = PPrintSetting
            PrintDocument3.DefaultPageSettings = PPrintSetting
            PrintDocument4.DefaultPageSettings = PPrintSetting
            PrintDocument5.DefaultPageSettings = PPrintSetting
            PrintDocument11.DefaultPageSettings = PPrintSetting
            PrintDocument24.DefaultPageSettings = PPrintSetting
            PrintDocument7.DefaultPageSettings = PPrintSetting
            PrintDocument8.DefaultPageSettings = PPrintSetting
            PrintDocument9.DefaultPageSettings = PPrintSetting
            PrintDocument10.DefaultPageSettings = PPrintSetting
            PrintDocument12.DefaultPageSettings = PPrintSetting
            PrintDocument13.DefaultPageSettings = PPrintSetting
            PrintDocument14.DefaultPageSettings = PPrintSetting
            PrintDocument15.DefaultPageSettings = PPrintSetting
            PrintDocument16.DefaultPageSettings = PPrintSetting
            PrintDocument17.DefaultPageSettings = PPrintSetting
            PrintDocument18.DefaultPageSettings = PPrintSetting
            PrintDocument19.DefaultPageSettings = PPrintSetting

            Call PageSet()
            Me.Show()
        Catch obj As Exception
            MessageBox.Show(obj.Message)
        End Try
    End Sub

    ''////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged
        ' The combo box text must match a case exactly, including the leading space in the 75%,
        ' 50%, 25% and 10% entries. For example, choosing 150% turns AutoZoom off and sets Zoom to
        ' 1.5. Text that matches no case leaves the current zoom as it was.
        Select Case ComboBox6.Text
            Case "自動"
                ' 自動 hands the choice of scale back to the control, which fits the page to its
                ' visible area.
                PrintPreviewControl1.AutoZoom = True
            Case "500%"
                PrintPreviewControl1.AutoZoom = False
                PrintPreviewControl1.Zoom = 5.0
            Case "200%"
                PrintPreviewControl1.AutoZoom = False
                PrintPreviewControl1.Zoom = 2.0
            Case "150%"
                PrintPreviewControl1.AutoZoom = False
                PrintPreviewControl1.Zoom = 1.5
            Case "100%"
                PrintPreviewControl1.AutoZoom = False
                PrintPreviewControl1.Zoom = 1.0
            Case " 75%"
                PrintPreviewControl1.AutoZoom = False
                PrintPreviewControl1.Zoom = 0.75
            Case " 50%"
                PrintPreviewControl1.AutoZoom = False
                PrintPreviewControl1.Zoom = 0.5
            Case " 25%"
                PrintPreviewControl1.AutoZoom = False
                PrintPreviewControl1.Zoom = 0.25
            Case " 10%"
                PrintPreviewControl1.AutoZoom = False
                PrintPreviewControl1.Zoom = 0.1
        End Select
        Exit Sub

    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click


        ''// FontDialog /////////////////////////////////////////////////////////////////////////////////////////////////////////

        Try
            ' ShowEffects adds the strikeout, underline and color options to the dialog. The
            ' chosen font stays in FontDialog1.Font and is not read in this handler. The dialog
            ' result is ignored, so PageSet runs after OK and Cancel alike.
            FontDialog1.ShowEffects = True

            ' ダイアログを表示する
            FontDialog1.ShowDialog()
        Catch obj As Exception
            MessageBox.Show(obj.Message)
        End Try


        ' PrintDocument1のデフォルトのページ設定を合わせる
        Try
            ' This Try is separate from the dialog's, so PageSet still runs if showing the font
            ' dialog raised an error.
            Call PageSet()
            Me.Show()
        Catch obj As Exception
            MessageBox.Show(obj.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Draws the page frame only when WAKUSEN is exactly 1, as a black rectangle with its left edge
    ''' at XXTOP, its top edge at YYTOP, width XXWIDTH and height YYHEIGHT; any other value draws
    ''' nothing.
    ''' </summary>
    Private Sub PrintArea(ByVal PA As Graphics)
        With PA
            ''// page ワクセン /////////////////////////////////////////////////////////////////////////////////////////////////
            If WAKUSEN = 1 Then
                .DrawRectangle(System.Drawing.Pens.Black, XXTOP, YYTOP, XXWIDTH, YYHEIGHT)
            End If

        End With

    End Sub
    '//////////////////////////////////////////
    Private Sub GridLine(ByVal GL As Graphics)
        With GL

        End With
    End Sub
    '///////////////////////////////////////////////////////////////////////////////////
    '//     Date Time DrawString 
    '//     MeasureString 文字列を描画した時の文字数とサイズを返す.
    '//         .Width { .Height }
    '////////////////////////////////////////////////////////////////////////////////////
    Private Sub PageDate(ByVal DT As Graphics)

        Dim TIME As String                   '' DAT 文字列で操作した時の格納場所
        Dim POSITION1() As Integer           '' 表示位置

        With DT
            ' Ten slots give one x/y pair to each corner case: 0–1 for the empty choice, 2–3 for
            ' 右上, 4–5 for 左上, 6–7 for 右下 and 8–9 for 左下. Each call fills only the pair of the case
            ' chosen.
            ReDim POSITION1(9)

            ' With CheckBoxAS ticked, the two spin values become an offset added to the date's x
            ' and y; otherwise the offset is zero and the date sits exactly at its computed
            ' corner. AXXX and AYYY are fields, so they keep the last offset after the call.
            If CheckBoxAS.Checked = True Then            '' チェックが入っている場合の処理
                AXXX = CInt(NumericUpDownAX.Text)        '' 印刷位置を獲得
                AYYY = CInt(NumericUpDownAY.Text)        '' 印刷位置を獲得
            Else                                         '' チェックがない場合
                AXXX = 0
                AYYY = 0
            End If
        End With

        '''''''''''''' （右上～左下、表示位置の場合わけ用）


        '// A ///////////////////////////////////////////////////////////////////////
        If CheckBoxA.Checked = True Then
            ' ComboBoxA2 selects the corner. An empty choice uses the same formulas and string
            ' format as 右上. Text that matches no case draws no date at all.
            Select Case ComboBoxA2.Text
                Case ""
                    ' The right-side x anchor is the paper width minus XXBOTTOM, plus the offset.
                    ' The underline and box below span from this x minus the measured text width
                    ' up to x, so they lie to the left of the anchor.
                    POSITION1(0) = PAPERSIZEWIDTH - XXBOTTOM + AXXX
                    ' The y sits three line heights above YYTOP. The height is measured on the
                    ' date's default string form, not on TIME. With YYTOP 100, a height of 20 and
                    ' no offset, y = 100 − 60 = 40; CInt rounds the Single result.
                    POSITION1(1) = CInt((YYTOP - (DT.MeasureString(CStr(DateTimePickerA.Value), FONTA).Height * 3)) + AYYY)

                    ' An empty ComboBoxA1 falls back to the year-month-day pattern with kanji
                    ' separators; any other text is passed to Format unchanged as a custom date
                    ' pattern.
                    If ComboBoxA1.Text = "" Then

                        TIME = Format(DateTimePickerA.Value, "yyyy年M月d日")

                    Else
                        TIME = Format(DateTimePickerA.Value, ComboBoxA1.Text)
                    End If

                    ' Right corners draw with stringFormat02 and left corners with stringFormat03,
                    ' in line with how each case places its underline and box relative to the
                    ' anchor.
                    DT.DrawString(TIME, FONTA, Brushes.Black, POSITION1(0), POSITION1(1), stringFormat02)

                    If CheckBoxAU.Checked = True Then
                        ' The underline runs at y plus the measured height of TIME, along the
                        ' bottom of the text's box, from x − width to x.
                        DT.DrawLine(System.Drawing.Pens.Black, (POSITION1(0) - DT.MeasureString(TIME, FONTA).Width), POSITION1(1) + DT.MeasureString(TIME, FONTA).Height, POSITION1(0), POSITION1(1) + DT.MeasureString(TIME, FONTA).Height)

                    End If

                    If CheckBoxAB.Checked = True Then
                        ' The box has its top-left corner at (x − width, y) and the measured size
                        ' of TIME, so it shares its bottom edge with the underline when both are
                        ' ticked.
                        DT.DrawRectangle(System.Drawing.Pens.Black, (POSITION1(0) - DT.MeasureString(TIME, FONTA).Width), POSITION1(1), DT.MeasureString(TIME, FONTA).Width, DT.MeasureString(TIME, FONTA).Height)

                    End If

                Case "右上"
                    POSITION1(2) = PAPERSIZEWIDTH - XXBOTTOM + AXXX
                    POSITION1(3) = CInt((YYTOP - (DT.MeasureString(CStr(DateTimePickerA.Value), FONTA).Height * 3)) + AYYY)

                    If ComboBoxA1.Text = "" Then
                        TIME = Format(DateTimePickerA.Value, "yyyy年M月d日")
                    Else
                        TIME = Format(DateTimePickerA.Value, ComboBoxA1.Text)
                    End If

                    DT.DrawString(TIME, FONTA, Brushes.Black, POSITION1(2), POSITION1(3), stringFormat02)

                    If CheckBoxAU.Checked = True Then
                        DT.DrawLine(System.Drawing.Pens.Black, (POSITION1(2) - DT.MeasureString(TIME, FONTA).Width), POSITION1(3) + DT.MeasureString(TIME, FONTA).Height, POSITION1(2), POSITION1(3) + DT.MeasureString(TIME, FONTA).Height)
                    End If

                    If CheckBoxAB.Checked = True Then
                        DT.DrawRectangle(System.Drawing.Pens.Black, (POSITION1(2) - DT.MeasureString(TIME, FONTA).Width), POSITION1(3), DT.MeasureString(TIME, FONTA).Width, DT.MeasureString(TIME, FONTA).Height)
                    End If

                Case "左上"
                    ' Left corners anchor at XXTOP plus the offset and extend rightwards, so their
                    ' underline and box start at x and run to x plus the text width.
                    POSITION1(4) = XXTOP + AXXX
                    POSITION1(5) = CInt((YYTOP - (DT.MeasureString(CStr(DateTimePickerA.Value), FONTA).Height * 3)) + AYYY)

                    If ComboBoxA1.Text = "" Then
                        TIME = Format(DateTimePickerA.Value, "yyyy年M月d日")
                    Else
                        TIME = Format(DateTimePickerA.Value, ComboBoxA1.Text)
                    End If

                    DT.DrawString(TIME, FONTA, Brushes.Black, POSITION1(4), POSITION1(5), stringFormat03)

                    If CheckBoxAU.Checked = True Then
                        DT.DrawLine(System.Drawing.Pens.Black, POSITION1(4), POSITION1(5) + DT.MeasureString(TIME, FONTA).Height, POSITION1(4) + DT.MeasureString(TIME, FONTA).Width, POSITION1(5) + DT.MeasureString(TIME, FONTA).Height)
                    End If

                    If CheckBoxAB.Checked = True Then
                        DT.DrawRectangle(System.Drawing.Pens.Black, POSITION1(4), POSITION1(5), DT.MeasureString(TIME, FONTA).Width, DT.MeasureString(TIME, FONTA).Height)
                    End If

                Case "右下"
                    POSITION1(6) = PAPERSIZEWIDTH - XXBOTTOM + AXXX
                    ' Bottom corners place the date three line heights below the frame's bottom
                    ' edge, YYTOP + YYHEIGHT. With YYTOP 100, YYHEIGHT 900 and a height of 20, y =
                    ' 1000 + 60 = 1060 before the offset.
                    POSITION1(7) = CInt(((YYTOP + YYHEIGHT) + (DT.MeasureString(CStr(DateTimePickerA.Value), FONTA).Height * 3)) + AYYY)

                    If ComboBoxA1.Text = "" Then
                        TIME = Format(DateTimePickerA.Value, "yyyy年M月d日")
                    Else
                        TIME = Format(DateTimePickerA.Value, ComboBoxA1.Text)
                    End If
                    DT.DrawString(TIME, FONTA, Brushes.Black, POSITION1(6), POSITION1(7), stringFormat02)

                    If CheckBoxAU.Checked = True Then
                        DT.DrawLine(System.Drawing.Pens.Black, (POSITION1(6) - DT.MeasureString(TIME, FONTA).Width), POSITION1(7) + DT.MeasureString(TIME, FONTA).Height, POSITION1(6), POSITION1(7) + DT.MeasureString(TIME, FONTA).Height)

                    End If

                    If CheckBoxAB.Checked = True Then
                        DT.DrawRectangle(System.Drawing.Pens.Black, (POSITION1(6) - DT.MeasureString(TIME, FONTA).Width), POSITION1(7), DT.MeasureString(TIME, FONTA).Width, DT.MeasureString(TIME, FONTA).Height)
                    End If

                Case "左下"
                    ' The left anchor of 左上 combined with the bottom y of 右下.
                    POSITION1(8) = XXTOP + AXXX
                    POSITION1(9) = CInt(((YYTOP + YYHEIGHT) + (DT.MeasureString(CStr(DateTimePickerA.Value), FONTA).Height * 3)) + AYYY)

                    If ComboBoxA1.Text = "" Then
                        TIME = Format(DateTimePickerA.Value, "yyyy年M月d日")
                    Else
                        TIME = Format(DateTimePickerA.Value, ComboBoxA1.Text)
                    End If

                    DT.DrawString(TIME, FONTA, Brushes.Black, POSITION1(8), POSITION1(9), stringFormat03)

                    If CheckBoxAU.Checked = True Then
                        DT.DrawLine(System.Drawing.Pens.Black, POSITION1(8), POSITION1(9) + DT.MeasureString(TIME, FONTA).Height, POSITION1(8) + DT.MeasureString(TIME, FONTA).Width, POSITION1(9) + DT.MeasureString(TIME, FONTA).Height)
                    End If

                    If CheckBoxAB.Checked = True Then
                        DT.DrawRectangle(System.Drawing.Pens.Black, POSITION1(8), POSITION1(9), DT.MeasureString(TIME, FONTA).Width, DT.MeasureString(TIME, FONTA).Height)
                    End If

            End Select
        End If
        ''// A ///////////////////////////////////////////////////////////////////////

    End Sub

    ''////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub PageNumber(ByVal PN As Graphics)

        Dim BPNN As String                   '' ページＮｏ　文字列で操作した時の格納場所
        Dim POSITION2() As Integer           '' 表示位置

        With PN
            ' Ten slots, 0 to 9, give each corner its own pair, in the same layout as POSITION1 in
            ' PageDate.
            ReDim POSITION2(9)
            ' The same offset rule as the date, using CheckBoxBS and the B spin boxes; BXXX and
            ' BYYY keep the last values as fields.
            If CheckBoxBS.Checked = True Then            '' チェックが入っている場合の処理
                BXXX = CInt(NumericUpDownBX.Text)        '' 印刷位置を獲得
                BYYY = CInt(NumericUpDownBY.Text)        '' 印刷位置を獲得
            Else                                         '' チェックがない場合
                BXXX = 0
                BYYY = 0
            End If

            ' BPNN starts empty on each call. If ComboBoxB1 holds text that matches none of its
            ' three cases, an empty string is what gets drawn, underlined and boxed.
            BPNN = ""      '' ページNO を入れる場所を初期化

            '// B /////////////////////////////////////////////////////////////////////////////////////////////////
            If CheckBoxB.Checked = True Then
                ' The corner choice mirrors PageDate. An empty choice behaves as 右上. Right corners
                ' use x = PAPERSIZEWIDTH − XXBOTTOM with stringFormat02, left corners use x =
                ' XXTOP with stringFormat03, and unknown text draws nothing.
                Select Case ComboBoxB2.Text     '' ページNOの位置を指定
                    Case "" '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                        POSITION2(0) = PAPERSIZEWIDTH - XXBOTTOM + BXXX
                        ' The y sits two line heights of CStr(BPNON) above YYTOP, then 10 lower.
                        ' With YYTOP 100 and a height of 20, y = 100 − 40 + 10 = 70 before BYYY.
                        POSITION2(1) = CInt(YYTOP - (PN.MeasureString(CStr(BPNON), FONTB).Height * 2) + 10 + BYYY)

                        ' An empty label style and No.  XX produce the same No. prefix text. XX/TT
                        ' joins BPNON and BPNOM with a slash, so 3 and 10 give 3/10.
                        Select Case ComboBoxB1.Text
                            Case "" '''''''''''''''''''''''''''''''''''''''''''''''''''''''

                                BPNN = "No. " & CStr(BPNON)

                            Case "No.  XX" '''''''''''''''''''''''''''''''''''''''''''''''

                                BPNN = "No. " & CStr(BPNON)

                            Case "XX/TT" '''''''''''''''''''''''''''''''''''''''''''''''''

                                BPNN = CStr(BPNON) & "/" & CStr(BPNOM)

                        End Select

                        PN.DrawString(BPNN, FONTB, Brushes.Black, POSITION2(0), POSITION2(1), stringFormat02)

                        If CheckBoxBU.Checked = True Then
                            ' The underline runs along the bottom edge of the text, from x − width
                            ' to x, as in PageDate.
                            PN.DrawLine(System.Drawing.Pens.Black, (POSITION2(0) - PN.MeasureString(BPNN, FONTB).Width), POSITION2(1) + PN.MeasureString(BPNN, FONTB).Height, POSITION2(0), POSITION2(1) + PN.MeasureString(BPNN, FONTB).Height)
                        End If

                        If CheckBoxBB.Checked = True Then
                            PN.DrawRectangle(System.Drawing.Pens.Black, (POSITION2(0) - PN.MeasureString(BPNN, FONTB).Width), POSITION2(1), PN.MeasureString(BPNN, FONTB).Width, PN.MeasureString(BPNN, FONTB).Height)
                        End If

                    Case "右上" '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                        POSITION2(2) = PAPERSIZEWIDTH - XXBOTTOM + BXXX
                        POSITION2(3) = CInt(YYTOP - (PN.MeasureString(CStr(BPNON), FONTB).Height * 2) + 10 + BYYY)


                        Select Case ComboBoxB1.Text
                            Case "" '''''''''''''''''''''''''''''''''''''''''''''''''''''''

                                BPNN = "No. " & CStr(BPNON)

                            Case "No.  XX" '''''''''''''''''''''''''''''''''''''''''''''''

                                BPNN = "No. " & CStr(BPNON)

                            Case "XX/TT" '''''''''''''''''''''''''''''''''''''''''''''''''

                                BPNN = CStr(BPNON) & "/" & CStr(BPNOM)

                        End Select

                        PN.DrawString(BPNN, FONTB, Brushes.Black, POSITION2(2), POSITION2(3), stringFormat02)

                        If CheckBoxBU.Checked = True Then
                            PN.DrawLine(System.Drawing.Pens.Black, (POSITION2(2) - PN.MeasureString(BPNN, FONTB).Width), POSITION2(3) + PN.MeasureString(BPNN, FONTB).Height, POSITION2(2), POSITION2(3) + PN.MeasureString(BPNN, FONTB).Height)
                        End If

                        If CheckBoxBB.Checked = True Then
                            PN.DrawRectangle(System.Drawing.Pens.Black, (POSITION2(2) - PN.MeasureString(BPNN, FONTB).Width), POSITION2(3), PN.MeasureString(BPNN, FONTB).Width, PN.MeasureString(BPNN, FONTB).Height)
                        End If

                    Case "左上" '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                        ' Left anchor XXTOP + BXXX with the same top y as 右上.
                        POSITION2(4) = XXTOP + BXXX
                        POSITION2(5) = CInt(YYTOP - (PN.MeasureString(CStr(BPNON), FONTB).Height * 2) + 10 + BYYY)


                        Select Case ComboBoxB1.Text
                            Case "" '''''''''''''''''''''''''''''''''''''''''''''''''''''''

                                BPNN = "No. " & CStr(BPNON)

                            Case "No.  XX" '''''''''''''''''''''''''''''''''''''''''''''''

                                BPNN = "No. " & CStr(BPNON)

                            Case "XX/TT" '''''''''''''''''''''''''''''''''''''''''''''''''

                                BPNN = CStr(BPNON) & "/" & CStr(BPNOM)

                        End Select

                        PN.DrawString(BPNN, FONTB, Brushes.Black, POSITION2(4), POSITION2(5), stringFormat03)

                        If CheckBoxBU.Checked = True Then
                            PN.DrawLine(System.Drawing.Pens.Black, POSITION2(4), POSITION2(5) + PN.MeasureString(BPNN, FONTB).Height, POSITION2(4) + PN.MeasureString(BPNN, FONTB).Width, POSITION2(5) + PN.MeasureString(BPNN, FONTB).Height)

                        End If

                        If CheckBoxBB.Checked = True Then
                            PN.DrawRectangle(System.Drawing.Pens.Black, POSITION2(4), POSITION2(5), PN.MeasureString(BPNN, FONTB).Width, PN.MeasureString(BPNN, FONTB).Height)
                        End If

                    Case "右下" '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                        POSITION2(6) = PAPERSIZEWIDTH - XXBOTTOM + BXXX
                        ' The y sits two line heights below YYTOP + YYHEIGHT, less 10. With YYTOP
                        ' 100, YYHEIGHT 900 and a height of 20, y = 1000 + 40 − 10 = 1030 before
                        ' BYYY.
                        POSITION2(7) = CInt((YYTOP + YYHEIGHT) + ((PN.MeasureString(CStr(BPNON), FONTB).Height * 2) - 10) + BYYY)

                        Select Case ComboBoxB1.Text
                            Case "" '''''''''''''''''''''''''''''''''''''''''''''''''''''''

                                BPNN = "No. " & CStr(BPNON)

                            Case "No.  XX" '''''''''''''''''''''''''''''''''''''''''''''''

                                BPNN = "No. " & CStr(BPNON)

                            Case "XX/TT" '''''''''''''''''''''''''''''''''''''''''''''''''

                                BPNN = CStr(BPNON) & "/" & CStr(BPNOM)

                        End Select

                        PN.DrawString(BPNN, FONTB, Brushes.Black, POSITION2(6), POSITION2(7), stringFormat02)

                        If CheckBoxBU.Checked = True Then
                            PN.DrawLine(System.Drawing.Pens.Black, (POSITION2(6) - PN.MeasureString(BPNN, FONTB).Width), POSITION2(7) + PN.MeasureString(BPNN, FONTB).Height, POSITION2(6), POSITION2(7) + PN.MeasureString(BPNN, FONTB).Height)

                        End If

                        If CheckBoxBB.Checked = True Then

                            PN.DrawRectangle(System.Drawing.Pens.Black, (POSITION2(6) - PN.MeasureString(BPNN, FONTB).Width), POSITION2(7), PN.MeasureString(BPNN, FONTB).Width, PN.MeasureString(BPNN, FONTB).Height)
                        End If

                    Case "左下" '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                        POSITION2(8) = XXTOP + BXXX

                        ' Same bottom y as 右下, here at the left anchor XXTOP + BXXX.
                        POSITION2(9) = CInt((YYTOP + YYHEIGHT) + ((PN.MeasureString(CStr(BPNON), FONTB).Height * 2) - 10) + BYYY)
                        Select Case ComboBoxB1.Text
                            Case "" '''''''''''''''''''''''''''''''''''''''''''''''''''''''

                                BPNN = "No. " & CStr(BPNON)

                            Case "No.  XX" '''''''''''''''''''''''''''''''''''''''''''''''

                                BPNN = "No. " & CStr(BPNON)

                            Case "XX/TT" '''''''''''''''''''''''''''''''''''''''''''''''''

                                BPNN = CStr(BPNON) & "/" & CStr(BPNOM)

                        End Select

                        ' Left-corner text uses stringFormat03, and the underline and box below
                        ' run rightwards from x by the measured width of BPNN.
                        PN.DrawString(BPNN, FONTB, Brushes.Black, POSITION2(8), POSITION2(9), stringFormat03)

                        If CheckBoxBU.Checked = True Then
                            PN.DrawLine(System.Drawing.Pens.Black, POSITION2(8), POSITION2(9) + PN.MeasureString(BPNN, FONTB).Height, POSITION2(8) + PN.MeasureString(BPNN, FONTB).Width, POSITION2(9) + PN.MeasureString(BPNN, FONTB).Height)
                        End If

                        If CheckBoxBB.Checked = True Then
                            PN.DrawRectangle(System.Drawing.Pens.Black, POSITION2(8), POSITION2(9), PN.MeasureString(BPNN, FONTB).Width, PN.MeasureString(BPNN, FONTB).Height)
                        End If

                End Select
            End If
            '// B /////////////////////////////////////////////////////////////////////////////////////////////////
        End With


    End Sub
End Class
