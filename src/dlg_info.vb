''' <summary>
''' A dialog that shows a block of text information in txt_info and lets the user load that text
''' from a file or open and attach images. Callers set mode_view and show_Info before the form
''' loads, because the Load handler reads both to choose the caption and which buttons to show. Load
''' also reads Form5.img_path to decide whether images can be viewed. Results go back through
''' Form5's shared fields: the OK and Cancel buttons set Form5.save_info, and btn_addimg stores a
''' chosen path in Form5.save_image.
''' </summary>
Public Class dlg_info
    Dim sel_index As Integer
    Dim img_source As String
    ''' <summary>
    ''' Mode 0 shows both loading buttons, 1 hides both, and 2 hides only btn_addimg; any other
    ''' value leaves the designer's visibility unchanged.
    ''' </summary>
    Dim view_mode As Byte
    ''' <summary>
    ''' Holds the path of the file loaded through show_Info, or an empty string when none was read;
    ''' Load uses it as the window caption.
    ''' </summary>
    Dim tmpShow As String

    Private Sub dlg_info_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Text = "Add, View Information."

        btn_image.Height = 27
        btn_image.Width = 27
        If (tmpShow <> "") Then Me.Text = tmpShow

        img_source = Form5.img_path

        If (view_mode = 0) Then
            btn_addimg.Visible = True
            Button1.Visible = True
        End If

        If (view_mode = 1) Then
            btn_addimg.Visible = False
            Button1.Visible = False
        End If

        If (view_mode = 2) Then
            btn_addimg.Visible = False
        End If

        ' Form5.img_path doubles as a flag: the value "no" or an empty string means there are no
        ' images, so the viewer button is hidden.
        If ((img_source = "no") Or (img_source = "")) Then
            btn_image.Visible = False
        Else
            btn_image.Visible = True
        End If

    End Sub

    Public WriteOnly Property index_selected() As Object
        Set(ByVal value As Object)
            sel_index = value
        End Set
    End Property

    Public Property mode_view() As Byte
        Get
            Return view_mode
        End Get
        Set(value As Byte)
            view_mode = value
        End Set
    End Property

    Public WriteOnly Property show_Info() As String
        Set(value As String)
            ' Reset first so the caption falls back to the default whenever the given path is not
            ' an existing file.
            tmpShow = ""
            If ((value <> "no") Or (value <> "0")) Then
                If (My.Computer.FileSystem.FileExists(value)) Then
                    tmpShow = value
                    txt_info.Text = My.Computer.FileSystem.ReadAllText(value)
                End If
            End If
        End Set
    End Property

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim MyOpenFileDialog As New OpenFileDialog()
        Dim path_selected As String = ""

        MyOpenFileDialog.Title = "Open file '" & My.Application.Info.Title & "'"
        MyOpenFileDialog.DefaultExt = ".eft"
        MyOpenFileDialog.InitialDirectory = Form1.RootUserFolder & "\info\"
        MyOpenFileDialog.Filter = "*.eft|*.eft"
        MyOpenFileDialog.ShowDialog()
        path_selected = MyOpenFileDialog.FileName
        MyOpenFileDialog.Dispose()
        ' FileName is still empty when the dialog is closed without a choice, so cancelling leaves
        ' the current text in place.
        If ((path_selected <> "")) Then
            txt_info.Clear()
            txt_info.Text = My.Computer.FileSystem.ReadAllText(path_selected)
        End If

    End Sub

    Private Sub btn_OK_Click(sender As System.Object, e As System.EventArgs) Handles btn_OK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' The flag is raised only for non-empty text; with empty text Form5.save_info keeps
        ' whatever value it had before.
        If (txt_info.TextLength > 0) Then Form5.save_info = True

        txt_info.Text = ""
        Me.Close()
    End Sub

    Private Sub btn_Cancel_Click(sender As System.Object, e As System.EventArgs) Handles btn_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        ' Cancel always clears the flag, whatever text was entered.
        Form5.save_info = False
        txt_info.Text = ""
        Me.Close()
    End Sub

    Private Sub btn_image_Click(sender As System.Object, e As System.EventArgs) Handles btn_image.Click
        Dim MyOpenFileDialog As New OpenFileDialog()
        Dim MyWeb As New WebBrowser

        MyOpenFileDialog.Title = "Open Image file '" & My.Application.Info.Title & "'"
        MyOpenFileDialog.InitialDirectory = Form5.img_path

        MyOpenFileDialog.DefaultExt = "*"
        MyOpenFileDialog.Filter = "Images (*.BMP;*.JPG;*.GIF;*.PNG)|*.BMP;*.JPG;*.GIF;*.PNG|All files (*.*)|*.*"
        MyOpenFileDialog.Multiselect = True

        Dim result As DialogResult = MyOpenFileDialog.ShowDialog()
        Try
            If (result = DialogResult.OK) Then
                For Each FileName As String In MyOpenFileDialog.FileNames
                    ' Passing True opens each selected file in its own new browser window, so the
                    ' hidden MyWeb control is never displayed itself.
                    MyWeb.Navigate(FileName, True)
                Next
            End If

        Catch
            MsgBox("May be this image is not suported, try another form to open the file.", MsgBoxStyle.MsgBoxHelp)
        End Try
        MyOpenFileDialog.Dispose()
        MyWeb.Dispose()

    End Sub

    Private Sub btn_addimg_Click(sender As System.Object, e As System.EventArgs) Handles btn_addimg.Click
        Dim MySaveFileDialog As New OpenFileDialog()
        Dim save_selected As String = ""

        MySaveFileDialog.Title = "Save Image file '" & My.Application.Info.Title & "'"
        MySaveFileDialog.DefaultExt = "*"
        MySaveFileDialog.Filter = "*.*|*.*"
        MySaveFileDialog.ShowDialog()
        save_selected = MySaveFileDialog.FileName
        MySaveFileDialog.Dispose()
        ' Only the chosen path is recorded for Form5; no file is copied or read here.
        If ((save_selected <> "")) Then
            Form5.save_image = save_selected
        End If

    End Sub
End Class
