Imports System.Drawing.Printing

''' <summary>
''' Opens the report window on fresh sample copies and checks what its preview draws. Every page
''' must render the same twice, the contents and zoom lists must drive the preview, and the frame,
''' stamp and stamp-font choices must change the image. Images are compared as PNG bytes from
''' PageImage, so any change in drawing makes them unequal. Layout 4 moves X(4) through
''' CopyOfSample, which raises the page count from 19 to 21.
''' </summary>
Public Class ReportTests
    <Fact>
    Public Sub EveryPageOfBothLayoutsDrawsTheSameEachTime()
        For Each layout As Integer In {3, 4}
            Using frm As GOPRI = OpenReport(layout)
                ' GOPRI keeps the layout in PageCount(4): 3 for the sample as copied, 4 after
                ' CopyOfSample moves X(4).
                Assert.Equal(layout, PageCount(4))
                Dim docs As List(Of PrintDocument) = Nothing
                ' Paging through all pages must show no message box, and 19 or 21 distinct
                ' documents means each page number has its own document.
                Assert.Empty(Answering(Sub() docs = PageDocuments(frm)))
                Assert.Equal(If(layout = 3, 19, 21), docs.Distinct().Count())
                For Each doc As PrintDocument In docs
                    ' Printing one document twice and getting the same PNG shows its drawing
                    ' relies on no state left over from the earlier run.
                    Assert.Equal(PageImage(doc), PageImage(doc))
                Next
            End Using
        Next
    End Sub

    <Fact>
    Public Sub AContentsEntryShowsItsPage()
        Using frm As GOPRI = OpenReport()
            ' A contents entry begins with its page number before the colon; selecting this one
            ' sets NumericUpDown1 to 11, and PrintDocument12 draws page 11.
            frm.ListBox1.SelectedItem = "11:§5.セル壁体としての安定計算"
            Assert.Equal(11D, frm.NumericUpDown1.Value)
            Assert.Same(frm.PrintDocument12, frm.PrintPreviewControl1.Document)
        End Using
    End Sub

    <Fact>
    Public Sub AZoomEntryChangesThePreviewZoom()
        Using frm As GOPRI = OpenReport()
            frm.ComboBox6.SelectedItem = "200%"
            ' A percent entry turns AutoZoom off and sets Zoom to the percent over 100, so 200%
            ' gives 2.0; the automatic entry turns AutoZoom back on.
            Assert.Equal({False, True}, {frm.PrintPreviewControl1.AutoZoom, frm.PrintPreviewControl1.Zoom = 2.0})
            frm.ComboBox6.SelectedItem = "自動"
            Assert.True(frm.PrintPreviewControl1.AutoZoom)
        End Using
    End Sub

    <Fact>
    Public Sub TheFrameChoiceChangesWhatIsDrawn()
        Using frm As GOPRI = OpenReport()
            ' Button6 asks a Yes/No question about the frame; only the difference between the two
            ' renderings is checked, not which one has the frame.
            Assert.Equal({"枠線有り"}, Answering(AddressOf frm.Button6.PerformClick, DialogResult.No))
            Dim withoutFrame As Byte() = PageImage(frm.PrintPreviewControl1.Document)
            Answering(AddressOf frm.Button6.PerformClick, DialogResult.Yes)
            Assert.NotEqual(withoutFrame, PageImage(frm.PrintPreviewControl1.Document))
        End Using
    End Sub

    <Fact>
    Public Sub CheckedStampsAreDrawn()
        Using frm As GOPRI = OpenReport()
            ' Messages are pumped for up to two seconds until DateTimePickerA shows today's date.
            Dim waitUntil As Date = Now.AddSeconds(2)
            Do While frm.DateTimePickerA.Value <> Today AndAlso Now < waitUntil
                Application.DoEvents()
            Loop
            Assert.Equal(Today, frm.DateTimePickerA.Value)
            Dim page As Byte() = PageImage(frm.PrintDocument1)
            ' A stamp needs its check box ticked and its button pressed; each compare is against
            ' the image with the earlier stamps already on it.
            For Each stamp In {(frm.CheckBoxA, frm.ButtonA), (frm.CheckBoxB, frm.ButtonB), (frm.CheckBoxC, frm.ButtonC)}
                stamp.Item1.Checked = True
                Assert.Empty(Answering(AddressOf stamp.Item2.PerformClick))
                Dim stamped As Byte() = PageImage(frm.PrintDocument1)
                Assert.NotEqual(page, stamped)
                page = stamped
            Next
        End Using
    End Sub

    <Fact>
    Public Sub AStampFontPickedWithItsButtonDrawsOnTheShownPage()
        Using frm As GOPRI = OpenReport(), timer As New Timer With {.Interval = 50}
            ' FontDialog keeps its inner form, size list and OK button in private fields, so the
            ' timer reaches them by reflection to pick the largest size and confirm.
            Dim hidden = Function(owner As Type, name As String) owner.GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm.FontDialogA)
            frm.CheckBoxA.Checked = True
            Dim before As Byte() = PageImage(frm.PrintDocument26)
            AddHandler timer.Tick,
                Sub()
                    If CType(hidden(GetType(CommonDialog), "form"), Form).Visible Then
                        Dim sizes = CType(hidden(GetType(FontDialog), "fontsizeListBox"), ListBox)
                        sizes.SelectedIndex = sizes.Items.Count - 1
                        CType(hidden(GetType(FontDialog), "okButton"), Button).PerformClick()
                    End If
                End Sub
            timer.Start()
            Assert.Empty(Answering(AddressOf frm.ButtonFA.PerformClick))
            ' After the font is chosen, the preview shows PrintDocument26, the page rendered
            ' before and after.
            Assert.Same(frm.PrintDocument26, frm.PrintPreviewControl1.Document)
            Assert.NotEqual(before, PageImage(frm.PrintDocument26))
        End Using
    End Sub

    <Fact>
    Public Sub TheFooterNameReachesRecord2AndComesBackOnTheNextOpen()
        Using frm As GOPRI = OpenReport()
            frm.CheckBoxC.Checked = True
            ' ButtonC writes this footer text to record 2, one of the two string records, and a
            ' new GOPRI reads it back into TextBoxC.
            frm.TextBoxC.Text = "株式会社テスト"
            frm.ButtonC.PerformClick()
        End Using
        Dim name As String = ""
        FileOpen(1, savefile, OpenMode.Random)
        FileGet(1, name, 2)
        FileClose(1)
        Assert.Equal("株式会社テスト", name)
        Using frm As New GOPRI
            frm.Show()
            Assert.Equal("株式会社テスト", frm.TextBoxC.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CloseClosesTheReport()
        Dim frm As GOPRI = OpenReport()
        frm.Button2.PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub
End Class
