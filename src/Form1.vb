Imports System.IO
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.Data.SqlClient
Imports System.Management

Public Class Form1

    ''' <summary>
    ''' Connection string is read once from the application settings when the form is created. Each
    ''' database handler below opens its own connection with it.
    ''' </summary>
    Private connString As String = My.Settings.connString

#Region "Functions & Licensing"

    ''' <summary>
    ''' Asks WMI (Win32_LogicalDisk) for the volume serial of the given drive and returns the first
    ''' match as a string. It returns "UNKNOWN" if the query throws and an empty string if no disk
    ''' matches. This serial is the machine identifier stored as macid on the server and embedded in
    ''' both saved keys.
    ''' </summary>
    Private Function GetDriveSerial(Optional ByVal driveLetter As String = "C") As String
        Try
            Dim query As String = "SELECT VolumeSerialNumber FROM Win32_LogicalDisk WHERE DeviceID = '" & driveLetter & ":'"
            Using searcher As New ManagementObjectSearcher(query)
                For Each disk As ManagementObject In searcher.Get()
                    ' Returning inside the loop means only the first result is used; the Using
                    ' block still disposes the searcher.
                    Return disk("VolumeSerialNumber").ToString()
                Next
            End Using
        Catch ex As Exception
            Return "UNKNOWN"
        End Try
        ' Reached only when the query returned no rows, for example for a drive letter that does
        ' not exist.
        Return ""
    End Function

    ''' <summary>
    ''' Fills the licence labels from the encrypted settings, then passes the drive serial to
    ''' ValidateLicense. The labels are the state shared between the two methods, so this loading
    ''' must finish before validation runs.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim serial As String = GetDriveSerial("C")
        Me.Text = serial

        ' १. डिफॉल्ट वैल्यू सेट करें
        lblstatus.Text = "0"
        ' Defaults are status "0" and today's dates, so a machine with no saved key fails the
        ' status check in ValidateLicense rather than the date checks.
        lblvalidity.Text = DateTime.Now.ToString("yyyy-MM-dd")
        txtlastverify.Text = DateTime.Now.ToString("yyyy-MM-dd")

        ' २. सुरक्षित रूप से डिक्रिप्ट करें
        Try
            ' Activation Key Check
            If Not String.IsNullOrEmpty(My.Settings.ackey) Then
                Dim decryptedKey As String = RijndaelSimple.Decrypt(My.Settings.ackey)
                ' The decrypted key has the layout status/validity/serial/ written by the
                ' activation handlers, so "1/<expiry>/<serial>/" splits into four parts with an
                ' empty last one. Only the first three are used, and fewer than three parts leaves
                ' the defaults in place.
                Dim acarr() As String = decryptedKey.Split("/"c)
                If acarr.Length >= 3 Then
                    lblstatus.Text = acarr(0)
                    lblvalidity.Text = acarr(1)
                    lblmacid.Text = acarr(2)
                End If
            End If

            ' Verification Date Check
            If Not String.IsNullOrEmpty(My.Settings.verifydate) Then
                Dim decryptedVerify As String = RijndaelSimple.Decrypt(My.Settings.verifydate)
                ' The verification setting has the layout serial/validity. Part 0 is the serial to
                ' cross-check, and part 1 is the date that today must not pass.
                Dim vrarr() As String = decryptedVerify.Split("/"c)
                If vrarr.Length >= 2 Then
                    lblnextvmacid.Text = vrarr(0)
                    txtlastverify.Text = vrarr(1)
                End If
            End If
        Catch ex As Exception
        End Try

        ' ३. मुख्य लाइसेंस वैलिडेशन लॉजिक चलाएँ
        ValidateLicense(serial)
    End Sub

    ''' <summary>
    ''' Locks or unlocks the form from the labels filled in Form1_Load. Status must be "1", today
    ''' must not be after either date, and the stored serial must equal both the current drive
    ''' serial and the verification serial. The locked state is Panel1 visible with GroupBox1
    ''' disabled.
    ''' </summary>
    Private Sub ValidateLicense(volsno As String)
        Dim currentDate As Date = DateTime.Now.Date
        Dim licenseExpiry As Date
        Dim nextVerifyDate As Date

        ' TryParse leaves Date.MinValue when the text does not parse, so an unreadable date makes
        ' today later than it and the licence counts as expired.
        Date.TryParse(lblvalidity.Text, licenseExpiry)
        Date.TryParse(txtlastverify.Text, nextVerifyDate)

        ' १. लाइसेंस इनएक्टिव या एक्सपायर्ड है?
        If lblstatus.Text <> "1" OrElse currentDate > licenseExpiry OrElse currentDate > nextVerifyDate Then
            ShowUpdateMessage("Status-Inactive or Updates Pending.")
            ' लॉक करें
            My.Settings.ackey = RijndaelSimple.Encrypt("0/1900-01-01/" & volsno & "/")
            ' The key just written carries status 0 and a far-past expiry, so later launches stay
            ' locked until an activation handler stores a new key.
            My.Settings.Save()
            Panel1.Visible = True
            GroupBox1.Enabled = False
            Exit Sub
        End If

        ' २. MacID Mismatch Check
        If lblmacid.Text <> volsno OrElse lblmacid.Text <> lblnextvmacid.Text Then
            ' Reached only after the status and date checks pass. A key whose serial differs from
            ' this drive's serial, or from the verification serial, stops here.
            MsgBox("Invalid Activation/Verification Code. Contact Admin.", MsgBoxStyle.Critical)
            Panel1.Visible = True
            GroupBox1.Enabled = False
            Exit Sub
        End If

        ' ३. उपयोगिता (Validity) चेक
        Dim remainingDays As Integer = (licenseExpiry - currentDate).Days
        If remainingDays >= 0 AndAlso remainingDays < 8 Then
            MsgBox("Update available. Please update within " & remainingDays & " days.", MsgBoxStyle.Information)
        End If

        ' Unlocking happens only when every check above has passed.
        GroupBox1.Enabled = True
        Panel1.Visible = False
    End Sub

    Private Sub ShowUpdateMessage(msg As String)
        MsgBox(msg & Environment.NewLine & "(सॉफ्टवेयर में महत्वपूर्ण अपडेट लंबित हैं। कृपया व्यवस्थापक से संपर्क करें।)", MsgBoxStyle.OkOnly, "Update")
    End Sub

#End Region

#Region "PDF Processing"

    ''' <summary>
    ''' Stamps the header and footer images onto every page of the chosen PDF. The result is written
    ''' beside the source, so report.pdf becomes report_output.pdf. Image heights come from the top
    ''' and bottom settings.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Not File.Exists(txtdatapath.Text) Then
            MsgBox("Pehle file select karein!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Try
            Dim src As String = txtdatapath.Text
            Dim dest As String = Path.Combine(Path.GetDirectoryName(src), Path.GetFileNameWithoutExtension(src) & "_output.pdf")

            ' User Preferred Top & Bottom heights from settings

            Using reader As New PdfReader(src)
                ' FileMode.Create overwrites an earlier output file with the same name.
                Using fs As New FileStream(dest, FileMode.Create, FileAccess.Write)
                    Using stamper As New PdfStamper(reader, fs)
                        Dim hPath As String = Path.Combine(Application.StartupPath, "images/header.jpg")
                        Dim fPath As String = Path.Combine(Application.StartupPath, "images/footer.jpg")

                        If Not File.Exists(hPath) Or Not File.Exists(fPath) Then
                            Throw New Exception("Header ya Footer image 'images' folder mein nahi mili!")
                        End If

                        ' Each image is loaded once and reused for every page; only its scale and
                        ' position are reset per page.
                        Dim headerImg As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(hPath)
                        Dim footerImg As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(fPath)

                        For i As Integer = 1 To reader.NumberOfPages
                            ' GetPageSizeWithRotation returns the page box as displayed, so width
                            ' and height follow each page's rotation.
                            Dim rect As iTextSharp.text.Rectangle = reader.GetPageSizeWithRotation(i)
                            Dim cb As PdfContentByte = stamper.GetOverContent(i)

                            ' Header Logic
                            Dim hW As Single = rect.Width - 20
                            ' The header spans the page width minus 20 points, centred. A
                            ' 595-point-wide page gives a 575-point image at x = (595 - 575) / 2 =
                            ' 10.
                            Dim hH As Single = My.Settings.top
                            headerImg.ScaleAbsolute(hW, hH)
                            Dim hX As Single = (rect.Width - hW) / 2
                            ' The position is the image's lower-left corner, so subtracting the
                            ' height and 10 more puts the image's top edge 10 points below the
                            ' page top.
                            Dim hY As Single = rect.Top - hH - 10
                            headerImg.SetAbsolutePosition(hX, hY)
                            cb.AddImage(headerImg)

                            ' Footer Logic
                            Dim fW As Single = rect.Width - 20
                            Dim fH As Single = My.Settings.bottom
                            footerImg.ScaleAbsolute(fW, fH)
                            Dim fX As Single = (rect.Width - fW) / 2
                            ' The footer's lower edge sits 10 points above the page bottom, and
                            ' its height extends upward from there.
                            Dim fY As Single = rect.Bottom + 10
                            footerImg.SetAbsolutePosition(fX, fY)
                            cb.AddImage(footerImg)
                        Next
                    End Using
                End Using
            End Using

            ' Reached only after the Using blocks have closed the stamper and stream, so the
            ' reported file is fully written.
            MsgBox("File Saved Successfully:" & Environment.NewLine & dest, MsgBoxStyle.Information)
            txtdatapath.Clear()
            If Not IsNothing(TextBox1) Then TextBox1.Clear()

        Catch ex As Exception
            MsgBox("PDF Error: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

#End Region

#Region "License Management Buttons"

    ' नई मशीन एक्टिवेशन लॉजिक
    Private Sub btntrailreg_Click(sender As Object, e As EventArgs)
        Dim macId As String = GetDriveSerial("C")
        Using conn As New SqlConnection(connString)
            Dim query As String = "INSERT INTO tblrequest_pdfheader ([edate],[firm],[adress],[cp],[mob],[macid],[validity],[accode],[payment],[anydesk],[remarks],[skey],[current_status],[ftp]) " &
                                 "VALUES (GETDATE(),'','','','', @macid, (GETDATE()+15), '', (SELECT SUBSTRING(CONVERT(VARCHAR(255), NEWID()),0,14)),'','','','1','')"
            Using cmd As New SqlCommand(query, conn)
                cmd.Parameters.AddWithValue("@macid", macId)
                Try
                    conn.Open()
                    cmd.ExecuteNonQuery()
                    MsgBox("Request sent successfully. Press 'Activate' after a few minutes.")
                Catch ex As Exception
                    MsgBox("Database Error: " & ex.Message)
                End Try
            End Using
        End Using
    End Sub

    ' लाइसेंस एक्टिवेट लॉजिक
    Private Sub btntrailactivate_Click(sender As Object, e As EventArgs) Handles btntrailactivate.Click
        ' Takes the newest request row for this machine (highest rid) and turns its validity and
        ' current_status into the two encrypted settings. Form1_Load decrypts them, so
        ' ValidateLicense sees the new key at the next launch, not here.
        Dim macId As String = GetDriveSerial("C")
        Using conn As New SqlConnection(connString)
            Dim query As String = "SELECT TOP 1 validity, current_status FROM tblrequest_pdfheader WHERE macid = @macid ORDER BY rid DESC"
            Using cmd As New SqlCommand(query, conn)
                cmd.Parameters.AddWithValue("@macid", macId)
                Dim dt As New DataTable()
                Try
                    conn.Open()
                    Using da As New SqlDataAdapter(cmd)
                        da.Fill(dt)
                    End Using
                    If dt.Rows.Count > 0 Then
                        Dim validity As Date = Convert.ToDateTime(dt.Rows(0)("validity"))
                        Dim vStr As String = validity.ToString("yyyy-MM-dd")
                        Dim sStatus As String = dt.Rows(0)("current_status").ToString()

                        ' Uses the same layouts Form1_Load splits: status/validity/serial/ for the
                        ' key and serial/validity for verification.
                        My.Settings.ackey = RijndaelSimple.Encrypt(sStatus & "/" & vStr & "/" & macId & "/")
                        My.Settings.verifydate = RijndaelSimple.Encrypt(macId & "/" & vStr)
                        My.Settings.Save()
                        MsgBox("Activation successful!", MsgBoxStyle.Information)
                    Else
                        MsgBox("Activation record not found for this device.")
                    End If
                Catch
                    ' Every failure, including a rejected query, shows this same connection
                    ' message.
                    MsgBox("Error: Check internet connection.")
                End Try
            End Using
        End Using
    End Sub

    ' डी-एक्टिवेशन
    Private Sub LinkLabel5_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        ' Sets every request row for this machine to status '0' with a far-past validity on the
        ' server. The matching locked key is saved locally only if that update succeeds.
        If MsgBox("Do You Want To De-activate Permanently?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim macId As String = GetDriveSerial("C")
            Using conn As New SqlConnection(connString)
                Dim query As String = "UPDATE tblrequest_pdfheader SET current_status='0', validity='1900-01-01' WHERE macid=@macid"
                Using cmd As New SqlCommand(query, conn)
                    cmd.Parameters.AddWithValue("@macid", macId)
                    Try
                        conn.Open()
                        cmd.ExecuteNonQuery()
                        My.Settings.ackey = RijndaelSimple.Encrypt("0/1900-01-01/" & macId & "/")
                        My.Settings.Save()
                        MsgBox("De-activation Done.")
                    Catch
                        MsgBox("Error during de-activation.")
                    End Try
                End Using
            End Using
        End If
    End Sub

#End Region

#Region "Navigation"

    ''' <summary>
    ''' The full path goes into txtdatapath, which Button2_Click reads; TextBox1 gets only the file
    ''' name.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Using dialog As New OpenFileDialog()
            dialog.Filter = "PDF Files(*.pdf)|*.pdf"
            If dialog.ShowDialog() = DialogResult.OK Then
                txtdatapath.Text = dialog.FileName
                TextBox1.Text = Path.GetFileName(dialog.FileName)
            End If
        End Using
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Form2.Show()
    End Sub

    ''' <summary>
    ''' Inserts a new request row with status '1' and validity GETDATE()+15, which is fifteen days
    ''' ahead. In the same batch it selects this machine's rows newest first, so the row just
    ''' inserted supplies the key written to the settings.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim cn As New SqlConnection
        Dim volsno As String
        Dim disk As New ManagementObject(String.Format("win32_logicaldisk.deviceid=""{0}:""", "C"))
        disk.Get()
        volsno = disk("VolumeSerialNumber").ToString()
        Dim dttrialact As New DataTable
        Dim datatrialact As SqlDataAdapter
        Dim cmdtrialact As New SqlCommand
        Try
            cn.ConnectionString = connString
            cn.Open()
            cmdtrialact.Connection = cn
            cmdtrialact.CommandType = CommandType.Text
            ' The INSERT returns no result set, so the adapter fills the table with the SELECT's
            ' rows only.
            cmdtrialact.CommandText = "insert into tblrequest_pdfheader ([edate],[firm],[adress],[cp],[mob],[macid],[validity],[accode],[payment],[anydesk],[remarks],[skey],[current_status],[ftp]) " + "values (getdate(),'','','','',@macid,(getdate()+15),'',(SELECT SUBSTRING(CONVERT(VARCHAR(255), NEWID()),0,14)),'','','','1',''); select validity,payment,current_status from  tblrequest_pdfheader where macid=@macid order by rid desc"
            cmdtrialact.Parameters.AddWithValue("@macid", volsno)
            datatrialact = New SqlDataAdapter(cmdtrialact)
            datatrialact.Fill(dttrialact)
            If dttrialact.Rows.Count > 0 Then
                Dim trialvalidity As DateTime = Convert.ToDateTime(dttrialact.Rows(0)("validity"))
                Dim trialvaliditystr As String = trialvalidity.ToString("yyyy-MM-dd")
                Dim payment As String
                payment = dttrialact.Rows(0)("current_status").ToString()
                My.Settings.ackey = RijndaelSimple.Encrypt(payment + "/" + trialvaliditystr + "/" + volsno + "/")
                My.Settings.verifydate = RijndaelSimple.Encrypt(volsno + "/" + trialvaliditystr)
                My.Settings.Save()
                MsgBox("Activation successful!", MsgBoxStyle.Information)
            Else
                MsgBox("Activation record not found for this device.", MsgBoxStyle.OkOnly)
            End If
            cn.Close()
            ' The form closes whether or not a row was found; only an exception keeps it open.
            Me.Close()
        Catch ex As Exception
            MsgBox("ERROR..", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Shows Panel1 without touching GroupBox1, so the enabled state set by ValidateLicense is
        ' unchanged.
        Panel1.Show()
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Hides Panel1 but leaves GroupBox1 as it was, so hiding the panel does not unlock the
        ' controls.
        Panel1.Hide()
    End Sub

#End Region

End Class
