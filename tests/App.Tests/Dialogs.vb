''' <summary>Answers the next modal dialog as a user would: types into its text box and clicks a button.</summary>
Module Dialogs
    Sub Answer(ByVal button As String, Optional ByVal text As String = Nothing)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim dialog = Application.OpenForms(Application.OpenForms.Count - 1)
                If dialog.Modal Then
                    timer.Dispose()
                    If text IsNot Nothing Then
                        dialog.Controls.Cast(Of Control).First(Function(c) TypeOf c Is TextBox OrElse
                            (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown)).Text = text
                    End If
                    dialog.Controls.OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
                End If
            End Sub
        timer.Start()
    End Sub
End Module
