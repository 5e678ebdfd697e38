''' <summary>
''' Edits and stores one block of numeric design inputs kept in the Random-access file named by the
''' shared savefile. On load it opens the file under the shared filenum and reads D(0..32) from
''' records 3..35, KYODO from record 50 and D(130..179) from records 133..182. It then shows
''' selected D values in text boxes, four list selections and two radio buttons. The save button
''' copies the controls back into D, runs a fixed sequence of range and cross-field checks, and
''' writes D(130..179) and KYODO to the same records. It then sets FFORM4 to "OLD" and NEW4 to 9999.
''' Every exit path of Load and of the save button closes filenum again, and the Enter key walks
''' focus through the inputs in a fixed loop.
''' </summary>
Public Class Form4

    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' FreeFile returns an unused file number, which is kept in the shared filenum so that the
        ' handlers below can close the same file.
        filenum = FreeFile()
        ' The file is opened before the FFORM4/FFORM2 branch, so the early exit below must close
        ' it itself.
        FileOpen(filenum, savefile, OpenMode.Random)
        ' The boxes are filled from the file when FFORM4 is "OLD". Otherwise they are filled only
        ' when FFORM2 is not "OLD". When FFORM4 is not "OLD" and FFORM2 is "OLD", the form opens
        ' blank.
        If FFORM4 = "OLD" Then
        Else
            Dim frm2 = New Form2
            If FFORM2 = "OLD" Then
                ' The blank form also has its list selections cleared, so a save without choosing
                ' the four lists fails the first range check.
                Call TextBoxCls()
                FileClose(filenum)
                Exit Sub
            End If
        End If
        ' The boxes are cleared before filling because later code writes only some of them. Any
        ' box that no line below sets stays empty rather than keeping text from an earlier use of
        ' the form.
        Call TextBoxCls()
        ' LabelUnits runs before the loop below reads record 4 into D(1). The unit labels therefore
        ' follow D(1) as it was already held in memory.
        Call LabelUnits()
        ' Record numbers are the D index plus 3. I = 0 reads record 3 and I = 32 reads record 35.
        ' The same offset is used when saving D(130..179).
        For I = 0 To 32
            J = I + 3
            FileGet(filenum, D(I), J)
        Next
        ' KYODO has its own fixed record, 50, which lies outside both D ranges read here.
        FileGet(filenum, KYODO, 50)
        ' D(130) comes from record 133 and D(179) from record 182. All 50 values are loaded even
        ' though only some are shown, so the save loop writes the others back unchanged.
        For I = 130 To 179
            J = I + 3
            FileGet(filenum, D(I), J)
        Next
        FileClose(filenum)

        ' The format groups thousands and keeps three decimals. For example, 1234.5 is shown as
        ' "1,234.500" and 0.25 as "0.250".
        TextBox301.Text = Format(D(131), "###,##0.000")
        TextBox302.Text = Format(D(132), "###,##0.000")
        TextBox303.Text = Format(D(134), "###,##0.000")
        TextBox304.Text = Format(D(135), "###,##0.000")
        TextBox305.Text = Format(D(137), "###,##0.000")
        TextBox306.Text = Format(D(138), "###,##0.000")
        TextBox307.Text = Format(D(140), "###,##0.000")
        TextBox1.Text = Format(D(141), "###,##0.000")
        TextBox308.Text = Format(D(142), "###,##0.000")
        TextBox309.Text = Format(D(143), "###,##0.000")
        ' TextBox11 shows D(160), which sits between D(143) and D(144) on screen. The box numbers
        ' do not follow the D indices, and the save button repeats this same pairing.
        TextBox11.Text = Format(D(160), "###,##0.000")
        TextBox310.Text = Format(D(144), "###,##0.000")
        TextBox311.Text = Format(D(145), "###,##0.000")
        TextBox312.Text = Format(D(146), "###,##0.000")
        TextBox313.Text = Format(D(147), "###,##0.000")
        TextBox314.Text = Format(D(148), "###,##0.000")
        TextBox315.Text = Format(D(149), "###,##0.000")
        TextBox316.Text = Format(D(150), "###,##0.000")
        TextBox2.Text = Format(D(151), "###,##0.000")
        TextBox3.Text = Format(D(152), "###,##0.000")
        TextBox4.Text = Format(D(153), "###,##0.000")
        TextBox5.Text = Format(D(154), "###,##0.000")
        TextBox6.Text = Format(D(155), "###,##0.000")
        TextBox7.Text = Format(D(156), "###,##0.000")
        TextBox8.Text = Format(D(157), "###,##0.000")
        TextBox9.Text = Format(D(158), "###,##0.000")
        TextBox10.Text = Format(D(159), "###,##0.000")
        TextBox12.Text = Format(D(161), "###,##0.000")
        ' Species codes are stored 1-based (1..6, one per list item), while SelectedIndex is
        ' 0-based. A stored 0 gives -1, which leaves the list with nothing selected.
        ' Only SelectedIndex is set here and read back on save. The check marks of the
        ' CheckedListBox are never consulted.
        CheckedListBox1.SelectedIndex = D(130) - 1
        CheckedListBox2.SelectedIndex = D(133) - 1
        CheckedListBox3.SelectedIndex = D(136) - 1
        CheckedListBox4.SelectedIndex = D(139) - 1
        ' Only a stored 1 selects RadioButton1. Any other value, such as 2 or 0, selects
        ' RadioButton2.
        If KYODO = 1 Then
            RadioButton1.Checked = True
        Else
            RadioButton2.Checked = True
        End If

    End Sub

    Private Sub Button301_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button301.Click
        filenum = FreeFile()
        ' The file is opened before any check, so every aborting branch below calls FileClose
        ' before Exit Sub. Only the final Yes branch writes to it.
        FileOpen(filenum, savefile, OpenMode.Random)
        ' Every field is copied into D before any check runs. An aborted save therefore still
        ' leaves the edited values in D in memory, though nothing reaches the file. A field that is
        ' empty or not a number stops the save at once, with a message.
        Try
            ' Each Text is converted implicitly when it is stored in D. Text that cannot be read
            ' as a number, including an empty box, raises the InvalidCastException caught below.
            D(131) = TextBox301.Text
            D(132) = TextBox302.Text
            D(134) = TextBox303.Text
            D(135) = TextBox304.Text
            D(137) = TextBox305.Text
            D(138) = TextBox306.Text
            D(140) = TextBox307.Text

            D(141) = TextBox1.Text
            D(142) = TextBox308.Text
            D(143) = TextBox309.Text
            D(160) = TextBox11.Text

            D(144) = TextBox310.Text
            D(145) = TextBox311.Text
            D(146) = TextBox312.Text
            D(147) = TextBox313.Text
            D(148) = TextBox314.Text
            D(149) = TextBox315.Text
            D(150) = TextBox316.Text

            D(151) = TextBox2.Text
            D(152) = TextBox3.Text
            D(153) = TextBox4.Text
            D(154) = TextBox5.Text
            D(155) = TextBox6.Text
            D(156) = TextBox7.Text
            D(157) = TextBox8.Text
            D(158) = TextBox9.Text
            D(159) = TextBox10.Text
            D(161) = TextBox12.Text
        Catch ex As InvalidCastException
            Msg = MsgBox("未入力または数値でない項目があります", MsgBoxStyle.OkOnly, "データ入力ミス")
            FileClose(filenum)
            Exit Sub
        End Try

        ' Adding 1 turns the 0-based SelectedIndex back into the stored 1-based code. A list with
        ' nothing selected gives -1 + 1 = 0, which the range checks at D(130), D(133), D(136) and
        ' D(139) then reject.
        D(130) = CheckedListBox1.SelectedIndex + 1
        D(133) = CheckedListBox2.SelectedIndex + 1
        D(136) = CheckedListBox3.SelectedIndex + 1
        D(139) = CheckedListBox4.SelectedIndex + 1
        ' If neither radio button is checked, KYODO keeps whatever value it already held.
        If RadioButton1.Checked = True Then
            KYODO = 1
        ElseIf RadioButton2.Checked = True Then
            KYODO = 2
        End If

        ' The checks run in this fixed order, and the first failure stops the save and moves focus
        ' to its control. OkOnly checks always abort. YesNo checks abort only when the user
        ' answers Yes.
        If D(130) < 1 Or D(130) > 6 Then
            Msg = MsgBox("柱木使用材データの選択が未入力です", MsgBoxStyle.OkOnly, "データ入力ミス")
            CheckedListBox1.Focus()
            FileClose(filenum)
            Exit Sub
        End If
        ' Lengths use two kinds of limit. A value of zero or below is rejected outright, while a
        ' value above 10 is only questioned.
        If D(131) <= 0 Then
            Msg = MsgBox("柱木長さが0m以下は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox301.Focus()
            FileClose(filenum)
            Exit Sub
        End If
        If D(131) > 10 Then
            Msg = MsgBox("柱木長さが10m以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            ' Yes means the user wants to change the value, so the save is abandoned. No keeps the
            ' out-of-range value and the remaining checks continue.
            If Msg = vbYes Then
                MsgBox("変更する", , "柱木長さの可否")
                TextBox301.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If

        If D(132) <= 0 Then
            Msg = MsgBox("柱木末口径が0m以下は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox302.Focus()
            FileClose(filenum)
            Exit Sub
        End If
        ' Diameters are questioned above 1, ten times smaller than the length limit.
        If D(132) > 1 Then
            Msg = MsgBox("柱木末口径が1m以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "柱木末口径の可否")
                TextBox302.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If

        If D(133) < 1 Or D(133) > 6 Then
            Msg = MsgBox("貫木使用材データの選択が未入力です", MsgBoxStyle.OkOnly, "データ入力ミス")
            CheckedListBox2.Focus()
            FileClose(filenum)
            Exit Sub
        End If
        If D(134) <= 0 Then
            Msg = MsgBox("貫木長が0m以下は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox303.Focus()
            FileClose(filenum)
            Exit Sub
        End If
        If D(134) > 10 Then
            Msg = MsgBox("貫木長が10m以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "貫木長の可否")
                TextBox303.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If

        If D(135) <= 0 Then
            Msg = MsgBox("貫木末口径が0m以下は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox304.Focus()
            FileClose(filenum)
            Exit Sub
        End If
        If D(135) > 1 Then
            Msg = MsgBox("貫木末口径が1m以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "貫木末口径の可否")
                TextBox304.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If

        If D(136) < 1 Or D(136) > 6 Then
            Msg = MsgBox("敷成木使用材データの選択が未入力です", MsgBoxStyle.OkOnly, "データ入力ミス")
            CheckedListBox3.Focus()
            FileClose(filenum)
            Exit Sub
        End If

        If D(137) <= 0 Then
            Msg = MsgBox("敷成木長が0m以下は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox305.Focus()
            FileClose(filenum)
            Exit Sub
        End If

        ' D(143) is itself validated only further down. A zero or negative D(143) therefore lets
        ' this test pass for any positive D(137), and the later D(143) check stops the save
        ' instead.
        If D(137) < D(143) Then
            Msg = MsgBox("敷成木長が枠の奥行き長以下です、変更して下さい！", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox305.Focus()
            FileClose(filenum)
            Exit Sub
        End If
        If D(137) > 10 Then
            Msg = MsgBox("敷成木長が10m以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "敷成木長の可否")
                TextBox305.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If

        If D(156) <= 0 Then
            Msg = MsgBox("敷成木間隔長が0m以下は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox7.Focus()
            FileClose(filenum)
            Exit Sub
        End If

        ' An equal value passes, because only D(156) strictly greater than D(143) is rejected. For
        ' example, D(143) = 2.0 and D(156) = 2.0 continue.
        If D(156) > D(143) Then
            Msg = MsgBox("敷成木間隔長が枠の奥行き長以上です、変更して下さい！", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox7.Focus()
            FileClose(filenum)
            Exit Sub
        End If

        If D(138) <= 0 Then
            Msg = MsgBox("敷成木末口径が0m以下は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox306.Focus()
            FileClose(filenum)
            Exit Sub
        End If
        If D(138) > 1 Then
            Msg = MsgBox("敷成木末口径が1m以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "敷成木末口径の可否")
                TextBox306.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If

        If D(139) < 1 Or D(139) > 6 Then
            Msg = MsgBox("立成木使用材データの選択が未入力です", MsgBoxStyle.OkOnly, "データ入力ミス")
            CheckedListBox4.Focus()
            FileClose(filenum)
            Exit Sub
        End If

        If D(140) <= 0 Then
            Msg = MsgBox("立成木長が0m以下は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox307.Focus()
            FileClose(filenum)
            Exit Sub
        End If

        ' As with D(137), D(140) is compared with D(142) before D(142) has had its own check.
        If D(140) < D(142) Then
            Msg = MsgBox("立成木長が枠の高さ以下です、変更して下さい！", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox307.Focus()
            FileClose(filenum)
            Exit Sub
        End If
        If D(140) > 10 Then
            Msg = MsgBox("立成木長が10m以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "立成木長の可否")
                TextBox307.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If
        If D(157) <= 0 Then
            Msg = MsgBox("立成木間隔長が0m以下は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox8.Focus()
            FileClose(filenum)
            Exit Sub
        End If

        ' D(157) equal to D(142) passes, and D(157) = 2.1 against D(142) = 2.0 is rejected.
        If D(157) > D(142) Then
            Msg = MsgBox("立成木間隔長が枠の高さ以上です、変更して下さい！", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox8.Focus()
            FileClose(filenum)
            Exit Sub
        End If

        If D(141) <= 0 Then
            Msg = MsgBox("立成木末口径が0m以下は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox1.Focus()
            FileClose(filenum)
            Exit Sub
        End If
        If D(141) > 1 Then
            Msg = MsgBox("立成木末口径が1m以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "立成木末口径の可否")
                TextBox1.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If
        If D(142) <= 0 Then
            Msg = MsgBox("枠の高さが0m以下は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox308.Focus()
            FileClose(filenum)
            Exit Sub
        End If
        If D(142) > 10 Then
            Msg = MsgBox("枠の高さが10m以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "枠の高さの可否")
                TextBox308.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If

        If D(143) <= 0 Then
            Msg = MsgBox("枠の奥行きが0m以下は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox309.Focus()
            FileClose(filenum)
            Exit Sub
        End If
        If D(143) > 10 Then
            Msg = MsgBox("枠の奥行きが10m以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "枠の奥行きの可否")
                TextBox309.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If

        If D(160) <= 0 Then
            Msg = MsgBox("枠の幅が0m以下は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox11.Focus()
            FileClose(filenum)
            Exit Sub
        End If
        If D(160) > 10 Then
            Msg = MsgBox("枠の幅が10m以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "枠の幅の可否")
                TextBox11.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If

        If D(158) <= 0 Then
            Msg = MsgBox("枠下側貫木の位置(下面より)が0m以下は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox9.Focus()
            FileClose(filenum)
            Exit Sub
        End If

        ' D(158) must be positive and no greater than D(142). For example, D(142) = 3 accepts 0.5
        ' and 3, and rejects 3.2.
        If D(158) > D(142) Then
            Msg = MsgBox("枠下側貫木の位置(下面より)が枠の高さ以上です、変更して下さい！", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox9.Focus()
            FileClose(filenum)
            Exit Sub
        End If

        If D(144) <= 0 Then
            Msg = MsgBox("背面土の単重が0以下は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox310.Focus()
            FileClose(filenum)
            Exit Sub
        End If
        ' The upper limit depends on the unit code in D(1). Code 1 questions values above 10 and
        ' code 2 above 100, which matches the tf and kN labels that LabelUnits sets. With any
        ' other D(1), neither limit is tested.
        If D(1) = 1 And D(144) > 10 Then
            Msg = MsgBox("背面土の単重が10tf/m3以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "背面土の単重の可否")
                TextBox310.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If
        If D(1) = 2 And D(144) > 100 Then
            Msg = MsgBox("背面土の単重が100kN/m3以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "背面土の単重の可否")
                TextBox310.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If

        ' Unlike the lengths, zero is accepted here because only negative values are rejected.
        If D(145) < 0 Then
            Msg = MsgBox("背面土の内部摩擦角の負値は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox311.Focus()
            FileClose(filenum)
            Exit Sub
        End If

        If D(145) > 45 Then
            Msg = MsgBox("背面土の内部摩擦角が45°以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "背面土の内部摩擦角の可否")
                TextBox311.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If

        If D(146) < 0 Then
            Msg = MsgBox("背面土の粘着力の負値は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox312.Focus()
            FileClose(filenum)
            Exit Sub
        End If
        ' The cohesion limits follow the same unit switch with a factor of ten: 100 under code 1
        ' and 1000 under code 2.
        If D(1) = 1 And D(146) > 100 Then
            Msg = MsgBox("背面土の粘着力が100tf/m2以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "背面土の粘着力の可否")
                TextBox312.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If
        If D(1) = 2 And D(146) > 1000 Then
            Msg = MsgBox("背面土の粘着力が1,000kN/m2以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "背面土の粘着力の可否")
                TextBox312.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If

        ' A negative value here is only questioned, not rejected, so answering No keeps it.
        If D(147) < 0 Then
            Msg = MsgBox("背面盛土の傾斜角が負値です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "背面盛土の傾斜角の可否")
                TextBox313.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If
        If D(147) > 45 Then
            Msg = MsgBox("背面盛土の傾斜角が45°以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "背面盛土の傾斜角の可否")
                TextBox313.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If

        If D(152) < 0 Then
            Msg = MsgBox("背面土の法尻位置が負は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox3.Focus()
            FileClose(filenum)
            Exit Sub
        End If
        If D(152) > 10 Then
            Msg = MsgBox("背面土の法尻位置が10m以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "背面土の法尻位置の可否")
                TextBox3.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If

        ' D(148) is compared only with D(145), which has already passed its own checks. A value
        ' equal to D(145) passes.
        If D(148) > D(145) Then
            Msg = MsgBox("背面土と壁体丸太面との摩擦角が内部摩擦角以上です、変更します！", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox314.Focus()
            FileClose(filenum)
            Exit Sub
        End If

        ' D(153) is tested only against the unit-dependent upper limits, so zero or negative
        ' values pass.
        If D(1) = 1 And D(153) > 10 Then
            Msg = MsgBox("地表面載荷荷重が10tf/m2以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "地表面載荷荷重の可否")
                TextBox4.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If
        If D(1) = 2 And D(153) > 100 Then
            Msg = MsgBox("地表面載荷荷重が100kN/m2以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "地表面載荷荷重の可否")
                TextBox4.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If

        If D(149) <= 0 Then
            Msg = MsgBox("中詰石の単重が0以下は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox315.Focus()
            FileClose(filenum)
            Exit Sub
        End If
        If D(1) = 1 And D(149) > 10 Then
            Msg = MsgBox("中詰石の単重が10tf/m3以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "中詰石の単重の可否")
                TextBox315.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If
        If D(1) = 2 And D(149) > 100 Then
            Msg = MsgBox("中詰石の単重が100kN/m3以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "中詰石の単重の可否")
                TextBox315.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If

        If D(150) < 0 Then
            Msg = MsgBox("中詰石の内部摩擦角の負値は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox316.Focus()
            FileClose(filenum)
            Exit Sub
        End If

        If D(150) > 45 Then
            Msg = MsgBox("中詰石の内部摩擦角が45°以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "中詰石の内部摩擦角の可否")
                TextBox316.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If

        If D(159) < 0 Then
            Msg = MsgBox("中詰材の静止土圧係数の負値は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox10.Focus()
            FileClose(filenum)
            Exit Sub
        End If
        ' D(159) is accepted from 0 through 1 without questions, and values above 1 are
        ' questioned.
        If D(159) > 1 Then
            Msg = MsgBox("中詰材の静止土圧係数が1.0以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "中詰材の静止土圧係数の可否")
                TextBox10.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If

        If D(154) <= 0 Then
            Msg = MsgBox("摩擦係数が0以下は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox5.Focus()
            FileClose(filenum)
            Exit Sub
        End If
        ' D(154) must be positive, and values above 0.6 are questioned.
        If D(154) > 0.6 Then
            Msg = MsgBox("摩擦係数が0.6以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "摩擦係数の可否")
                TextBox5.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If

        If D(161) < 0 Then
            Msg = MsgBox("基礎地盤の粘着力の負値は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox12.Focus()
            FileClose(filenum)
            Exit Sub
        End If
        If D(1) = 1 And D(161) > 100 Then
            Msg = MsgBox("基礎地盤の粘着力が100tf/m2以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "基礎地盤の粘着力の可否")
                TextBox12.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If
        If D(1) = 2 And D(161) > 1000 Then
            Msg = MsgBox("基礎地盤の粘着力が1,000kN/m2以上です？変更しますか！", MsgBoxStyle.YesNo, "データ入力ミス")
            If Msg = vbYes Then
                MsgBox("変更する", , "基礎地盤の粘着力の可否")
                TextBox12.Focus()
                FileClose(filenum)
                Exit Sub
            End If
        End If

        ' D(151) has only a lower bound and no unit-dependent upper check.
        If D(151) <= 0 Then
            Msg = MsgBox("地耐力が0以下は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox2.Focus()
            FileClose(filenum)
            Exit Sub
        End If

        If D(155) <= 0 Then
            Msg = MsgBox("柱木計算支間長が0m以下は計算できません", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox6.Focus()
            FileClose(filenum)
            Exit Sub
        End If

        ' D(131) has passed its own checks by this point. For example, D(131) = 3.0 rejects D(155)
        ' = 3.5 and accepts 3.0.
        If D(155) > D(131) Then
            Msg = MsgBox("柱木計算支間長が柱木長以上です、変更します！", MsgBoxStyle.OkOnly, "データ入力ミス")
            TextBox6.Focus()
            FileClose(filenum)
            Exit Sub
        End If

        'データの書き込みを行います

        Msg = MsgBox("入力終了ＯＫ", MsgBoxStyle.YesNo)
        ' No closes the file and clears the boxes, but the edited values stay in D and the form
        ' stays open.
        If Msg = vbNo Then
            FileClose(filenum)
            Call TextBoxCls()
        Else
            ' J starts at 133 and rises with I, which keeps the record-equals-index-plus-3 mapping
            ' that Load uses. D(130) goes to record 133 and D(179) to record 182. D(162..179) are
            ' not on this form and are written back as loaded.
            J = 133
            For I = 130 To 179
                FilePut(filenum, D(I), J)
                J = J + 1
            Next
            FilePut(filenum, KYODO, 50)
            FileClose(filenum)
            ' Setting FFORM4 to "OLD" makes the next Load fill the form from the file whatever
            ' FFORM2 holds.
            FFORM4 = "OLD"
            NEW4 = 9999
            Me.Close()
        End If

    End Sub

    Private Sub Button302_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button302.Click
        ' No closes the file and the form. Yes only clears the controls and leaves D, the file and
        ' FFORM4 as they are.
        Msg = MsgBox("データ再入力", MsgBoxStyle.YesNo, "データ入力")
        If Msg = vbNo Then
            FileClose(filenum)
            Me.Close()
        Else
            Call TextBoxCls()
            ' A re-entry sets NEW4 to 999, unlike the 9999 set after a completed save.
            NEW4 = 999
        End If
    End Sub

    Private Sub FORM4_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

    End Sub

    ''' <summary>
    ''' Each KeyPress handler below moves focus to the next input when Enter is pressed. The chain
    ''' runs CheckedListBox1, 301, 302, CheckedListBox2, 303, 304, CheckedListBox3, 305, 7, 306,
    ''' CheckedListBox4, 307, 8, 1, 308, 309, 11, 9, 310 to 313, 3, 314, 4, 315, 316, 10, 5, 12, 2,
    ''' 6, and then back to the start. The key is not marked handled.
    ''' </summary>
    Private Sub CheckedListBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CheckedListBox1.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox301.Focus()
        End If
    End Sub

    Private Sub TextBox301_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox301.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox302.Focus()
        End If
    End Sub

    Private Sub TextBox302_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox302.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            CheckedListBox2.Focus()
        End If
    End Sub

    Private Sub CheckedListBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CheckedListBox2.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox303.Focus()
        End If
    End Sub

    Private Sub TextBox303_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox303.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox304.Focus()
        End If
    End Sub

    Private Sub TextBox304_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox304.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            CheckedListBox3.Focus()
        End If
    End Sub

    Private Sub CheckedListBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CheckedListBox3.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox305.Focus()
        End If
    End Sub

    ''' <summary>
    ''' From TextBox305 the chain goes to TextBox7 (D(156)) before TextBox306, in the same order the
    ''' save checks use.
    ''' </summary>
    Private Sub TextBox305_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox305.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox7.Focus()
        End If
    End Sub
    Private Sub TextBox7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox7.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox306.Focus()
        End If
    End Sub
    Private Sub TextBox306_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox306.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            CheckedListBox4.Focus()
        End If
    End Sub


    Private Sub CheckedListBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CheckedListBox4.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox307.Focus()
        End If
    End Sub

    Private Sub TextBox307_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox307.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox8.Focus()
        End If
    End Sub

    ''' <summary>
    ''' TextBox8 (D(157)) hands on to TextBox1 (D(141)), again in the order of the save checks.
    ''' </summary>
    Private Sub TextBox8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox8.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox1.Focus()
        End If
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox308.Focus()
        End If
    End Sub

    Private Sub TextBox308_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox308.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox309.Focus()
        End If
    End Sub

    Private Sub TextBox309_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox309.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox11.Focus()
        End If
    End Sub

    ''' <summary>
    ''' TextBox11 (D(160)) is followed by TextBox9 (D(158)), whose check depends on D(142) entered
    ''' two steps earlier.
    ''' </summary>
    Private Sub TextBox11_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox11.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox9.Focus()
        End If
    End Sub

    Private Sub TextBox9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox9.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox310.Focus()
        End If
    End Sub

    Private Sub TextBox310_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox310.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox311.Focus()
        End If
    End Sub

    Private Sub TextBox311_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox311.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox312.Focus()
        End If
    End Sub

    Private Sub TextBox312_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox312.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox313.Focus()
        End If
    End Sub

    ''' <summary>
    ''' TextBox313 leads to TextBox3 (D(152)) before TextBox314, mirroring the check order.
    ''' </summary>
    Private Sub TextBox313_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox313.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox3.Focus()
        End If
    End Sub

    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox314.Focus()
        End If
    End Sub

    Private Sub TextBox314_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox314.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox4.Focus()
        End If
    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox315.Focus()
        End If
    End Sub

    Private Sub TextBox315_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox315.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox316.Focus()
        End If
    End Sub
    Private Sub TextBox316_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox316.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox10.Focus()
        End If
    End Sub

    Private Sub TextBox10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox10.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox5.Focus()
        End If
    End Sub

    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox12.Focus()
        End If
    End Sub
    Private Sub TextBox12_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox12.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox2.Focus()
        End If
    End Sub
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            TextBox6.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The last input returns focus to CheckedListBox1, so repeated Enter presses cycle through the
    ''' form without end.
    ''' </summary>
    Private Sub TextBox6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            CheckedListBox1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' All 28 text boxes are emptied and all four list selections are cleared. ClearSelected leaves
    ''' SelectedIndex at -1, so saving immediately after fails the first list check. D, KYODO and
    ''' the radio buttons are left untouched.
    ''' </summary>
    Private Sub TextBoxCls()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        TextBox10.Text = ""
        TextBox11.Text = ""
        TextBox12.Text = ""
        TextBox301.Text = ""
        TextBox302.Text = ""
        TextBox303.Text = ""
        TextBox304.Text = ""
        TextBox305.Text = ""
        TextBox306.Text = ""
        TextBox307.Text = ""
        TextBox308.Text = ""
        TextBox309.Text = ""
        TextBox310.Text = ""
        TextBox311.Text = ""
        TextBox312.Text = ""
        TextBox313.Text = ""
        TextBox314.Text = ""
        TextBox315.Text = ""
        TextBox316.Text = ""
        CheckedListBox1.ClearSelected()
        CheckedListBox2.ClearSelected()
        CheckedListBox3.ClearSelected()
        CheckedListBox4.ClearSelected()
    End Sub
    ''' <summary>
    ''' The six labels are switched between tf and kN units according to D(1). This is the same code
    ''' that picks the upper limits in the save checks. A D(1) other than 1 or 2 leaves the labels
    ''' as they were.
    ''' </summary>
    Private Sub LabelUnits()
        Select Case D(1)
            Case Is = 1
                Label311.Text = " 背面土の単位重量　     ：γ1(tf/m3)"
                Label313.Text = " 背面土の粘着力       　：Ｃ (tf/m2)"
                Label5.Text = " 地表面載荷荷重       　：ｑ (tf/m2)"
                Label316.Text = " 中詰石の単位重量　     ：γ1(tf/m3)"
                Label317.Text = " 地耐力（常時）　　     ：Ｑa(tf/m2)"
                Label15.Text = " 基礎地盤の粘着力     　：Ｃ'(tf/m2)"
            Case Is = 2
                Label311.Text = " 背面土の単位重量　     ：γ1(kN/m3)"
                Label313.Text = " 背面土の粘着力       　：Ｃ (kN/m2)"
                Label5.Text = " 地表面載荷荷重       　：ｑ (kN/m2)"
                Label316.Text = " 中詰石の単位重量　     ：γ1(kN/m3)"
                Label317.Text = " 地耐力（常時）　　     ：Ｑa(kN/m2)"
                Label15.Text = " 基礎地盤の粘着力     　：Ｃ'(kN/m2)"
        End Select

    End Sub

    Private Sub Label303_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label303.Click

    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

End Class
