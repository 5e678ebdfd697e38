<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    <Fact>
    Public Sub ReportOpensWithContentsAndDrawsPage1()
        Using frm As GOPRI = OpenReport()
            Assert.Equal(3, PageCount(4))
            Assert.Contains("11:§5.セル壁体としての安定計算", frm.ListBox1.Items.Cast(Of String)())
            Assert.Contains("18:   (4)応力度計算", frm.ListBox1.Items.Cast(Of String)())
            PageImage(frm.PrintDocument1)
        End Using
    End Sub
End Class
