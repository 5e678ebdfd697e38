''' <summary>
''' Drives the data form on a fresh copy of the sample file through its open, OK, Cancel and Enter
''' paths. It answers the form's message boxes through Answering and checks both the controls and
''' the file's bytes. Each test calls CopyOfSample first, so savefile points at an unchanged copy.
''' The form, the report and the tests share the Module1 variables such as savefile, FFORM2 and
''' FFORM4. Values written by OK are checked by reopening Form4 and by building GOPRI, since both
''' read the same records.
''' </summary>
Public Class Form4Tests
    ''' <summary>
    ''' Show rather than ShowDialog, so the call returns at once and the test can set controls and
    ''' click buttons itself; the caller either disposes the form or lets OK close it.
    ''' </summary>
    Private Shared Function OpenForm4() As Form4
        Dim frm As New Form4
        frm.Show()
        Return frm
    End Function

    <Fact>
    Public Sub OpenShowsTheFileValues()
        CopyOfSample()
        Using frm As Form4 = OpenForm4()
            Assert.Equal("2.500", frm.TextBox301.Text)
            Assert.Equal("0.500", frm.TextBox7.Text)
            Assert.Equal("150.000", frm.TextBox2.Text)
            Assert.Equal({1, 0, 3, 3}, {frm.CheckedListBox1.SelectedIndex, frm.CheckedListBox2.SelectedIndex, frm.CheckedListBox3.SelectedIndex, frm.CheckedListBox4.SelectedIndex})
            Assert.True(frm.RadioButton1.Checked)
        End Using
        ' With FFORM4 cleared and FFORM2 set to "OLD", the form opens with empty fields, and the
        ' file must still hold bytes afterwards.
        FFORM4 = Nothing : FFORM2 = "OLD"
        Try
            Using blank As Form4 = OpenForm4()
                Assert.Equal("", blank.TextBox301.Text)
                Assert.NotEmpty(IO.File.ReadAllBytes(savefile))
            End Using
        Finally
            ' FFORM2 is shared by every later test and form in the process, so it is put back even
            ' when an assertion above fails.
            FFORM2 = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub OkWritesTheEditedValuesThatTheFormAndTheReportReadBack()
        CopyOfSample()
        Dim frm As Form4 = OpenForm4()
        frm.TextBox301.Text = "3"
        frm.TextBox7.Text = "0.4"
        frm.CheckedListBox1.SelectedIndex = 4
        frm.RadioButton2.Checked = True
        ' OK asks one Yes/No confirmation; Yes writes the file and closes the form, and a form
        ' opened with Show is disposed on close.
        Assert.Equal({"入力終了ＯＫ"}, Answering(AddressOf frm.Button301.PerformClick, DialogResult.Yes))
        Assert.True(frm.IsDisposed)
        Using again As Form4 = OpenForm4()
            Assert.Equal({"3.000", "0.400"}, {again.TextBox301.Text, again.TextBox7.Text})
            Assert.Equal(4, again.CheckedListBox1.SelectedIndex)
            Assert.True(again.RadioButton2.Checked)
        End Using
        Using report As New GOPRI
            report.Show()
            ' GOPRI reads the same file when shown: the value typed as 3 comes back as PR(134)
            ' with three decimals, and the RadioButton2 choice is reflected in PPP.
            Assert.Equal("3.000", PR(134))
            Assert.Equal("  (短期)  ------ ", PPP)
        End Using
    End Sub

    <Fact>
    Public Sub AnErrorShowsItsMessageFocusesTheFieldAndLeavesTheFile()
        ' Bytes taken before the form opens; a check that fails must leave them unchanged.
        Dim before As Byte() = IO.File.ReadAllBytes(CopyOfSample())
        Using frm As Form4 = OpenForm4()
            ' With no selection in the list, OK stops at an OK-only message, keeps the form open
            ' and moves focus to that list.
            frm.CheckedListBox1.ClearSelected()
            Assert.Equal({"柱木使用材データの選択が未入力です"}, Answering(AddressOf frm.Button301.PerformClick, DialogResult.OK))
            Assert.False(frm.IsDisposed)
            Assert.Same(frm.CheckedListBox1, frm.ActiveControl)
        End Using
        Assert.Equal(before, IO.File.ReadAllBytes(savefile))
    End Sub

    <Fact>
    Public Sub ARangeWarningAnsweredYesWritesNothingAndAnsweredNoGoesOn()
        Dim before As Byte() = IO.File.ReadAllBytes(CopyOfSample())
        Using frm As Form4 = OpenForm4()
            ' 12 is past the limit that the warning names, so OK first asks whether to change it:
            ' Yes returns to the field without writing, and No accepts the value and goes on to
            ' the usual confirmation.
            frm.TextBox301.Text = "12"
            Assert.Equal({"柱木長さが10m以上です？変更しますか！", "変更する"}, Answering(AddressOf frm.Button301.PerformClick, DialogResult.Yes, DialogResult.OK))
            Assert.Same(frm.TextBox301, frm.ActiveControl)
            Assert.Equal(before, IO.File.ReadAllBytes(savefile))
            Assert.Equal({"柱木長さが10m以上です？変更しますか！", "入力終了ＯＫ"}, Answering(AddressOf frm.Button301.PerformClick, DialogResult.No, DialogResult.Yes))
        End Using
        ' Record 134 is read back as a Double, the type its value was written with, and shows the
        ' 12 accepted above.
        FileOpen(1, savefile, OpenMode.Random)
        Dim length As Double
        FileGet(1, length, 134)
        FileClose(1)
        Assert.Equal(12.0, length)
    End Sub

    <Fact>
    Public Sub CancelAnsweredYesClearsTheFieldsAndNoClosesWithoutWriting()
        Dim before As Byte() = IO.File.ReadAllBytes(CopyOfSample())
        Dim frm As Form4 = OpenForm4()
        ' Cancel answered Yes clears the fields and unselects the lists instead of closing.
        Answering(AddressOf frm.Button302.PerformClick, DialogResult.Yes)
        Assert.Equal({"", -1}, {frm.TextBox301.Text, frm.CheckedListBox1.SelectedIndex})
        ' With the fields empty, OK stops at the general missing-or-not-numeric message before any
        ' write.
        Assert.Equal({"未入力または数値でない項目があります"}, Answering(AddressOf frm.Button301.PerformClick, DialogResult.OK))
        Assert.Equal(before, IO.File.ReadAllBytes(savefile))
        ' A second Cancel asks about re-entering the data; No closes the form, still without
        ' writing.
        Assert.Equal({"データ再入力"}, Answering(AddressOf frm.Button302.PerformClick, DialogResult.No))
        Assert.True(frm.IsDisposed)
        Assert.Equal(before, IO.File.ReadAllBytes(savefile))
    End Sub

    <Fact>
    Public Sub EnterMovesTheFocusAlongTheChain()
        CopyOfSample()
        ' OnKeyPress is protected, so reflection raises KeyPress as a real Enter would, with no
        ' need for keyboard focus.
        Dim pressKey = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Using frm As Form4 = OpenForm4()
            pressKey.Invoke(frm.TextBox6, {New KeyPressEventArgs(ChrW(Keys.Return))})
            Assert.Same(frm.CheckedListBox1, frm.ActiveControl)
            pressKey.Invoke(frm.CheckedListBox1, {New KeyPressEventArgs(ChrW(Keys.Return))})
            Assert.Same(frm.TextBox301, frm.ActiveControl)
        End Using
    End Sub
End Class
