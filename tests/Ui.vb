' Test helper: runs a step of the program while a Windows Forms timer answers the modal windows
' that it opens, as a user would.
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Ui

    ''' <summary>
    ''' Runs action; each message box that comes up is recorded and answered with the button whose text
    ''' is answer. Returns the messages in order.
    ''' </summary>
    Function Answering(action As Action, Optional answer As String = "OK") As List(Of String)
        Dim messages As New List(Of String)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    If f.GetType().Name = "MessageBoxForm" Then
                        messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                        Press(f, answer)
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

    Private Sub Press(owner As Control, text As String)
        For Each c As Control In owner.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = text Then
                CType(c, Button).PerformClick()
                Return
            End If
        Next
    End Sub

    ''' <summary>Calls one of a form's own event handlers, as its control's event would.</summary>
    Sub Raise(form As Form, handler As String, Optional e As EventArgs = Nothing)
        form.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {form, e})
    End Sub

End Module
