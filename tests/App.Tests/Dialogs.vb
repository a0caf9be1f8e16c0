''' <summary>Answers modal dialogs as a user would: types into the dialog's text box and clicks a button.</summary>
Module Dialogs
    Private ReadOnly answers As New Queue(Of String())
    Private answered As Form
    Private WithEvents timer As New Timer With {.Interval = 50}
    ''' <summary>The text of each message box answered, in order.</summary>
    Public ReadOnly Messages As New List(Of String)

    ''' <summary>Queues the answer to the next modal dialog that opens.</summary>
    Sub Answer(ByVal button As String, Optional ByVal text As String = Nothing)
        answered = Nothing
        answers.Enqueue({button, text})
        timer.Start()
    End Sub

    ''' <summary>Forgets the answers and messages of an earlier test.</summary>
    Sub Reset()
        answers.Clear()
        Messages.Clear()
        timer.Stop()
    End Sub

    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        Dim dialog = Application.OpenForms(Application.OpenForms.Count - 1)
        If Not dialog.Modal OrElse dialog Is answered Then Return
        answered = dialog
        Dim message = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        If message IsNot Nothing Then Messages.Add(CStr(message.GetValue(dialog)))
        Dim reply = answers.Dequeue()
        If answers.Count = 0 Then timer.Stop()
        If reply(1) IsNot Nothing Then
            dialog.Controls.Cast(Of Control).First(Function(c) TypeOf c Is TextBox OrElse
                (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown)).Text = reply(1)
        End If
        dialog.Controls.OfType(Of Button).First(Function(b) b.Text = reply(0)).PerformClick()
    End Sub
End Module
