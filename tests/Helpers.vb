Imports System.Drawing.Printing

''' <summary>
''' Opens the forms on a fresh copy of the sample, as the start does, and answers their message boxes.
''' </summary>
Friend Module Helpers
    ''' <summary>
    ''' Points savefile at a fresh copy of the sample, as the start does with its argument; with
    ''' layout 4, X(4) moves left of X(2) so that the wall carries soil.
    ''' </summary>
    Function CopyOfSample(Optional ByVal layout As Integer = 3) As String
        savefile = IO.Path.GetTempFileName()
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "KIWAKU3.DAT"), savefile, True)
        If layout = 4 Then
            FileOpen(1, savefile, OpenMode.Random)
            FilePut(1, 1.5R, 608)
            FileClose(1)
        End If
        Return savefile
    End Function

    ''' <summary>
    ''' Shows the report window and lets it paint once, as it does after the start.
    ''' </summary>
    Function OpenReport(Optional ByVal layout As Integer = 3) As GOPRI
        CopyOfSample(layout)
        Dim frm As New GOPRI
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' The documents that the preview shows for pages 0 to 18 (layout 3) or 0 to 20 (layout 4), each
    ''' chosen in NumericUpDown1 and painted, as a user pages through them.
    ''' </summary>
    Function PageDocuments(ByVal frm As GOPRI) As List(Of PrintDocument)
        Dim docs As New List(Of PrintDocument)
        For page As Integer = If(PageCount(4) = 3, 18, 20) To 0 Step -1
            frm.NumericUpDown1.Value = page
            Application.DoEvents()
            docs.Insert(0, frm.PrintPreviewControl1.Document)
        Next
        Return docs
    End Function

    ''' <summary>
    ''' The page that a document draws, as PNG bytes.
    ''' </summary>
    Function PageImage(ByVal doc As PrintDocument) As Byte()
        Dim preview As New PreviewPrintController
        Dim printer As PrintController = doc.PrintController
        doc.PrintController = preview
        Try
            doc.Print()
        Finally
            doc.PrintController = printer
        End Try
        Using stream As New IO.MemoryStream
            preview.GetPreviewPageInfo()(0).Image.Save(stream, Imaging.ImageFormat.Png)
            Return stream.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Runs an action and answers, in order, the message boxes it shows; returns their texts.
    ''' A box beyond the answers given is closed and still listed.
    ''' </summary>
    Function Answering(ByVal action As Action, ByVal ParamArray answers() As DialogResult) As List(Of String)
        Dim texts As New List(Of String)
        Dim pending As New Queue(Of DialogResult)(answers)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If box.GetType().Name = "MessageBoxForm" AndAlso box.Visible Then
                            texts.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                            box.DialogResult = If(pending.Count > 0, pending.Dequeue(), DialogResult.Cancel)
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return texts
    End Function
End Module
