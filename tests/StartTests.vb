Imports WindowsApplication3.My

Public Class StartTests

    <Fact>
    Sub StartLocksWithoutValidKey()
        MySettings.Default.Reset()
        Dim form = MyProject.Forms.Form1
        Dim messages = Answering(Sub() form.Show())
        Assert.StartsWith("Status-Inactive or Updates Pending.", messages(0))
        Assert.True(form.Panel1.Visible)
        Assert.False(form.GroupBox1.Enabled)
        Assert.Equal("0/1900-01-01/" & form.Text & "/", MyProject.Forms.RijndaelSimple.Decrypt(MySettings.Default.ackey))
        form.Close()
    End Sub

End Class
