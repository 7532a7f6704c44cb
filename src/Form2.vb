' Shows and edits the top and bottom settings plus a header and footer image kept in the images
' folder beside the executable. Load fills both from settings and files, each browse button copies
' a chosen file over its fixed path and reloads that preview, and Button1 saves the settings.
Imports System.IO

Public Class Form2
    Dim appPath As String = My.Application.Info.DirectoryPath

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtlhtop.Value = My.Settings.top
        txtlhbottom.Value = My.Settings.bottom

        pbheader.Image = LoadImageUnLocked(appPath + "\images\header.jpg")

        pbfooter.Image = LoadImageUnLocked(appPath + "\images\footer.jpg")
    End Sub
    ''' <summary>
    ''' Copies the decoded image into a new Bitmap so the stream can close and the file stays
    ''' unlocked. The browse handlers depend on this to overwrite a file that is being shown.
    ''' </summary>
    Private Function LoadImageUnLocked(ByVal filePath As String) As Image
        Using streamImage As FileStream = New FileStream(filePath, FileMode.Open, FileAccess.Read)
            Dim img As Image = Image.FromStream(streamImage)
            Dim bmp As Bitmap = New Bitmap(img)
            img.Dispose()

            Return bmp
        End Using
    End Function
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim fd1 As OpenFileDialog = New OpenFileDialog()

        fd1.Title = "Open File Dialog"
        fd1.InitialDirectory = "C:\"
        fd1.Filter = "All files (*.*)|*.*|All files (*.*)|*.jpg*"
        ' FilterIndex is 1-based, so 2 selects the second pair, the *.jpg* pattern.
        fd1.FilterIndex = 2
        fd1.RestoreDirectory = True

        If fd1.ShowDialog() = DialogResult.OK Then
            ' The True argument overwrites the existing header file.
            My.Computer.FileSystem.CopyFile(fd1.FileName, appPath + "\images\header.jpg", True)

            pbheader.Image = LoadImageUnLocked(appPath + "\images\header.jpg")
        End If
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim fd1 As OpenFileDialog = New OpenFileDialog()

        fd1.Title = "Open File Dialog"
        fd1.InitialDirectory = "C:\"
        fd1.Filter = "All files (*.*)|*.*|All files (*.*)|*.jpg*"
        fd1.FilterIndex = 2
        fd1.RestoreDirectory = True

        If fd1.ShowDialog() = DialogResult.OK Then
            My.Computer.FileSystem.CopyFile(fd1.FileName, appPath + "\images\footer.jpg", True)

            pbfooter.Image = LoadImageUnLocked(appPath + "\images\footer.jpg")
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Saves the controls' Text rather than their Value.
        My.Settings.top = txtlhtop.Text
        My.Settings.bottom = txtlhbottom.Text
        My.Settings.Save()
    End Sub
End Class
