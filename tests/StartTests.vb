Imports WindowsApplication3.My

Public Class StartTests

    Friend Shared ReadOnly Serial As String = File.ReadAllText("/etc/machine-id").Substring(0, 8).ToUpperInvariant()

    ''' <summary>Starts Form1 as the program does, with no stored key, and answers the licence message.</summary>
    Friend Shared Function Started(ByRef messages As List(Of String)) As Form1
        MySettings.Default.Reset()
        Dim form = MyProject.Forms.Form1
        messages = Answering(Sub() form.Show())
        Return form
    End Function

    Friend Shared Function StoredKey() As String
        Return MyProject.Forms.RijndaelSimple.Decrypt(MySettings.Default.ackey)
    End Function

    <Fact>
    Sub StartLocksWithoutValidKey()
        Dim messages As List(Of String) = Nothing
        Dim form = Started(messages)
        Assert.Equal(Serial, form.Text)
        Assert.StartsWith("Status-Inactive or Updates Pending.", Assert.Single(messages))
        Assert.True(form.Panel1.Visible)
        Assert.False(form.GroupBox1.Enabled)
        Assert.Equal("0/1900-01-01/" & Serial & "/", StoredKey())
        form.Close()
    End Sub

End Class
