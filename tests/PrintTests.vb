Imports System.Drawing.Printing

''' <summary>
''' Checks which pages the report's two print buttons send to a real printer. It hooks BeginPrint on
''' the documents that PageDocuments collects and skips preview runs through
''' PrintController.IsPreview. Button1 is expected to print every page in the preview's order in
''' both layouts, and Button4 only the shown document.
''' </summary>
Public Class PrintTests
    ''' <summary>
    ''' Lists the documents that go to the printer, not to a preview, while an action runs.
    ''' </summary>
    Private Shared Function Printed(ByVal docs As IEnumerable(Of PrintDocument), ByVal action As Action) As List(Of PrintDocument)
        Dim toPrinter As New List(Of PrintDocument)
        Dim log As PrintEventHandler = Sub(sender, e) If Not CType(sender, PrintDocument).PrintController.IsPreview Then toPrinter.Add(CType(sender, PrintDocument))
        For Each doc As PrintDocument In docs.Distinct()
            AddHandler doc.BeginPrint, log
        Next
        ' No message box may appear while printing; one would be answered Cancel, listed and fail
        ' this check.
        Assert.Empty(Answering(action))
        Return toPrinter
    End Function

    <Fact>
    Public Sub PrintAllPrintsEveryPageInOrderInBothLayouts()
        For Each layout As Integer In {3, 4}
            Using frm As GOPRI = OpenReport(layout)
                Dim pages As List(Of PrintDocument) = PageDocuments(frm)
                ' Assert.Equal on the lists compares order as well, so pages printed out of order
                ' fail.
                Assert.Equal(pages, Printed(pages, AddressOf frm.Button1.PerformClick))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub PrintTheShownPagePrintsTheDocumentThePreviewShows()
        Using frm As GOPRI = OpenReport()
            Dim pages As List(Of PrintDocument) = PageDocuments(frm)
            frm.NumericUpDown1.Value = 5
            Application.DoEvents()
            Assert.Equal({frm.PrintPreviewControl1.Document}, Printed(pages, AddressOf frm.Button4.PerformClick))
        End Using
    End Sub
End Class
