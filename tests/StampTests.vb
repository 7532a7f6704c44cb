Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports WindowsApplication3.My

Public Class StampTests

    ''' <summary>Makes an A4 PDF of two pages in a folder of its own.</summary>
    Friend Shared Function TwoPagePdf() As String
        ' Each PDF gets its own GUID folder, so the output file written beside it cannot clash
        ' with another test's.
        Dim folder = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        Dim pdf = Path.Combine(folder, "letter.pdf")
        Using stream As New FileStream(pdf, FileMode.Create)
            ' A4 matters because AssertStamped takes the page height from PageSize.A4 when it
            ' works out the header's y.
            Dim document As New Document(PageSize.A4)
            PdfWriter.GetInstance(document, stream)
            document.Open()
            document.Add(New Paragraph("one"))
            document.NewPage()
            document.Add(New Paragraph("two"))
            document.Close()
        End Using
        Return pdf
    End Function

    ''' <summary>Chooses pdf in Form1 and presses Download, behind the licence check; returns the messages.</summary>
    Friend Shared Function Download(form As Form1, pdf As String) As List(Of String)
        ' GroupBox1 is disabled on a locked start; enabling it lets Button2 be clicked without an
        ' activated key.
        form.GroupBox1.Enabled = True
        form.txtdatapath.Text = pdf
        Return Answering(Sub() form.Button2.PerformClick())
    End Function

    ''' <summary>
    ''' Each page of output draws the images folder's header at the top and its footer at the bottom, at the
    ''' settings' heights.
    ''' </summary>
    Friend Shared Sub AssertStamped(output As String)
        ' The images are read when the assertion runs, so after a test replaces header.jpg the
        ' comparison is against the new file.
        Dim header = File.ReadAllBytes(Path.Combine(Images, "header.jpg"))
        Dim footer = File.ReadAllBytes(Path.Combine(Images, "footer.jpg"))
        Dim pages = Drawn(output)
        Assert.Equal(2, pages.Count)
        For Each page In pages
            ' Exactly two images per page, header first and footer second, in the order the
            ' content stream draws them.
            Assert.Equal(2, page.Count)
            ' The header is as tall as the top setting, with its top edge 10 points below the page
            ' top: with top 120 on A4 (842 points high), y = 842 − 120 − 10 = 712.
            Assert.Equal((CSng(MySettings.Default.top), PageSize.A4.Height - MySettings.Default.top - 10), (page(0).Height, page(0).Y))
            Assert.Equal(header, page(0).Bytes)
            ' The footer is as tall as the bottom setting and sits 10 points above the page
            ' bottom.
            Assert.Equal((CSng(MySettings.Default.bottom), 10.0F), (page(1).Height, page(1).Y))
            Assert.Equal(footer, page(1).Bytes)
        Next
    End Sub

    <Fact>
    Sub SelectFilePutsPathAndNameInFields()
        Dim form = StartTests.StartedAnew()
        Dim pdf = TwoPagePdf()
        form.GroupBox1.Enabled = True
        ' Button5's file dialog is answered with the PDF's path, and the form must split it into
        ' the full path and the bare file name.
        Answering(Sub() form.Button5.PerformClick(), fileName:=pdf)
        Assert.Equal(pdf, form.txtdatapath.Text)
        Assert.Equal("letter.pdf", form.TextBox1.Text)
        form.Close()
    End Sub

    <Fact>
    Sub DownloadStampsEveryPage()
        Dim form = StartTests.StartedAnew()
        Dim pdf = TwoPagePdf()
        ' The output is expected beside the input, with _output added to its name.
        Dim output = Path.Combine(Path.GetDirectoryName(pdf), "letter_output.pdf")
        Assert.Equal({"File Saved Successfully:" & Environment.NewLine & output}, Download(form, pdf))
        AssertStamped(output)
        ' After a successful save, both fields are expected to be cleared.
        Assert.Equal("", form.txtdatapath.Text)
        Assert.Equal("", form.TextBox1.Text)
        form.Close()
    End Sub

    <Fact>
    Sub DownloadWithoutFileAsksForOne()
        Dim form = StartTests.StartedAnew()
        Assert.Equal({"Pehle file select karein!"}, Download(form, ""))
        form.Close()
    End Sub

    <Fact>
    Sub DownloadWithoutImagesFails()
        Dim form = StartTests.StartedAnew()
        Dim footer = Path.Combine(Images, "footer.jpg")
        ' With footer.jpg moved aside, one of the two images is missing; Finally moves it back so
        ' later tests still find it.
        File.Move(footer, footer & ".away")
        Try
            Assert.Equal({"PDF Error: Header ya Footer image 'images' folder mein nahi mili!"}, Download(form, TwoPagePdf()))
        Finally
            File.Move(footer & ".away", footer)
        End Try
        form.Close()
    End Sub

End Class
