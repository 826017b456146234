' Shows an about box that fills its labels on load from assembly info, OS details and propertyes
' fields, and closes when clicked.
Imports System.Reflection
Imports System.IO

Public NotInheritable Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set the title of the form.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title & vbCrLf _
            & "For Drive by Wire Tecnology." & vbCrLf & vbCrLf & _
            "Your feet resting !!" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "Platform: " & My.Computer.Info.OSPlatform & " " & My.Computer.Info.OSVersion & vbCrLf & "Beta Version."

        Else
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If


        ' Version text comes from propertyes, not from assembly info.
        Version.Text = propertyes.progTitle & " - " & propertyes.progVersion


        'Copyright info
        Copyright.Text = My.Application.Info.Copyright & " TECHNOLOGY."

    End Sub

    ''' <summary>
    ''' Clicks on the layout panel or the title label close the form.
    ''' </summary>
    Private Sub MainLayoutPanel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainLayoutPanel.Click
        Me.Close()
    End Sub

    Private Sub ApplicationTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplicationTitle.Click
        Me.Close()
    End Sub

    Private Sub MainLayoutPanel_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MainLayoutPanel.Paint

    End Sub
End Class
