<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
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
        Me.lbl_delimiter = New System.Windows.Forms.Label()
        Me.txt_delimiter = New System.Windows.Forms.TextBox()
        Me.lbl_speed = New System.Windows.Forms.Label()
        Me.nud_speed = New System.Windows.Forms.NumericUpDown()
        Me.lbl_process = New System.Windows.Forms.Label()
        Me.nud_process = New System.Windows.Forms.NumericUpDown()
        Me.lbl_setpoint = New System.Windows.Forms.Label()
        Me.nud_setpoint = New System.Windows.Forms.NumericUpDown()
        Me.lbl_control = New System.Windows.Forms.Label()
        Me.nud_control = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rb_normal = New System.Windows.Forms.RadioButton()
        Me.rb_inverted = New System.Windows.Forms.RadioButton()
        Me.btn_Read = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.nud_speed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_process, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_setpoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_control, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_delimiter
        '
        Me.lbl_delimiter.AutoSize = True
        Me.lbl_delimiter.Location = New System.Drawing.Point(12, 15)
        Me.lbl_delimiter.Name = "lbl_delimiter"
        Me.lbl_delimiter.Size = New System.Drawing.Size(50, 13)
        Me.lbl_delimiter.TabIndex = 0
        Me.lbl_delimiter.Text = "Delimiter:"
        '
        'txt_delimiter
        '
        Me.txt_delimiter.Location = New System.Drawing.Point(130, 12)
        Me.txt_delimiter.Name = "txt_delimiter"
        Me.txt_delimiter.Size = New System.Drawing.Size(40, 20)
        Me.txt_delimiter.TabIndex = 1
        Me.txt_delimiter.Text = ","
        '
        'lbl_speed
        '
        Me.lbl_speed.AutoSize = True
        Me.lbl_speed.Location = New System.Drawing.Point(12, 43)
        Me.lbl_speed.Name = "lbl_speed"
        Me.lbl_speed.Size = New System.Drawing.Size(80, 13)
        Me.lbl_speed.TabIndex = 2
        Me.lbl_speed.Text = "Speed column:"
        '
        'nud_speed
        '
        Me.nud_speed.Location = New System.Drawing.Point(130, 41)
        Me.nud_speed.Name = "nud_speed"
        Me.nud_speed.Size = New System.Drawing.Size(60, 20)
        Me.nud_speed.TabIndex = 3
        '
        'lbl_process
        '
        Me.lbl_process.AutoSize = True
        Me.lbl_process.Location = New System.Drawing.Point(12, 71)
        Me.lbl_process.Name = "lbl_process"
        Me.lbl_process.Size = New System.Drawing.Size(87, 13)
        Me.lbl_process.TabIndex = 4
        Me.lbl_process.Text = "Process column:"
        '
        'nud_process
        '
        Me.nud_process.Location = New System.Drawing.Point(130, 69)
        Me.nud_process.Name = "nud_process"
        Me.nud_process.Size = New System.Drawing.Size(60, 20)
        Me.nud_process.TabIndex = 5
        Me.nud_process.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lbl_setpoint
        '
        Me.lbl_setpoint.AutoSize = True
        Me.lbl_setpoint.Location = New System.Drawing.Point(12, 99)
        Me.lbl_setpoint.Name = "lbl_setpoint"
        Me.lbl_setpoint.Size = New System.Drawing.Size(92, 13)
        Me.lbl_setpoint.TabIndex = 6
        Me.lbl_setpoint.Text = "Set Point column:"
        '
        'nud_setpoint
        '
        Me.nud_setpoint.Location = New System.Drawing.Point(130, 97)
        Me.nud_setpoint.Name = "nud_setpoint"
        Me.nud_setpoint.Size = New System.Drawing.Size(60, 20)
        Me.nud_setpoint.TabIndex = 7
        Me.nud_setpoint.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'lbl_control
        '
        Me.lbl_control.AutoSize = True
        Me.lbl_control.Location = New System.Drawing.Point(12, 127)
        Me.lbl_control.Name = "lbl_control"
        Me.lbl_control.Size = New System.Drawing.Size(82, 13)
        Me.lbl_control.TabIndex = 8
        Me.lbl_control.Text = "Control column:"
        '
        'nud_control
        '
        Me.nud_control.Location = New System.Drawing.Point(130, 125)
        Me.nud_control.Name = "nud_control"
        Me.nud_control.Size = New System.Drawing.Size(60, 20)
        Me.nud_control.TabIndex = 9
        Me.nud_control.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rb_inverted)
        Me.GroupBox1.Controls.Add(Me.rb_normal)
        Me.GroupBox1.Location = New System.Drawing.Point(210, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(110, 72)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Polarity"
        '
        'rb_normal
        '
        Me.rb_normal.AutoSize = True
        Me.rb_normal.Checked = True
        Me.rb_normal.Location = New System.Drawing.Point(10, 20)
        Me.rb_normal.Name = "rb_normal"
        Me.rb_normal.Size = New System.Drawing.Size(58, 17)
        Me.rb_normal.TabIndex = 0
        Me.rb_normal.TabStop = True
        Me.rb_normal.Text = "Normal"
        Me.rb_normal.UseVisualStyleBackColor = True
        '
        'rb_inverted
        '
        Me.rb_inverted.AutoSize = True
        Me.rb_inverted.Location = New System.Drawing.Point(10, 44)
        Me.rb_inverted.Name = "rb_inverted"
        Me.rb_inverted.Size = New System.Drawing.Size(64, 17)
        Me.rb_inverted.TabIndex = 1
        Me.rb_inverted.Text = "Inverted"
        Me.rb_inverted.UseVisualStyleBackColor = True
        '
        'btn_Read
        '
        Me.btn_Read.Location = New System.Drawing.Point(240, 121)
        Me.btn_Read.Name = "btn_Read"
        Me.btn_Read.Size = New System.Drawing.Size(80, 24)
        Me.btn_Read.TabIndex = 11
        Me.btn_Read.Text = "&Read"
        Me.btn_Read.UseVisualStyleBackColor = True
        '
        'Form4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 159)
        Me.Controls.Add(Me.btn_Read)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.nud_control)
        Me.Controls.Add(Me.lbl_control)
        Me.Controls.Add(Me.nud_setpoint)
        Me.Controls.Add(Me.lbl_setpoint)
        Me.Controls.Add(Me.nud_process)
        Me.Controls.Add(Me.lbl_process)
        Me.Controls.Add(Me.nud_speed)
        Me.Controls.Add(Me.lbl_speed)
        Me.Controls.Add(Me.txt_delimiter)
        Me.Controls.Add(Me.lbl_delimiter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "Form4"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form4"
        CType(Me.nud_speed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_process, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_setpoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_control, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_delimiter As System.Windows.Forms.Label
    Friend WithEvents txt_delimiter As System.Windows.Forms.TextBox
    Friend WithEvents lbl_speed As System.Windows.Forms.Label
    Friend WithEvents nud_speed As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_process As System.Windows.Forms.Label
    Friend WithEvents nud_process As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_setpoint As System.Windows.Forms.Label
    Friend WithEvents nud_setpoint As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_control As System.Windows.Forms.Label
    Friend WithEvents nud_control As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rb_normal As System.Windows.Forms.RadioButton
    Friend WithEvents rb_inverted As System.Windows.Forms.RadioButton
    Friend WithEvents btn_Read As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
