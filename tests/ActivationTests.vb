Public Class ActivationTests

    <Fact>
    Sub RegisterIsRefusedByLicenceServer()
        Dim form = StartTests.Started(Nothing)
        Assert.Equal({"ERROR.."}, Answering(Sub() form.Button1.PerformClick()))
        Assert.Equal("0/1900-01-01/" & StartTests.Serial & "/", StartTests.StoredKey())
        form.Close()
    End Sub

    <Fact>
    Sub ActivateIsRefusedByLicenceServer()
        Dim form = StartTests.Started(Nothing)
        Assert.Equal({"Error: Check internet connection."}, Answering(Sub() form.btntrailactivate.PerformClick()))
        Assert.Equal("0/1900-01-01/" & StartTests.Serial & "/", StartTests.StoredKey())
        form.Close()
    End Sub

End Class
