<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    ''' <summary>
    ''' Points savefile at a fresh copy of the sample, as the start does with its argument.
    ''' </summary>
    Friend Shared Function CopyOfSample() As String
        Dim path As String = IO.Path.GetTempFileName()
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "KIWAKU3.DAT"), path, True)
        Module1.savefile = path
        Return path
    End Function

    <Fact>
    Public Sub ReportOpensWithContentsAndDrawsPage1()
        CopyOfSample()
        Using frm As New GOPRI
            frm.Show()
            Assert.Equal(3, PageCount(4))
            Assert.Contains("11:§5.セル壁体としての安定計算", frm.ListBox1.Items.Cast(Of String)())
            Assert.Contains("18:   (4)応力度計算", frm.ListBox1.Items.Cast(Of String)())
            frm.PrintDocument1.PrintController = New Drawing.Printing.PreviewPrintController
            frm.PrintDocument1.Print()
        End Using
    End Sub
End Class
