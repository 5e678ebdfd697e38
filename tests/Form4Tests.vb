Public Class Form4Tests
    <Fact>
    Public Sub CancelAnsweredNoClosesWithoutWriting()
        Dim before As Byte() = IO.File.ReadAllBytes(CopyOfSample())
        Dim frm As New Form4
        frm.Show()
        frm.TextBox301.Text = "3.000"
        Dim texts = Answering(AddressOf frm.Button302.PerformClick, DialogResult.No)
        Assert.Equal({"データ再入力"}, texts)
        Assert.True(frm.IsDisposed)
        Assert.Equal(before, IO.File.ReadAllBytes(savefile))
    End Sub
End Class
