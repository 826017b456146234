Public Class foundwin64

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The single-line If runs both the assignment and Save only when the box is checked, so
        ' the setting is stored at once.
        If chkbox_noinfo.Checked Then My.Settings.noshow = True : My.Settings.Save()
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        ' msiexec.exe is taken from the system folder, so the call does not depend on the search
        ' path.
        Dim path = Environment.GetFolderPath(Environment.SpecialFolder.System)

        ' The /x switch tells the Windows installer to remove the product with this GUID; Start
        ' does not wait for it.
        System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(path & "\msiexec.exe", "/x {D8BDC834-E543-4962-BF58-781DD94CF1D5}"))

        Me.Close()
        ' End stops the process at once after the exit request, so nothing else runs while the
        ' installer works.
        Application.Exit()
        End

    End Sub

    Private Sub foundwin64_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If My.Application.Info.Title <> "" Then
            Me.ApplicationTitle.Text = My.Application.Info.Title
        Else
            ' Falls back to the assembly name when the assembly has no title.
            Me.ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Version.Text = propertyes.progVersion
        Me.Copyright.Text = Trim(My.Application.Info.Copyright)
        Me.Copyright.Text += " TECHNOLOGY"
        Dim sTmp As String

        ' Loads a blank page first so that Document is available for the Write below.
        WebBrowser1.Navigate("about:blank")

        sTmp = "<HTML><H4><b><u>WARNING:</u></b></H4><p><i>The Program seems to have found an Windows <font color = yellow><b>64-bit</b></font> running on this machine. This program was initially developed for 32-bit. No warranty is granted to that application can run correctly on 64-bit machine. You can continue or uninstall it if you don't want lose time to test it. Otherwise you can continue and try by your own risk. You can uninstall this program at any time after you try it choosing the uninstall option startup.<br><br>Thanks by your try.</i></p><br><br><H4><b><u>AVISO:</u></b></H4><p><i>O programa parece ter encontrado um Sistema Operacional Windows <font color = yellow><b>64-bit</b></font> rodando nesta maquina. Este programa inicialmente foi desenvolvido unicamente para OS´s de 32-bit. Nada garante que o mesmo ira rodar normalmente em maquinas de 64-bit. Voce pode continuar com o programa ou desinstala-lo agora caso não queira perder tempo testando. Caso voce queira continiar com o programa pode faze-lo por sua conta e risco. Caso continue você podera desinstala-lo a qualquer momento, basta escolher a opção uninstall do menu iniciar.<br><br>Obrigado por tentar..!</i><br><br><font color=black>Probable OS in use is: win" + Form1.Get_OSArch().ToString + "</font></p></HTML>"

        WebBrowser1.Document.Write(sTmp)
        ' Matches the page colors to the dialog.
        WebBrowser1.Document.BackColor = BackColor
        WebBrowser1.Document.ForeColor = Copyright.ForeColor
    End Sub


    Private Sub ApplicationTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplicationTitle.Click

    End Sub
End Class
