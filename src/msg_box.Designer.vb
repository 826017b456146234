<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class msg_box
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbl_msg = New System.Windows.Forms.Label()
        Me.chk_delete = New System.Windows.Forms.CheckBox()
        Me.btn_yes = New System.Windows.Forms.Button()
        Me.btn_no = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_msg
        '
        Me.lbl_msg.Location = New System.Drawing.Point(12, 12)
        Me.lbl_msg.Name = "lbl_msg"
        Me.lbl_msg.Size = New System.Drawing.Size(376, 110)
        Me.lbl_msg.TabIndex = 0
        Me.lbl_msg.Text = "Label1"
        '
        'chk_delete
        '
        Me.chk_delete.AutoSize = True
        Me.chk_delete.Location = New System.Drawing.Point(12, 130)
        Me.chk_delete.Name = "chk_delete"
        Me.chk_delete.Size = New System.Drawing.Size(180, 17)
        Me.chk_delete.TabIndex = 1
        Me.chk_delete.Text = "Delete the files from disk too"
        Me.chk_delete.UseVisualStyleBackColor = True
        '
        'btn_yes
        '
        Me.btn_yes.Location = New System.Drawing.Point(222, 158)
        Me.btn_yes.Name = "btn_yes"
        Me.btn_yes.Size = New System.Drawing.Size(80, 24)
        Me.btn_yes.TabIndex = 2
        Me.btn_yes.Text = "&Yes"
        Me.btn_yes.UseVisualStyleBackColor = True
        '
        'btn_no
        '
        Me.btn_no.Location = New System.Drawing.Point(308, 158)
        Me.btn_no.Name = "btn_no"
        Me.btn_no.Size = New System.Drawing.Size(80, 24)
        Me.btn_no.TabIndex = 3
        Me.btn_no.Text = "&No"
        Me.btn_no.UseVisualStyleBackColor = True
        '
        'msg_box
        '
        Me.AcceptButton = Me.btn_yes
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_no
        Me.ClientSize = New System.Drawing.Size(400, 194)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_no)
        Me.Controls.Add(Me.btn_yes)
        Me.Controls.Add(Me.chk_delete)
        Me.Controls.Add(Me.lbl_msg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "msg_box"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "msg_box"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_msg As System.Windows.Forms.Label
    Friend WithEvents chk_delete As System.Windows.Forms.CheckBox
    Friend WithEvents btn_yes As System.Windows.Forms.Button
    Friend WithEvents btn_no As System.Windows.Forms.Button
End Class
