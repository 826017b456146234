''' <summary>
''' Confirmation dialog of Form5: Yes or No, and whether the files go from disk too.
''' </summary>
Public Class msg_box

    ''' <summary>
    ''' The question; setting it starts a new one, with the check box cleared.
    ''' </summary>
    Public WriteOnly Property msg() As String
        Set(ByVal value As String)
            lbl_msg.Text = value
            chk_delete.Checked = False
        End Set
    End Property

    Public ReadOnly Property chk_box_state() As CheckState
        Get
            Return chk_delete.CheckState
        End Get
    End Property

    Private Sub msg_box_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Application.Info.Title
    End Sub

    Private Sub btn_yes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_yes.Click
        Form5.msg_box_result = MsgBoxResult.Yes
        Me.Close()
    End Sub

    Private Sub btn_no_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_no.Click
        Form5.msg_box_result = MsgBoxResult.No
        Me.Close()
    End Sub
End Class
