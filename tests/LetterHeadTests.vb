Imports System.Drawing
Imports WindowsApplication3.My

Public Class LetterHeadTests

    ''' <summary>Opens the LetterHead Images window from Form1's link, as the program does.</summary>
    Shared Function Opened(form As Form1) As Form2
        ' Returns the default Form2 that MyProject.Forms holds once the link handler has run.
        Raise(form, "LinkLabel1_LinkClicked")
        Return MyProject.Forms.Form2
    End Function

    <Fact>
    Sub WindowShowsImagesAndSavedSizes()
        Dim form = StartTests.StartedAnew()
        ' The settings are set after the reset start and before the window opens, so 120 and 70
        ' can reach the numeric boxes only through Form2 reading the settings when it opens.
        MySettings.Default.top = 120
        MySettings.Default.bottom = 70
        Dim images = Opened(form)
        ' Sizes are compared rather than pixels, to check that each picture box holds its file
        ' from the images folder.
        Assert.Equal(Image.FromFile(Path.Combine(Ui.Images, "header.jpg")).Size, images.pbheader.Image.Size)
        Assert.Equal(Image.FromFile(Path.Combine(Ui.Images, "footer.jpg")).Size, images.pbfooter.Image.Size)
        Assert.Equal(120D, images.txtlhtop.Value)
        Assert.Equal(70D, images.txtlhbottom.Value)
        images.Close()
        form.Close()
    End Sub

    <Fact>
    Sub ChangeHeaderReplacesTheImageThatIsStamped()
        Dim header = Path.Combine(Ui.Images, "header.jpg")
        Dim original = File.ReadAllBytes(header)
        ' A blank 300 by 40 JPEG under a unique temp name gives a known size to look for once it
        ' replaces the header.
        Dim chosen = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".jpg")
        Using picture As New Bitmap(300, 40)
            picture.Save(chosen, Imaging.ImageFormat.Jpeg)
        End Using
        Try
            Dim form = StartTests.StartedAnew()
            Dim images = Opened(form)
            ' The file dialog that Button9 opens is given the chosen path, and header.jpg must
            ' then be a byte-for-byte copy of it.
            Answering(Sub() images.Button9.PerformClick(), fileName:=chosen)
            Assert.Equal(File.ReadAllBytes(chosen), File.ReadAllBytes(header))
            Assert.Equal(New Size(300, 40), images.pbheader.Image.Size)
            Dim pdf = StampTests.TwoPagePdf()
            StampTests.Download(form, pdf)
            StampTests.AssertStamped(pdf.Replace(".pdf", "_output.pdf"))
            images.Close()
            form.Close()
        Finally
            ' The images folder is shared by every test and by the program, so the original header
            ' bytes are put back even when an assertion fails.
            File.WriteAllBytes(header, original)
        End Try
    End Sub

    <Fact>
    Sub SavedSizesAreShownAgainAndStamped()
        Dim form = StartTests.StartedAnew()
        Dim images = Opened(form)
        images.txtlhtop.Value = 150
        images.txtlhbottom.Value = 40
        images.Button1.PerformClick()
        images.Close()
        ' Reload drops the in-memory settings and reads back what Button1 saved, so 150 and 40 can
        ' show again only if they were persisted.
        MySettings.Default.Reload()
        images = Opened(form)
        Assert.Equal(150D, images.txtlhtop.Value)
        Assert.Equal(40D, images.txtlhbottom.Value)
        images.Close()
        Dim pdf = StampTests.TwoPagePdf()
        StampTests.Download(form, pdf)
        ' AssertStamped reads top and bottom from the settings, now 150 and 40, so the stamped
        ' heights must follow the saved values.
        StampTests.AssertStamped(pdf.Replace(".pdf", "_output.pdf"))
        form.Close()
    End Sub

End Class
