<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form9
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
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.lblVolts = New System.Windows.Forms.Label()
        Me.lblTrhottle_one = New System.Windows.Forms.Label()
        Me.lblThrottle_two = New System.Windows.Forms.Label()
        Me.lblV1 = New System.Windows.Forms.Label()
        Me.lblV2 = New System.Windows.Forms.Label()
        Me.lbltrack1 = New System.Windows.Forms.Label()
        Me.lbltrack2 = New System.Windows.Forms.Label()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TrackBar1
        '
        Me.TrackBar1.AutoSize = False
        Me.TrackBar1.LargeChange = 1
        Me.TrackBar1.Location = New System.Drawing.Point(12, 67)
        Me.TrackBar1.Maximum = 255
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(635, 35)
        Me.TrackBar1.TabIndex = 0
        '
        'lblVolts
        '
        Me.lblVolts.AutoSize = True
        Me.lblVolts.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolts.Location = New System.Drawing.Point(22, 42)
        Me.lblVolts.Name = "lblVolts"
        Me.lblVolts.Size = New System.Drawing.Size(92, 18)
        Me.lblVolts.TabIndex = 1
        Me.lblVolts.Text = "Voltage Adj"
        '
        'lblTrhottle_one
        '
        Me.lblTrhottle_one.AutoSize = True
        Me.lblTrhottle_one.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrhottle_one.Location = New System.Drawing.Point(33, 105)
        Me.lblTrhottle_one.Name = "lblTrhottle_one"
        Me.lblTrhottle_one.Size = New System.Drawing.Size(27, 18)
        Me.lblTrhottle_one.TabIndex = 2
        Me.lblTrhottle_one.Text = "T1"
        '
        'lblThrottle_two
        '
        Me.lblThrottle_two.AutoSize = True
        Me.lblThrottle_two.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThrottle_two.Location = New System.Drawing.Point(370, 105)
        Me.lblThrottle_two.Name = "lblThrottle_two"
        Me.lblThrottle_two.Size = New System.Drawing.Size(27, 18)
        Me.lblThrottle_two.TabIndex = 3
        Me.lblThrottle_two.Text = "T2"
        '
        'lblV1
        '
        Me.lblV1.AutoSize = True
        Me.lblV1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblV1.Location = New System.Drawing.Point(92, 105)
        Me.lblV1.Name = "lblV1"
        Me.lblV1.Size = New System.Drawing.Size(57, 18)
        Me.lblV1.TabIndex = 4
        Me.lblV1.Text = "Label1"
        '
        'lblV2
        '
        Me.lblV2.AutoSize = True
        Me.lblV2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblV2.Location = New System.Drawing.Point(536, 105)
        Me.lblV2.Name = "lblV2"
        Me.lblV2.Size = New System.Drawing.Size(57, 18)
        Me.lblV2.TabIndex = 5
        Me.lblV2.Text = "Label2"
        '
        'lbltrack1
        '
        Me.lbltrack1.AutoSize = True
        Me.lbltrack1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltrack1.Location = New System.Drawing.Point(33, 149)
        Me.lbltrack1.Name = "lbltrack1"
        Me.lbltrack1.Size = New System.Drawing.Size(56, 16)
        Me.lbltrack1.TabIndex = 6
        Me.lbltrack1.Text = "Track1"
        '
        'lbltrack2
        '
        Me.lbltrack2.AutoSize = True
        Me.lbltrack2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltrack2.Location = New System.Drawing.Point(370, 149)
        Me.lbltrack2.Name = "lbltrack2"
        Me.lbltrack2.Size = New System.Drawing.Size(56, 16)
        Me.lbltrack2.TabIndex = 7
        Me.lbltrack2.Text = "Track2"
        '
        'Form9
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(659, 197)
        Me.Controls.Add(Me.lbltrack2)
        Me.Controls.Add(Me.lbltrack1)
        Me.Controls.Add(Me.lblV2)
        Me.Controls.Add(Me.lblV1)
        Me.Controls.Add(Me.lblThrottle_two)
        Me.Controls.Add(Me.lblTrhottle_one)
        Me.Controls.Add(Me.lblVolts)
        Me.Controls.Add(Me.TrackBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form9"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form9"
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents lblVolts As System.Windows.Forms.Label
    Friend WithEvents lblTrhottle_one As System.Windows.Forms.Label
    Friend WithEvents lblThrottle_two As System.Windows.Forms.Label
    Friend WithEvents lblV1 As System.Windows.Forms.Label
    Friend WithEvents lblV2 As System.Windows.Forms.Label
    Friend WithEvents lbltrack1 As System.Windows.Forms.Label
    Friend WithEvents lbltrack2 As System.Windows.Forms.Label
End Class
