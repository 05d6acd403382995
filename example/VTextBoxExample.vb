''' <summary>
''' A host for the control: a window with two VTextBox controls side by side. Double-click a
''' picture to edit its text; double-click the text box, or click into the other one, to put it away.
''' </summary>
Module VTextBoxExample

    Sub Main()
        Dim form As New Form()
        form.Text = "VTextBox example"
        Dim first As New Global.VTextBox.VTextBox()
        first.Location = New Point(10, 10)
        Dim second As New Global.VTextBox.VTextBox()
        ' to the right of the first control, whose text box reaches its right edge
        second.Location = New Point(first.Right + 20, 10)
        form.Controls.Add(first)
        form.Controls.Add(second)
        form.ClientSize = New Size(second.Right + 10, second.Bottom + 10)
        Application.Run(form)
    End Sub

End Module
