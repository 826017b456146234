<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.txt_comm = New System.Windows.Forms.TextBox()
        Me.btn_fwinfo = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txt_comm
        '
        Me.txt_comm.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.txt_comm.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_comm.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_comm.Location = New System.Drawing.Point(12, 12)
        Me.txt_comm.Multiline = True
        Me.txt_comm.Name = "txt_comm"
        Me.txt_comm.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_comm.Size = New System.Drawing.Size(837, 265)
        Me.txt_comm.TabIndex = 0
        '
        'btn_fwinfo
        '
        Me.btn_fwinfo.Location = New System.Drawing.Point(711, 298)
        Me.btn_fwinfo.Name = "btn_fwinfo"
        Me.btn_fwinfo.Size = New System.Drawing.Size(100, 26)
        Me.btn_fwinfo.TabIndex = 1
        Me.btn_fwinfo.Text = "FW-Info"
        Me.btn_fwinfo.UseVisualStyleBackColor = True
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(861, 336)
        Me.Controls.Add(Me.btn_fwinfo)
        Me.Controls.Add(Me.txt_comm)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form2"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txt_comm As System.Windows.Forms.TextBox
    Friend WithEvents btn_fwinfo As System.Windows.Forms.Button
End Class
