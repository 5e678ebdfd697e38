Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

#Region "プレビュー処理"
    ''' <summary>
    ''' Picks the print document for the current mode and NumericUpDown1 value, and shows it as a
    ''' one-column preview. Only PageCount(4) values 3 and 4 are handled. Any other value, or a page
    ''' number with no Case, leaves both the preview and BPNON as they were.
    ''' </summary>
    Private Sub PageSet()
        ' Called first on every PageSet call, before the mode test, so it runs even when
        ' PageCount(4) is neither 3 nor 4 and no page is picked.
        RestorePrintController()
        ' Mono's FontDialog disposes the font it replaces, so the stamps take the dialogs' fonts again.
        FONTA = FontDialogA.Font
        ' FONTB and FONTC are refreshed the same way, and all three assignments come before the
        ' mode test, so the fonts are taken again even when no document ends up being picked.
        FONTB = FontDialogB.Font
        FONTC = FontDialogC.Font
        ' Mode 3 covers pages 0 to 18. Mode 4 covers 0 to 20, because it slots two extra documents
        ' in at pages 7 and 8.
        If PageCount(4) = 3 Then
            ' Value is a Decimal, so a document is picked only when it equals a Case number
            ' exactly. For example, 2.5 matches nothing.
            Select Case NumericUpDown1.Value
                ' Each Case in this block follows the same steps. It sets BPNON, then assigns the
                ' document and shows the form inside the Try, then invalidates the preview, makes
                ' the control visible and sets one column. Only the page number and the document
                ' differ from Case to Case.
                Case 0
                    Try
                        ' BPNON is set before the document is assigned, so it already holds the
                        ' new page number if the assignment or Show throws. PrintDocument8's page
                        ' handler prints Str(BPNON) near the foot of its page, so the value set
                        ' here is the number printed there.
                        BPNON = 0
                        ' Page 0 uses PrintDocument26 and page 2 uses PrintDocument23 in both
                        ' modes, so document numbers do not follow page numbers.
                        PrintPreviewControl1.Document = PrintDocument26
                        ' Only the document assignment and Show are inside the Try. An error here
                        ' is shown in a message box, and the refresh below still runs.
                        Me.Show()
                    Catch ex As Exception
                        ' Only the message text is shown, and the exception is not rethrown.
                        ' PageSet therefore returns normally, and its caller cannot tell that the
                        ' pick failed.
                        MessageBox.Show(ex.Message)
                    End Try
                    ' This drops the pages built for the previous document, so the newly assigned
                    ' one is rendered.
                    PrintPreviewControl1.InvalidatePreview()
                    ' Visible is set on every pick, so the control is shown again even if it was
                    ' hidden. When no Case matches, it is left as it was.
                    PrintPreviewControl1.Visible = True
                    ' One page per row. It is set on every pick, so the layout stays a single
                    ' column whatever was set before.
                    PrintPreviewControl1.Columns = 1
                Case 1
                    Try
                        ' Page 1 uses PrintDocument1 in both modes. It is the only page below 7
                        ' whose document number equals its page number; for example, page 0 uses
                        ' PrintDocument26 and page 3 uses PrintDocument2.
                        BPNON = 1
                        PrintPreviewControl1.Document = PrintDocument1
                        ' Show runs after the document is assigned. If Show throws, the new
                        ' document and the new BPNON are both kept while the message box appears.
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    ' If the assignment itself threw, the control still holds the previous
                    ' document, and this call rebuilds that document instead of the new one.
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 2
                    Try
                        BPNON = 2
                        PrintPreviewControl1.Document = PrintDocument23
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                ' Pages 3 to 6 use the document numbered one less than the page; for example, page
                ' 6 uses PrintDocument5. Mode 4 keeps this same mapping for these pages.
                Case 3
                    Try
                        BPNON = 3
                        PrintPreviewControl1.Document = PrintDocument2
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 4
                    Try
                        BPNON = 4
                        PrintPreviewControl1.Document = PrintDocument3
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 5
                    Try
                        BPNON = 5
                        PrintPreviewControl1.Document = PrintDocument4
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 6
                    Try
                        BPNON = 6
                        PrintPreviewControl1.Document = PrintDocument5
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                ' From page 7 on, the two modes differ. Here page 7 is PrintDocument7, while in
                ' mode 4 page 7 is PrintDocument11 and PrintDocument7 moves to page 9.
                Case 7
                    ' Pages 7 to 10 in this mode use the document with the same number as the
                    ' page: PrintDocument7 through PrintDocument10.
                    Try
                        BPNON = 7
                        PrintPreviewControl1.Document = PrintDocument7
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 8
                    Try
                        BPNON = 8
                        ' PrintDocument8 draws the overturning stability check. Its page handler
                        ' adds 1 to PNO on each page it draws, so each time the preview renders
                        ' this document, PNO advances.
                        PrintPreviewControl1.Document = PrintDocument8
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 9
                    Try
                        BPNON = 9
                        PrintPreviewControl1.Document = PrintDocument9
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 10
                    Try
                        BPNON = 10
                        PrintPreviewControl1.Document = PrintDocument10
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                ' Mode 3 never uses PrintDocument11, so page 11 goes to PrintDocument12. For pages
                ' 11 to 18, page n uses PrintDocument n+1; for example, page 18 uses
                ' PrintDocument19.
                Case 11
                    ' BPNON stays equal to the Case value even though the document number is now
                    ' one higher. BPNON therefore follows the page, not the document.
                    Try
                        BPNON = 11
                        PrintPreviewControl1.Document = PrintDocument12
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 12
                    Try
                        BPNON = 12
                        PrintPreviewControl1.Document = PrintDocument13
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 13
                    Try
                        BPNON = 13
                        PrintPreviewControl1.Document = PrintDocument14
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 14
                    Try
                        BPNON = 14
                        PrintPreviewControl1.Document = PrintDocument15
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 15
                    Try
                        BPNON = 15
                        PrintPreviewControl1.Document = PrintDocument16
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 16
                    Try
                        BPNON = 16
                        PrintPreviewControl1.Document = PrintDocument17
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 17
                    Try
                        BPNON = 17
                        PrintPreviewControl1.Document = PrintDocument18
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                ' Page 18 is the highest page this mode picks. Its PrintDocument19 is shown at
                ' page 20 in mode 4.
                Case 18
                    Try
                        BPNON = 18
                        PrintPreviewControl1.Document = PrintDocument19
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
            End Select
        ElseIf PageCount(4) = 4 Then
            ' Pages 0 to 6 use the same documents as mode 3. Pages 7 and 8 add PrintDocument11 and
            ' PrintDocument24. Each later page n shows the document mode 3 shows for page n-2.
            Select Case NumericUpDown1.Value
                ' Cases 0 to 6 repeat the mode 3 bodies line for line. A change to any of these
                ' pages has to be made in both Select blocks to keep the two modes alike.
                Case 0
                    Try
                        BPNON = 0
                        PrintPreviewControl1.Document = PrintDocument26
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 1
                    Try
                        BPNON = 1
                        PrintPreviewControl1.Document = PrintDocument1
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 2
                    Try
                        BPNON = 2
                        PrintPreviewControl1.Document = PrintDocument23
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 3
                    Try
                        BPNON = 3
                        PrintPreviewControl1.Document = PrintDocument2
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 4
                    Try
                        BPNON = 4
                        PrintPreviewControl1.Document = PrintDocument3
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 5
                    Try
                        BPNON = 5
                        PrintPreviewControl1.Document = PrintDocument4
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 6
                    Try
                        BPNON = 6
                        PrintPreviewControl1.Document = PrintDocument5
                        ' Page 6 is the last page before the two inserted documents, so pages 0 to
                        ' 6 get the same BPNON and the same document in both modes.
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                ' PrintDocument11 here, and PrintDocument24 on the next page, appear only in this
                ' mode.
                Case 7
                    Try
                        BPNON = 7
                        PrintPreviewControl1.Document = PrintDocument11
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 8
                    Try
                        BPNON = 8
                        PrintPreviewControl1.Document = PrintDocument24
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                ' From here on, each page shows the document mode 3 shows two pages earlier. For
                ' example, page 9 here matches page 7 there, and page 20 matches page 18.
                Case 9
                    Try
                        BPNON = 9
                        ' BPNON is 9 for PrintDocument7 here but 7 in mode 3, so anything a
                        ' document draws from BPNON differs by two between the modes.
                        PrintPreviewControl1.Document = PrintDocument7
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 10
                    Try
                        BPNON = 10
                        ' PrintDocument8 prints Str(BPNON), so this page shows " 10" in this mode,
                        ' while mode 3 shows " 8" for the same document.
                        PrintPreviewControl1.Document = PrintDocument8
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 11
                    Try
                        BPNON = 11
                        PrintPreviewControl1.Document = PrintDocument9
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 12
                    Try
                        BPNON = 12
                        PrintPreviewControl1.Document = PrintDocument10
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 13
                    Try
                        BPNON = 13
                        ' From here to page 20, each page number is one above its document number;
                        ' for example, page 13 uses PrintDocument12, where pages 9 to 12 were two
                        ' above. The gap shrinks because PrintDocument11 was already shown at page
                        ' 7.
                        PrintPreviewControl1.Document = PrintDocument12
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 14
                    Try
                        BPNON = 14
                        PrintPreviewControl1.Document = PrintDocument13
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 15
                    Try
                        BPNON = 15
                        PrintPreviewControl1.Document = PrintDocument14
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 16
                    Try
                        BPNON = 16
                        PrintPreviewControl1.Document = PrintDocument15
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 17
                    Try
                        BPNON = 17
                        PrintPreviewControl1.Document = PrintDocument16
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 18
                    Try
                        BPNON = 18
                        PrintPreviewControl1.Document = PrintDocument17
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 19
                    Try
                        BPNON = 19
                        PrintPreviewControl1.Document = PrintDocument18
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                ' Page 20 is the highest page this mode picks, two more than mode 3's 18, because
                ' of the two documents inserted at pages 7 and 8.
                Case 20
                    Try
                        BPNON = 20
                        PrintPreviewControl1.Document = PrintDocument19
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
            End Select
        End If
    End Sub
#End Region
End Class
