''' <summary>
''' Answers, from a Windows Forms timer, each modal dialog that an action opens: types the answer
''' into the dialog's text box, if it has one, and presses its accept button; with no answer
''' (Nothing) a dialog with a text box is cancelled. Returns each dialog's message.
''' </summary>
Friend Module Dialogs

    Function Answer(action As Action, Optional typed As String = "") As List(Of String)
        Dim messages As New List(Of String)
        Dim answered As New HashSet(Of Form)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    Dim dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso Not answered.Contains(f))
                    If dialog Is Nothing Then Exit Sub
                    answered.Add(dialog)
                    ' Mono's MessageBox keeps its text in this field; other dialogs show their title.
                    Dim text = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    messages.Add(If(text Is Nothing, dialog.Text, CStr(text.GetValue(dialog))))
                    Dim box = TextBoxOf(dialog)
                    If box Is Nothing OrElse typed IsNot Nothing Then
                        If box IsNot Nothing Then box.Text = typed
                        dialog.AcceptButton.PerformClick()
                    Else
                        dialog.DialogResult = DialogResult.Cancel
                    End If
                End Sub
            timer.Start()
            action()
        End Using
        Return messages
    End Function

    ' The box a person types into: a text box, or a combo box that takes typing (a file name).
    Private Function TextBoxOf(parent As Control) As Control
        For Each child As Control In parent.Controls
            If TypeOf child Is TextBox OrElse (TypeOf child Is ComboBox AndAlso CType(child, ComboBox).DropDownStyle = ComboBoxStyle.DropDown) Then Return child
            Dim inner = TextBoxOf(child)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

End Module
