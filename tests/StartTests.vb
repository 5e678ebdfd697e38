<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    <Fact>
    Public Sub StartShowsForm4InTheFileUnitsThenTheReport()
        Dim labels As String() = Nothing, contents As String() = Nothing
        Using timer As New Timer With {.Interval = 50}
            ' Main blocks first in ShowDialog and then in Application.Run, so this timer reads
            ' Form4's unit labels once and cancels through BeginInvoke, which lets the click run
            ' after the tick returns. It then reads GOPRI's contents list and closes it.
            AddHandler timer.Tick,
                Sub()
                    For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        Dim data = TryCast(frm, Form4)
                        If data IsNot Nothing AndAlso data.Visible AndAlso labels Is Nothing Then
                            labels = {data.Label311.Text, data.Label313.Text, data.Label5.Text, data.Label316.Text, data.Label317.Text, data.Label15.Text}
                            data.BeginInvoke(New Action(AddressOf data.Button302.PerformClick))
                        ElseIf TypeOf frm Is GOPRI AndAlso frm.Visible Then
                            contents = CType(frm, GOPRI).ListBox1.Items.Cast(Of String)().ToArray()
                            frm.Close()
                        End If
                    Next
                End Sub
            timer.Start()
            ' Answering No to the re-entry question lets ShowDialog return, and Main goes on to
            ' the report, whose closing ends Application.Run.
            Assert.Equal({"データ再入力"}, Answering(Sub() Module1.Main({CopyOfSample()}), DialogResult.No))
        End Using
        ' Each label shows units from record 4, which Main reads before Form4 opens.
        Assert.All(labels, Sub(text) Assert.Contains("(kN/m", text))
        Assert.Contains("11:§5.セル壁体としての安定計算", contents)
    End Sub
End Class
