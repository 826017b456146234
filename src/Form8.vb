''' <summary>
''' Edits the status text held in the shared edit_serial and shows its "`,`" tokens as line breaks;
''' OK stores the typed text and Cancel clears it.
''' </summary>
Public Class Form8

    Private Sub Form8_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Text = progTitle + " - " + progVersion + "    Edit Status Field"
        txt_edit.Text = edit_serial.Replace("`,`", vbNewLine)
    End Sub

    Private Sub btn_ok_Click(sender As System.Object, e As System.EventArgs) Handles btn_ok.Click
        edit_serial = txt_edit.Text
        Me.Close()
    End Sub

    Private Sub btn_Cancel_Click(sender As System.Object, e As System.EventArgs) Handles btn_Cancel.Click
        ' An empty value tells Form7 that nothing changed.
        edit_serial = ""
        Me.Close()
    End Sub
End Class
