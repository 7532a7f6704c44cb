' Test helpers: run a step of the program while a Windows Forms timer answers the modal windows that
' it opens, as a user would; join the program's images folder; read what a stamped PDF draws.
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports iTextSharp.text.pdf

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Ui

    ''' <summary>
    ''' The program's images folder, beside its assembly, where Form2 reads it. Form1 reads images under
    ''' Application.StartupPath, which in the test host is the host's own folder: a link from there joins
    ''' the two as they are in the program's folder, until the test run ends.
    ''' </summary>
    Friend ReadOnly Images As String = Path.Combine(WindowsApplication3.My.MyProject.Application.Info.DirectoryPath, "images")

    Sub New()
        Dim link = Path.Combine(Application.StartupPath, "images")
        If link = Images Then Return
        Shell("ln", "-sfn", Images, link)
        Dim unlink As EventHandler = Sub() Shell("rm", "-f", link)
        AddHandler AppDomain.CurrentDomain.DomainUnload, unlink
        AddHandler AppDomain.CurrentDomain.ProcessExit, unlink
    End Sub

    Private Sub Shell(command As String, ParamArray args() As String)
        Process.Start(command, String.Join(" ", args.Select(Function(a) """" & a & """"))).WaitForExit()
    End Sub

    ''' <summary>
    ''' Runs action; each message box that comes up is recorded and answered with the button whose text
    ''' is answer (else OK), each file dialog gets fileName typed in and is opened. Returns the messages.
    ''' </summary>
    Function Answering(action As Action, Optional answer As String = "OK", Optional fileName As String = Nothing) As List(Of String)
        Dim messages As New List(Of String)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    If f.GetType().Name = "MessageBoxForm" Then
                        messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                        Press(f, answer, "OK")
                        Exit For
                    ElseIf f.GetType().Name = "DialogForm" Then
                        f.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                        Press(f, "Open")
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return messages
    End Function

    Private Sub Press(owner As Control, ParamArray labels() As String)
        Dim buttons = owner.Controls.OfType(Of Button)()
        For Each label In labels
            Dim button = buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = label)
            If button IsNot Nothing Then
                button.PerformClick()
                Return
            End If
        Next
    End Sub

    ''' <summary>Calls one of a form's own event handlers, as its control's event would.</summary>
    Sub Raise(form As Form, handler As String)
        form.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {form, Nothing})
    End Sub

    ''' <summary>For each page of a stamped PDF, the images it draws, in order: height, y and raw bytes.</summary>
    Function Drawn(pdf As String) As List(Of List(Of (Height As Single, Y As Single, Bytes As Byte())))
        Dim pages As New List(Of List(Of (Height As Single, Y As Single, Bytes As Byte())))
        Dim reader As New PdfReader(pdf)
        For i = 1 To reader.NumberOfPages
            Dim xobjects = reader.GetPageN(i).GetAsDict(PdfName.Resources).GetAsDict(PdfName.Xobject)
            Dim content = Text.Encoding.ASCII.GetString(reader.GetPageContent(i))
            pages.Add(Regex.Matches(content, "\S+ 0 0 (\S+) \S+ (\S+) cm\s*/(\S+) Do").Cast(Of Match).Select(
                Function(m) (CSng(m.Groups(1).Value), CSng(m.Groups(2).Value),
                             PdfReader.GetStreamBytesRaw(CType(PdfReader.GetPdfObject(xobjects.Get(New PdfName(m.Groups(3).Value))), PrStream)))).ToList())
        Next
        reader.Close()
        Return pages
    End Function

End Module
