Imports WindowsApplication3.My

Public Class StartTests

    Friend Shared ReadOnly Serial As String = File.ReadAllText("/etc/machine-id").Substring(0, 8).ToUpperInvariant()
    ''' <summary>
    ''' The key a locked start stores: status, validity date and serial, each followed by a slash;
    ''' serial 1A2B3C4D gives 0/1900-01-01/1A2B3C4D/.
    ''' </summary>
    Friend Shared ReadOnly LockedKey As String = "0/1900-01-01/" & Serial & "/"
    Const LicenceMessage = "Status-Inactive or Updates Pending."

    ''' <summary>Starts Form1 as the program does, with the stored settings, and answers its messages.</summary>
    Friend Shared Function Started(Optional ByRef messages As List(Of String) = Nothing) As Form1
        ' The default instance is created again on next access after the form is closed and
        ' disposed, so each start gets a fresh Form1.
        Dim form = MyProject.Forms.Form1
        ' Show runs the form's Load inside Answering, so the message boxes raised at start are
        ' recorded and answered instead of blocking the test.
        messages = Answering(Sub() form.Show())
        Return form
    End Function

    ''' <summary>Starts Form1 with the settings as on a new machine.</summary>
    Friend Shared Function StartedAnew(Optional ByRef messages As List(Of String) = Nothing) As Form1
        ' Reset restores the default settings, so no key or sizes carry over from an earlier test.
        MySettings.Default.Reset()
        Return Started(messages)
    End Function

    Friend Shared Function StoredKey() As String
        ' The key is compared after the program's own decryption, so the test does not depend on
        ' the encrypted text.
        Return MyProject.Forms.RijndaelSimple.Decrypt(MySettings.Default.ackey)
    End Function

    <Fact>
    Sub StartLocksWithoutValidKey()
        Dim messages As List(Of String) = Nothing
        Dim form = StartedAnew(messages)
        Assert.Equal(Serial, form.Text)
        Assert.StartsWith(LicenceMessage, Assert.Single(messages))
        Assert.True(form.Panel1.Visible)
        Assert.False(form.GroupBox1.Enabled)
        Assert.Equal(LockedKey, StoredKey())
        form.Close()
    End Sub

    <Fact>
    Sub KeyThatDoesNotDecryptKeepsStartLocked()
        MySettings.Default.Reset()
        ' A stored value that does not decrypt must make the start show Activation Required before
        ' the licence message and then store the locked key.
        MySettings.Default.ackey = "not a key"
        Dim messages As List(Of String) = Nothing
        Dim form = Started(messages)
        Assert.Equal("Activation Required", messages(0))
        Assert.StartsWith(LicenceMessage, messages(1))
        Assert.False(form.GroupBox1.Enabled)
        Assert.Equal(LockedKey, StoredKey())
        form.Close()
    End Sub

    <Fact>
    Sub LockedKeyKeepsNextStartLocked()
        ' The first start writes the locked key, and Reload reads the saved settings back, so the
        ' second start sees the key as it was stored rather than reset.
        StartedAnew().Close()
        MySettings.Default.Reload()
        Dim messages As List(Of String) = Nothing
        Dim form = Started(messages)
        Assert.StartsWith(LicenceMessage, Assert.Single(messages))
        Assert.Equal("0", form.lblstatus.Text)
        Assert.Equal("1900-01-01", form.lblvalidity.Text)
        Assert.True(form.Panel1.Visible)
        Assert.False(form.GroupBox1.Enabled)
        form.Close()
    End Sub

End Class
