''' <summary>
''' Shows a ctlPassword above a button in a form, and each click prints the control's Text, which is
''' the real password rather than the asterisks.
''' </summary>
Module Example

    Sub Main()
        Dim password As New ctlPassword With {.Dock = DockStyle.Top, .TabIndex = 0}
        Dim show As New Button With {.Text = "Show", .Dock = DockStyle.Bottom, .TabIndex = 1}
        AddHandler show.Click, Sub() Console.WriteLine("Password: " & password.Text)
        Dim form As New Form With {.Text = "Example"}
        form.Controls.Add(password)
        form.Controls.Add(show)
        Application.Run(form)
    End Sub

End Module
