<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DeviceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GraphicsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportCSVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VoltageAdjustToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SwitchControlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataBaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddCarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditCarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveCarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SerialLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbl_port = New System.Windows.Forms.Label()
        Me.cmb_port = New System.Windows.Forms.ComboBox()
        Me.btn_connect = New System.Windows.Forms.Button()
        Me.lbl_car = New System.Windows.Forms.Label()
        Me.cmb_car = New System.Windows.Forms.ComboBox()
        Me.tmr_read = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeviceToolStripMenuItem, Me.DataBaseToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(384, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DeviceToolStripMenuItem
        '
        Me.DeviceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CommLogToolStripMenuItem, Me.GraphicsToolStripMenuItem, Me.ImportCSVToolStripMenuItem, Me.VoltageAdjustToolStripMenuItem, Me.SwitchControlToolStripMenuItem})
        Me.DeviceToolStripMenuItem.Name = "DeviceToolStripMenuItem"
        Me.DeviceToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.DeviceToolStripMenuItem.Text = "&Device"
        '
        'CommLogToolStripMenuItem
        '
        Me.CommLogToolStripMenuItem.Name = "CommLogToolStripMenuItem"
        Me.CommLogToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.CommLogToolStripMenuItem.Text = "&Comm Log"
        '
        'GraphicsToolStripMenuItem
        '
        Me.GraphicsToolStripMenuItem.Name = "GraphicsToolStripMenuItem"
        Me.GraphicsToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.GraphicsToolStripMenuItem.Text = "&Graphics"
        '
        'ImportCSVToolStripMenuItem
        '
        Me.ImportCSVToolStripMenuItem.Name = "ImportCSVToolStripMenuItem"
        Me.ImportCSVToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ImportCSVToolStripMenuItem.Text = "&Import CSV"
        '
        'VoltageAdjustToolStripMenuItem
        '
        Me.VoltageAdjustToolStripMenuItem.Name = "VoltageAdjustToolStripMenuItem"
        Me.VoltageAdjustToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.VoltageAdjustToolStripMenuItem.Text = "&Voltage Adjust"
        '
        'SwitchControlToolStripMenuItem
        '
        Me.SwitchControlToolStripMenuItem.Name = "SwitchControlToolStripMenuItem"
        Me.SwitchControlToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SwitchControlToolStripMenuItem.Text = "&Switch Control Box"
        '
        'DataBaseToolStripMenuItem
        '
        Me.DataBaseToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddCarToolStripMenuItem, Me.EditCarToolStripMenuItem, Me.RemoveCarToolStripMenuItem, Me.SerialLogToolStripMenuItem})
        Me.DataBaseToolStripMenuItem.Name = "DataBaseToolStripMenuItem"
        Me.DataBaseToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.DataBaseToolStripMenuItem.Text = "Data &Base"
        '
        'AddCarToolStripMenuItem
        '
        Me.AddCarToolStripMenuItem.Name = "AddCarToolStripMenuItem"
        Me.AddCarToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AddCarToolStripMenuItem.Text = "&Add Car"
        '
        'EditCarToolStripMenuItem
        '
        Me.EditCarToolStripMenuItem.Name = "EditCarToolStripMenuItem"
        Me.EditCarToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.EditCarToolStripMenuItem.Text = "&Edit Car"
        '
        'RemoveCarToolStripMenuItem
        '
        Me.RemoveCarToolStripMenuItem.Name = "RemoveCarToolStripMenuItem"
        Me.RemoveCarToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.RemoveCarToolStripMenuItem.Text = "&Remove Car"
        '
        'SerialLogToolStripMenuItem
        '
        Me.SerialLogToolStripMenuItem.Name = "SerialLogToolStripMenuItem"
        Me.SerialLogToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SerialLogToolStripMenuItem.Text = "&Serial Number Log"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'lbl_port
        '
        Me.lbl_port.AutoSize = True
        Me.lbl_port.Location = New System.Drawing.Point(12, 40)
        Me.lbl_port.Name = "lbl_port"
        Me.lbl_port.Size = New System.Drawing.Size(29, 13)
        Me.lbl_port.TabIndex = 1
        Me.lbl_port.Text = "Port:"
        '
        'cmb_port
        '
        Me.cmb_port.FormattingEnabled = True
        Me.cmb_port.Location = New System.Drawing.Point(80, 37)
        Me.cmb_port.Name = "cmb_port"
        Me.cmb_port.Size = New System.Drawing.Size(190, 21)
        Me.cmb_port.TabIndex = 2
        '
        'btn_connect
        '
        Me.btn_connect.Location = New System.Drawing.Point(282, 35)
        Me.btn_connect.Name = "btn_connect"
        Me.btn_connect.Size = New System.Drawing.Size(90, 24)
        Me.btn_connect.TabIndex = 3
        Me.btn_connect.Text = "&Connect"
        Me.btn_connect.UseVisualStyleBackColor = True
        '
        'lbl_car
        '
        Me.lbl_car.AutoSize = True
        Me.lbl_car.Location = New System.Drawing.Point(12, 75)
        Me.lbl_car.Name = "lbl_car"
        Me.lbl_car.Size = New System.Drawing.Size(59, 13)
        Me.lbl_car.TabIndex = 4
        Me.lbl_car.Text = "Car Model:"
        '
        'cmb_car
        '
        Me.cmb_car.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_car.FormattingEnabled = True
        Me.cmb_car.Location = New System.Drawing.Point(80, 72)
        Me.cmb_car.Name = "cmb_car"
        Me.cmb_car.Size = New System.Drawing.Size(292, 21)
        Me.cmb_car.TabIndex = 5
        '
        'tmr_read
        '
        Me.tmr_read.Interval = 50
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 111)
        Me.Controls.Add(Me.cmb_car)
        Me.Controls.Add(Me.lbl_car)
        Me.Controls.Add(Me.btn_connect)
        Me.Controls.Add(Me.cmb_port)
        Me.Controls.Add(Me.lbl_port)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents DeviceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GraphicsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportCSVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VoltageAdjustToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SwitchControlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataBaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddCarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditCarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveCarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerialLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl_port As System.Windows.Forms.Label
    Friend WithEvents cmb_port As System.Windows.Forms.ComboBox
    Friend WithEvents btn_connect As System.Windows.Forms.Button
    Friend WithEvents lbl_car As System.Windows.Forms.Label
    Friend WithEvents cmb_car As System.Windows.Forms.ComboBox
    Friend WithEvents tmr_read As System.Windows.Forms.Timer
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
End Class
