''' <summary>
''' Checks Form1's activation panel links, and checks that the register, activate and de-activate
''' actions each end in an error message while the stored key stays the locked key that a fresh
''' start writes. Each test starts Form1 from reset settings and compares the exact messages that
''' Answering records and answers.
''' </summary>
Public Class ActivationTests

    <Fact>
    Sub ActivationLinkShowsPanelAndXHidesIt()
        Dim form = StartTests.StartedAnew()
        ' Panel1 is visible on a locked start, so it is hidden first; the later True check then
        ' shows that LinkLabel2 brings it back.
        Raise(form, "LinkLabel3_LinkClicked")
        Assert.False(form.Panel1.Visible)
        Raise(form, "LinkLabel2_LinkClicked")
        Assert.True(form.Panel1.Visible)
        form.Close()
    End Sub

    <Fact>
    Sub RegisterIsRefusedByLicenceServer()
        Dim form = StartTests.StartedAnew()
        Assert.Equal({"ERROR.."}, Answering(Sub() form.Button1.PerformClick()))
        ' StoredKey decrypts the setting, which must still hold status 0, date 1900-01-01 and this
        ' machine's serial.
        Assert.Equal(StartTests.LockedKey, StartTests.StoredKey())
        form.Close()
    End Sub

    <Fact>
    Sub ActivateIsRefusedByLicenceServer()
        Dim form = StartTests.StartedAnew()
        Assert.Equal({"Error: Check internet connection."}, Answering(Sub() form.btntrailactivate.PerformClick()))
        Assert.Equal(StartTests.LockedKey, StartTests.StoredKey())
        form.Close()
    End Sub

    <Fact>
    Sub DeactivationIsRefusedByLicenceServer()
        Dim form = StartTests.StartedAnew()
        ' "Yes" answers the confirmation box; the error box that follows has no Yes button, so
        ' Press falls back to OK.
        Dim messages = Answering(Sub() Raise(form, "LinkLabel5_LinkClicked_1"), "Yes")
        Assert.Equal({"Do You Want To De-activate Permanently?", "Error during de-activation."}, messages)
        Assert.Equal(StartTests.LockedKey, StartTests.StoredKey())
        form.Close()
    End Sub

End Class
