Imports System.IO
Imports System.Management
Imports System.Security.Cryptography
Imports System.Text

Public Class RijndaelSimple

    ''' <summary>
    ''' Runs once when the form loads, so txta already holds the hardware and expiry line before
    ''' Button1 can encrypt it.
    ''' </summary>
    Private Sub RijndaelSimple_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        hddno()

    End Sub

    ''' <summary>
    ''' Encrypts whatever is in txta; the returned string is discarded because Encrypt itself writes
    ''' the Base64 result into txtb.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim a As String = Encrypt(txta.Text)

    End Sub

    ''' <summary>
    ''' Decrypts the Base64 text in txtc; Decrypt writes the plaintext into txtd, or shows a message
    ''' box on failure.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim z As String = Decrypt(txtc.Text)

    End Sub

    ''' <summary>
    ''' Turns plainText into UTF-8 bytes, encrypts them with a key derived from fixed settings in
    ''' CBC mode, and returns the ciphertext as Base64.
    ''' </summary>
    Public Function Encrypt(ByVal plainText As String) As String
        Dim passPhrase As String = "PASSPHRASE_PLACEHOLDER"        ' can be any string
        Dim saltValue As String = "SALT_PLACEHOLDER"        ' can be any string
        Dim hashAlgorithm As String = "SHA1"             ' can be "MD5"
        Dim passwordIterations As Integer = 2
        ' These settings must match the ones in Decrypt exactly, or the derived key and IV differ
        ' and decryption fails.
        Dim initVector As String = "@1B2c3D4e5F6g7H8" ' must be 16 bytes
        Dim keySize As Integer = 256               ' can be 192 or 128
        Dim initVectorBytes = Encoding.ASCII.GetBytes(initVector)

        Dim saltValueBytes = Encoding.ASCII.GetBytes(saltValue)
        Dim plainTextBytes = Encoding.UTF8.GetBytes(plainText)
        Dim password As PasswordDeriveBytes = New PasswordDeriveBytes(passPhrase, saltValueBytes, hashAlgorithm, passwordIterations)
        ' 256 \ 8 = 32, so a 32-byte key is derived from the passphrase and salt.
        Dim keyBytes As Byte() = password.GetBytes(keySize \ 8)

        Dim symmetricKey As RijndaelManaged = New RijndaelManaged()
        ' The default PKCS7 padding stays in place, so the ciphertext is padded up to whole
        ' 16-byte blocks; 5 input bytes become 16 cipher bytes, or 24 Base64 characters.
        symmetricKey.Mode = CipherMode.CBC

        Dim encryptor As ICryptoTransform = symmetricKey.CreateEncryptor(keyBytes, initVectorBytes)

        Dim memoryStream As MemoryStream = New MemoryStream()
        Dim cryptoStream As CryptoStream = New CryptoStream(memoryStream, encryptor, CryptoStreamMode.Write)
        cryptoStream.Write(plainTextBytes, 0, plainTextBytes.Length)
        ' Writes the final padded block into memoryStream; ToArray on the next line would miss it
        ' without this call.
        cryptoStream.FlushFinalBlock()
        Dim cipherTextBytes = memoryStream.ToArray()
        memoryStream.Close()
        cryptoStream.Close()
        Dim cipherText = Convert.ToBase64String(cipherTextBytes)
        txtb.Text = cipherText
        Return cipherText
    End Function

    ''' <summary>
    ''' Reverses Encrypt by decoding the Base64, deriving the same 32-byte key and reading the
    ''' plaintext back through a decrypting stream.
    ''' </summary>
    Public Function Decrypt(ByVal cipherText As String) As String
        Dim returnValue As String

        Try
            Dim passPhrase As String = "PASSPHRASE_PLACEHOLDER" 'can be any string
            Dim saltValue As String = "SALT_PLACEHOLDER"      'can be any string
            Dim hashAlgorithm As String = "SHA1"           'can be "MD5"
            Dim passwordIterations As Integer = 2              'can be any number
            Dim initVector As String = "@1B2c3D4e5F6g7H8" 'must be 16 bytes
            Dim keySize As Integer = 256
            Dim initVectorBytes() As Byte = Encoding.ASCII.GetBytes(initVector)
            Dim saltValueBytes() As Byte = Encoding.ASCII.GetBytes(saltValue)

            'make text into Binary
            Dim cipherTextBytes() As Byte = Convert.FromBase64String(cipherText)

            'Use password Ireations DPB: 2
            Dim password As New PasswordDeriveBytes(passPhrase, saltValueBytes, hashAlgorithm, passwordIterations)

            'Key Size: 256
            'Seting keys with initial bytes
            Dim keyBytes() As Byte = password.GetBytes(keySize \ 8)

            'Setitn CBC aeas method 
            Dim symmetricKey As New RijndaelManaged
            symmetricKey.Mode = CipherMode.CBC
            Dim decryptor As ICryptoTransform = symmetricKey.CreateDecryptor(keyBytes, initVectorBytes)

            'Decrypt the Cipher
            Dim memoryStreamCipher As New MemoryStream(cipherTextBytes)
            'convert into readable Format
            Dim cryptoStreamCipher As New CryptoStream(memoryStreamCipher, decryptor, CryptoStreamMode.Read)


            ' Padding makes the ciphertext at least as long as the plaintext, so a buffer of the
            ' ciphertext's length can hold the result.
            Dim plainTextBytes(cipherTextBytes.Length - 1) As Byte
            Dim decryptCount As Integer = cryptoStreamCipher.Read(plainTextBytes, 0, plainTextBytes.Length)

            memoryStreamCipher.Close()
            cryptoStreamCipher.Close()

            ' decryptCount, not the buffer length, sets how many bytes are decoded, so unused
            ' bytes at the end of the buffer are left out.
            Dim plainText As String = Encoding.UTF8.GetString(plainTextBytes, 0, decryptCount)
            txtd.Text = plainText
            returnValue = plainText
        Catch es As Exception
            ' Bad Base64, a padding error or any other exception ends up here, and returnValue is
            ' then returned as Nothing.
            MsgBox("Activation Required")
        End Try
        Return returnValue
    End Function

    ''' <summary>
    ''' Builds a 16-character string of decimal digits for TextBox3.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Generate random string of numbers:

        Dim arrCharacters1() As Char = "0123456789".ToCharArray()
        Dim arrCharacters2() As Char = "0123456789".ToCharArray()
        Dim intRandom As New Random
        Dim strNumbers As String = String.Empty
        While strNumbers.Length < 16
            ' Both arrays hold the same ten digits, so either branch appends one uniformly chosen
            ' digit from 0 to 9.
            If intRandom.Next(0, 2) = 0 Then
                strNumbers &= arrCharacters1(intRandom.Next(0, arrCharacters1.Length))
            Else
                strNumbers &= arrCharacters2(intRandom.Next(0, arrCharacters2.Length))
            End If
        End While
        TextBox3.Text = strNumbers
    End Sub

    ''' <summary>
    ''' Gathers the C: volume serial, the first physical media serial and the first processor ID
    ''' through WMI, and puts them into txta with an expiry date.
    ''' </summary>
    Private Sub hddno()
        ' Get the current date and time, and calculate the expiry date
        Dim currentDate As DateTime = DateTime.Now
        Dim currentDateTime As String = currentDate.ToString("yyyy-MM-dd HH:mm:ss")
        ' Val("31") - 1 gives 30, so the expiry date is 30 days after the current date.
        Dim expiryDate As DateTime = currentDate.AddDays(Val("31") - 1)
        Dim strexpdat As String = expiryDate.ToString("yyyy-MM-dd")

        ' Get the volume serial number of drive C
        Dim hddtpNo As String
        Dim disk As ManagementObject = New ManagementObject(String.Format("win32_logicaldisk.deviceid=""{0}:""", "C"))
        disk.[Get]()
        hddtpNo = disk("VolumeSerialNumber").ToString()

        ' Get the serial number of the hard drive
        Dim hddSerial As String
        Dim moSearch As ManagementObjectSearcher
        Dim proNo As String
        Dim pronoSearch As ManagementObjectSearcher
        Dim mo As ManagementObject
        Dim moReturn As ManagementObjectCollection
        moSearch = New ManagementObjectSearcher("SELECT * FROM Win32_PhysicalMedia")
        moReturn = moSearch.[Get]()
        ' Only the first returned row is used; if the query returns no rows, hddSerial stays
        ' Nothing.
        For Each mo In moReturn
            hddSerial = Convert.ToString(mo("SerialNumber"))
            Exit For
        Next

        ' Get the processor ID
        pronoSearch = New ManagementObjectSearcher("SELECT ProcessorId FROM Win32_Processor")
        Dim pronoReturn As ManagementObjectCollection = pronoSearch.[Get]()
        For Each obj As ManagementObject In pronoReturn
            proNo = Convert.ToString(obj("ProcessorId"))
            Exit For
        Next

        ' Set default values for empty data
        If hddSerial = Nothing Then hddSerial = "-"
        ' In Visual Basic, comparing a String with = Nothing is also true for an empty string, so
        ' both missing and empty values become "-".
        If proNo = Nothing Then proNo = "-"
        If hddtpNo = Nothing Then hddtpNo = "-"

        ' Display the data to the user
        Dim data As String = hddSerial + "  |  " + proNo + "  |  " + hddtpNo + "  |  " + strexpdat
        ' The pipe-separated line placed here is the text that Button1 passes to Encrypt.
        txta.Text = data
    End Sub

End Class
