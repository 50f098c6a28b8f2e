<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GARVEVEL_APP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GARVEVEL_APP))
    Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
    Me.Button_BREO_M = New System.Windows.Forms.Button()
    Me.Button_CLEAR = New System.Windows.Forms.Button()
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.Button1 = New System.Windows.Forms.Button()
    Me.Button2 = New System.Windows.Forms.Button()
    Me.Button3 = New System.Windows.Forms.Button()
    Me.Button4 = New System.Windows.Forms.Button()
    Me.Button_read = New System.Windows.Forms.Button()
    Me.Button_write = New System.Windows.Forms.Button()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.TextBox1 = New System.Windows.Forms.TextBox()
    Me.Button_rssi = New System.Windows.Forms.Button()
    Me.TextBox_period = New System.Windows.Forms.TextBox()
    Me.ComboBox1 = New System.Windows.Forms.ComboBox()
    Me.ComboBox_Time_zone = New System.Windows.Forms.ComboBox()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.Label_Fw = New System.Windows.Forms.Label()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.Label_boot = New System.Windows.Forms.Label()
    Me.Label19 = New System.Windows.Forms.Label()
    Me.Label_fa = New System.Windows.Forms.Label()
    Me.Label21 = New System.Windows.Forms.Label()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.Label_fn = New System.Windows.Forms.Label()
    Me.Label18 = New System.Windows.Forms.Label()
    Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
    Me.Label_snr = New System.Windows.Forms.Label()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.Label_rssi = New System.Windows.Forms.Label()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.Button_track = New System.Windows.Forms.Button()
    Me.Label_ns = New System.Windows.Forms.Label()
    Me.Label_lat = New System.Windows.Forms.Label()
    Me.Label13 = New System.Windows.Forms.Label()
    Me.Label_ew = New System.Windows.Forms.Label()
    Me.Label_lon = New System.Windows.Forms.Label()
    Me.Label14 = New System.Windows.Forms.Label()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.Label_alt = New System.Windows.Forms.Label()
    Me.Label16 = New System.Windows.Forms.Label()
    Me.Label_bear = New System.Windows.Forms.Label()
    Me.Label_dis = New System.Windows.Forms.Label()
    Me.Label17 = New System.Windows.Forms.Label()
    Me.Label20 = New System.Windows.Forms.Label()
    Me.Label_bat = New System.Windows.Forms.Label()
    Me.Label22 = New System.Windows.Forms.Label()
    Me.Label23 = New System.Windows.Forms.Label()
    Me.Label_pos = New System.Windows.Forms.Label()
    Me.Label24 = New System.Windows.Forms.Label()
    Me.Label_tloc = New System.Windows.Forms.Label()
    Me.Label26 = New System.Windows.Forms.Label()
    Me.Label_tpa = New System.Windows.Forms.Label()
    Me.Label_pa = New System.Windows.Forms.Label()
    Me.Label27 = New System.Windows.Forms.Label()
    Me.Label28 = New System.Windows.Forms.Label()
    Me.ComboBox_battery = New System.Windows.Forms.ComboBox()
    Me.ComboBox_Power = New System.Windows.Forms.ComboBox()
    Me.Button_set = New System.Windows.Forms.Button()
    Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
    Me.TextBox_INPUT = New System.Windows.Forms.RichTextBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
    Me.RectangleShape13 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
    Me.RectangleShape12 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
    Me.RectangleShape11 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
    Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
    Me.RectangleShape10 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
    Me.RectangleShape9 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
    Me.RectangleShape8 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
    Me.RectangleShape7 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
    Me.RectangleShape6 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
    Me.RectangleShape5 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
    Me.RectangleShape4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
    Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
    Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.Label25 = New System.Windows.Forms.Label()
    Me.Label29 = New System.Windows.Forms.Label()
    Me.Label30 = New System.Windows.Forms.Label()
    Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
    Me.SuspendLayout()
    '
    'Timer1
    '
    Me.Timer1.Interval = 500
    '
    'Button_BREO_M
    '
    Me.Button_BREO_M.BackColor = System.Drawing.Color.Brown
    Me.Button_BREO_M.Enabled = False
    Me.Button_BREO_M.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.Button_BREO_M.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Button_BREO_M.ForeColor = System.Drawing.Color.WhiteSmoke
    Me.Button_BREO_M.Location = New System.Drawing.Point(7, 5)
    Me.Button_BREO_M.Name = "Button_BREO_M"
    Me.Button_BREO_M.Size = New System.Drawing.Size(92, 50)
    Me.Button_BREO_M.TabIndex = 18
    Me.Button_BREO_M.Text = "USB NOT CONNECTED"
    Me.Button_BREO_M.UseVisualStyleBackColor = False
    '
    'Button_CLEAR
    '
    Me.Button_CLEAR.Location = New System.Drawing.Point(7, 60)
    Me.Button_CLEAR.Name = "Button_CLEAR"
    Me.Button_CLEAR.Size = New System.Drawing.Size(92, 23)
    Me.Button_CLEAR.TabIndex = 1
    Me.Button_CLEAR.Text = "CLEAR"
    Me.ToolTip1.SetToolTip(Me.Button_CLEAR, "Reset the application.")
    Me.Button_CLEAR.UseVisualStyleBackColor = True
    '
    'Button1
    '
    Me.Button1.BackColor = System.Drawing.Color.Transparent
    Me.Button1.Enabled = False
    Me.Button1.Location = New System.Drawing.Point(7, 92)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(92, 23)
    Me.Button1.TabIndex = 2
    Me.Button1.Text = "DL BANK1"
    Me.ToolTip1.SetToolTip(Me.Button1, "Download memory bank 1." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Applicable to receiver.")
    Me.Button1.UseVisualStyleBackColor = False
    '
    'Button2
    '
    Me.Button2.BackColor = System.Drawing.Color.Transparent
    Me.Button2.Enabled = False
    Me.Button2.Location = New System.Drawing.Point(7, 118)
    Me.Button2.Name = "Button2"
    Me.Button2.Size = New System.Drawing.Size(92, 23)
    Me.Button2.TabIndex = 3
    Me.Button2.Text = "DL BANK2"
    Me.ToolTip1.SetToolTip(Me.Button2, "Download memory bank 2." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Applicable to receiver.")
    Me.Button2.UseVisualStyleBackColor = False
    '
    'Button3
    '
    Me.Button3.BackColor = System.Drawing.Color.Transparent
    Me.Button3.Enabled = False
    Me.Button3.Location = New System.Drawing.Point(7, 144)
    Me.Button3.Name = "Button3"
    Me.Button3.Size = New System.Drawing.Size(92, 23)
    Me.Button3.TabIndex = 4
    Me.Button3.Text = "DL BANK3"
    Me.ToolTip1.SetToolTip(Me.Button3, "Download memory bank 3." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Applicable to receiver.")
    Me.Button3.UseVisualStyleBackColor = False
    '
    'Button4
    '
    Me.Button4.BackColor = System.Drawing.Color.Transparent
    Me.Button4.Enabled = False
    Me.Button4.Location = New System.Drawing.Point(7, 170)
    Me.Button4.Name = "Button4"
    Me.Button4.Size = New System.Drawing.Size(92, 23)
    Me.Button4.TabIndex = 5
    Me.Button4.Text = "DL BANK4"
    Me.ToolTip1.SetToolTip(Me.Button4, "Download memory bank 4." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Applicable to receiver.")
    Me.Button4.UseVisualStyleBackColor = False
    '
    'Button_read
    '
    Me.Button_read.BackColor = System.Drawing.Color.Transparent
    Me.Button_read.Enabled = False
    Me.Button_read.Location = New System.Drawing.Point(7, 205)
    Me.Button_read.Name = "Button_read"
    Me.Button_read.Size = New System.Drawing.Size(92, 23)
    Me.Button_read.TabIndex = 6
    Me.Button_read.Text = "READ"
    Me.ToolTip1.SetToolTip(Me.Button_read, "Read current settings." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Applicable to transmitter, receive" &
        "r and transceiver.")
    Me.Button_read.UseVisualStyleBackColor = False
    '
    'Button_write
    '
    Me.Button_write.BackColor = System.Drawing.Color.Transparent
    Me.Button_write.Enabled = False
    Me.Button_write.Location = New System.Drawing.Point(7, 232)
    Me.Button_write.Name = "Button_write"
    Me.Button_write.Size = New System.Drawing.Size(92, 23)
    Me.Button_write.TabIndex = 7
    Me.Button_write.Text = "WRITE"
    Me.ToolTip1.SetToolTip(Me.Button_write, "Apply selected settings." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Applicable to transmitter, receiver" &
        " and transceiver.")
    Me.Button_write.UseVisualStyleBackColor = False
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.Color.Navy
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label2.ForeColor = System.Drawing.SystemColors.ButtonFace
    Me.Label2.Location = New System.Drawing.Point(531, 1)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(92, 16)
    Me.Label2.TabIndex = 81
    Me.Label2.Text = "000.0000 MHz"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label2, "Currently selected frequency." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Applicable to transmitter," &
        " receiver and transceiver.")
    '
    'TextBox1
    '
    Me.TextBox1.Enabled = False
    Me.TextBox1.Location = New System.Drawing.Point(164, 23)
    Me.TextBox1.Name = "TextBox1"
    Me.TextBox1.Size = New System.Drawing.Size(78, 20)
    Me.TextBox1.TabIndex = 12
    Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.ToolTip1.SetToolTip(Me.TextBox1, resources.GetString("TextBox1.ToolTip"))
    '
    'Button_rssi
    '
    Me.Button_rssi.BackColor = System.Drawing.Color.Transparent
    Me.Button_rssi.Enabled = False
    Me.Button_rssi.Location = New System.Drawing.Point(7, 294)
    Me.Button_rssi.Name = "Button_rssi"
    Me.Button_rssi.Size = New System.Drawing.Size(92, 23)
    Me.Button_rssi.TabIndex = 9
    Me.Button_rssi.Text = "RSSI"
    Me.ToolTip1.SetToolTip(Me.Button_rssi, resources.GetString("Button_rssi.ToolTip"))
    Me.Button_rssi.UseVisualStyleBackColor = False
    '
    'TextBox_period
    '
    Me.TextBox_period.Enabled = False
    Me.TextBox_period.Location = New System.Drawing.Point(115, 23)
    Me.TextBox_period.Name = "TextBox_period"
    Me.TextBox_period.Size = New System.Drawing.Size(42, 20)
    Me.TextBox_period.TabIndex = 11
    Me.TextBox_period.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    Me.ToolTip1.SetToolTip(Me.TextBox_period, "Time between transmissions." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(0 – 255 seconds)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Appli" &
        "cable to transmitter only.")
    '
    'ComboBox1
    '
    Me.ComboBox1.Enabled = False
    Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.ComboBox1.FormattingEnabled = True
    Me.ComboBox1.Items.AddRange(New Object() {"250 kHz", "125 kHz", "62.5 kHz", "41.7 kHz", "31.25 kHz", "20.8 kHz", "15.6 kHz", "10.4 kHz"})
    Me.ComboBox1.Location = New System.Drawing.Point(249, 23)
    Me.ComboBox1.Name = "ComboBox1"
    Me.ComboBox1.Size = New System.Drawing.Size(60, 20)
    Me.ComboBox1.TabIndex = 13
    Me.ToolTip1.SetToolTip(Me.ComboBox1, resources.GetString("ComboBox1.ToolTip"))
    '
    'ComboBox_Time_zone
    '
    Me.ComboBox_Time_zone.Enabled = False
    Me.ComboBox_Time_zone.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.ComboBox_Time_zone.FormattingEnabled = True
    Me.ComboBox_Time_zone.Items.AddRange(New Object() {"UTC -12", "UTC -11", "UTC -10", "UTC -9", "UTC -8", "UTC -7", "UTC -6", "UTC -5", "UTC -4", "UTC -3", "UTC -2", "UTC -1", "UTC ", "UTC +1", "UTC +2", "UTC +3", "UTC +4", "UTC +5", "UTC +6", "UTC +7", "UTC +8", "UTC +9", "UTC" &
            " +10", "UTC +11", "UTC +12"})
    Me.ComboBox_Time_zone.Location = New System.Drawing.Point(372, 23)
    Me.ComboBox_Time_zone.Name = "ComboBox_Time_zone"
    Me.ComboBox_Time_zone.Size = New System.Drawing.Size(59, 20)
    Me.ComboBox_Time_zone.TabIndex = 15
    Me.ToolTip1.SetToolTip(Me.ComboBox_Time_zone, "Select time zone. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Used to convert the GPS’s time to local time." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Applicable to transmitter only.")
    '
    'Label6
    '
    Me.Label6.BackColor = System.Drawing.Color.Navy
    Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label6.ForeColor = System.Drawing.SystemColors.ButtonFace
    Me.Label6.Location = New System.Drawing.Point(499, 1)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(34, 16)
    Me.Label6.TabIndex = 91
    Me.Label6.Text = "Frq:"
    Me.ToolTip1.SetToolTip(Me.Label6, "Currently selected frequency." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Applicable to transmitter," &
        " receiver and transceiver.")
    '
    'Label7
    '
    Me.Label7.BackColor = System.Drawing.Color.Navy
    Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label7.ForeColor = System.Drawing.SystemColors.ButtonFace
    Me.Label7.Location = New System.Drawing.Point(499, 16)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(34, 16)
    Me.Label7.TabIndex = 93
    Me.Label7.Text = "Fw:"
    Me.ToolTip1.SetToolTip(Me.Label7, "Firmware version." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Applicable to transmitter, receiver an" &
        "d transceiver.")
    '
    'Label_Fw
    '
    Me.Label_Fw.BackColor = System.Drawing.Color.Navy
    Me.Label_Fw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label_Fw.ForeColor = System.Drawing.SystemColors.ButtonFace
    Me.Label_Fw.Location = New System.Drawing.Point(531, 16)
    Me.Label_Fw.Name = "Label_Fw"
    Me.Label_Fw.Size = New System.Drawing.Size(92, 16)
    Me.Label_Fw.TabIndex = 92
    Me.Label_Fw.Text = "00.00"
    Me.Label_Fw.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label_Fw, "Firmware version." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Applicable to transmitter, receive" &
        "r and transceiver.")
    '
    'Label9
    '
    Me.Label9.BackColor = System.Drawing.Color.Navy
    Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label9.ForeColor = System.Drawing.SystemColors.ButtonFace
    Me.Label9.Location = New System.Drawing.Point(499, 32)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(34, 16)
    Me.Label9.TabIndex = 95
    Me.Label9.Text = "Bl:"
    Me.ToolTip1.SetToolTip(Me.Label9, "Bootloader version." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Applicable to transmitter, receiver " &
        "and transceiver.")
    '
    'Label_boot
    '
    Me.Label_boot.BackColor = System.Drawing.Color.Navy
    Me.Label_boot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label_boot.ForeColor = System.Drawing.SystemColors.ButtonFace
    Me.Label_boot.Location = New System.Drawing.Point(531, 32)
    Me.Label_boot.Name = "Label_boot"
    Me.Label_boot.Size = New System.Drawing.Size(92, 16)
    Me.Label_boot.TabIndex = 94
    Me.Label_boot.Text = "00.00"
    Me.Label_boot.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label_boot, "Bootloader version." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Applicable to transmitter, rece" &
        "iver and transceiver.")
    '
    'Label19
    '
    Me.Label19.AutoSize = True
    Me.Label19.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label19.ForeColor = System.Drawing.Color.Yellow
    Me.Label19.Location = New System.Drawing.Point(575, 355)
    Me.Label19.Name = "Label19"
    Me.Label19.Size = New System.Drawing.Size(40, 22)
    Me.Label19.TabIndex = 131
    Me.Label19.Text = "MHz"
    Me.ToolTip1.SetToolTip(Me.Label19, resources.GetString("Label19.ToolTip"))
    '
    'Label_fa
    '
    Me.Label_fa.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label_fa.ForeColor = System.Drawing.Color.Yellow
    Me.Label_fa.Location = New System.Drawing.Point(485, 355)
    Me.Label_fa.Name = "Label_fa"
    Me.Label_fa.Size = New System.Drawing.Size(93, 24)
    Me.Label_fa.TabIndex = 130
    Me.Label_fa.Text = "000.0000"
    Me.Label_fa.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label_fa, resources.GetString("Label_fa.ToolTip"))
    '
    'Label21
    '
    Me.Label21.AutoSize = True
    Me.Label21.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label21.ForeColor = System.Drawing.Color.Yellow
    Me.Label21.Location = New System.Drawing.Point(447, 355)
    Me.Label21.Name = "Label21"
    Me.Label21.Size = New System.Drawing.Size(40, 22)
    Me.Label21.TabIndex = 129
    Me.Label21.Text = "Fa:"
    Me.ToolTip1.SetToolTip(Me.Label21, resources.GetString("Label21.ToolTip"))
    '
    'Label12
    '
    Me.Label12.AutoSize = True
    Me.Label12.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label12.ForeColor = System.Drawing.Color.Yellow
    Me.Label12.Location = New System.Drawing.Point(399, 355)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(40, 22)
    Me.Label12.TabIndex = 128
    Me.Label12.Text = "MHz"
    Me.ToolTip1.SetToolTip(Me.Label12, "Received packet nominal frequency." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This indicates the nom" &
        "inal center frequency as preset in the receiver.")
    '
    'Label_fn
    '
    Me.Label_fn.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label_fn.ForeColor = System.Drawing.Color.Yellow
    Me.Label_fn.Location = New System.Drawing.Point(306, 355)
    Me.Label_fn.Name = "Label_fn"
    Me.Label_fn.Size = New System.Drawing.Size(93, 24)
    Me.Label_fn.TabIndex = 127
    Me.Label_fn.Text = "000.0000"
    Me.Label_fn.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label_fn, "Received packet nominal frequency." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This indicates the nom" &
        "inal center frequency as preset in the receiver.")
    '
    'Label18
    '
    Me.Label18.AutoSize = True
    Me.Label18.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label18.ForeColor = System.Drawing.Color.Yellow
    Me.Label18.Location = New System.Drawing.Point(268, 355)
    Me.Label18.Name = "Label18"
    Me.Label18.Size = New System.Drawing.Size(40, 22)
    Me.Label18.TabIndex = 126
    Me.Label18.Text = "Fn:"
    Me.ToolTip1.SetToolTip(Me.Label18, "Received packet nominal frequency." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This indicates the nom" &
        "inal center frequency as preset in the receiver.")
    '
    'ProgressBar1
    '
    Me.ProgressBar1.ForeColor = System.Drawing.Color.Yellow
    Me.ProgressBar1.Location = New System.Drawing.Point(3, 386)
    Me.ProgressBar1.Name = "ProgressBar1"
    Me.ProgressBar1.Size = New System.Drawing.Size(614, 33)
    Me.ProgressBar1.Step = 1
    Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
    Me.ProgressBar1.TabIndex = 125
    Me.ToolTip1.SetToolTip(Me.ProgressBar1, "Current signal level.")
    '
    'Label_snr
    '
    Me.Label_snr.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label_snr.ForeColor = System.Drawing.Color.Yellow
    Me.Label_snr.Location = New System.Drawing.Point(208, 355)
    Me.Label_snr.Name = "Label_snr"
    Me.Label_snr.Size = New System.Drawing.Size(55, 24)
    Me.Label_snr.TabIndex = 124
    Me.Label_snr.Text = "00.0"
    Me.Label_snr.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label_snr, "Received packet Signal-to-Noise Ratio." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Lower SNR value indicates higher noise and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "inter" &
        "ference levels during reception.")
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label8.ForeColor = System.Drawing.Color.Yellow
    Me.Label8.Location = New System.Drawing.Point(157, 355)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(50, 22)
    Me.Label8.TabIndex = 123
    Me.Label8.Text = "SNR:"
    Me.ToolTip1.SetToolTip(Me.Label8, "Received packet Signal-to-Noise Ratio." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Lower SNR value indicates higher noise and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "inter" &
        "ference levels during reception.")
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label10.ForeColor = System.Drawing.Color.Yellow
    Me.Label10.Location = New System.Drawing.Point(111, 355)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(40, 22)
    Me.Label10.TabIndex = 122
    Me.Label10.Text = "dBm"
    Me.ToolTip1.SetToolTip(Me.Label10, "Received packet signal strength." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Lower RSSI value indicates weaker signal, note " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "that the RSSI i" &
        "s displayed as a negative value.")
    '
    'Label_rssi
    '
    Me.Label_rssi.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label_rssi.ForeColor = System.Drawing.Color.Yellow
    Me.Label_rssi.Location = New System.Drawing.Point(50, 354)
    Me.Label_rssi.Name = "Label_rssi"
    Me.Label_rssi.Size = New System.Drawing.Size(57, 24)
    Me.Label_rssi.TabIndex = 121
    Me.Label_rssi.Text = "-000"
    Me.Label_rssi.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label_rssi, "Received packet signal strength." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Lower RSSI value indicates weaker signal, note " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "that the RSSI i" &
        "s displayed as a negative value.")
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.Font = New System.Drawing.Font("Consolas", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label11.ForeColor = System.Drawing.Color.Yellow
    Me.Label11.Location = New System.Drawing.Point(-1, 355)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(60, 22)
    Me.Label11.TabIndex = 120
    Me.Label11.Text = "RSSI:"
    Me.ToolTip1.SetToolTip(Me.Label11, "Received packet signal strength." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Lower RSSI value indicates weaker signal, note " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "that the RSSI i" &
        "s displayed as a negative value.")
    '
    'Button_track
    '
    Me.Button_track.BackColor = System.Drawing.Color.Transparent
    Me.Button_track.Enabled = False
    Me.Button_track.Location = New System.Drawing.Point(7, 321)
    Me.Button_track.Name = "Button_track"
    Me.Button_track.Size = New System.Drawing.Size(92, 23)
    Me.Button_track.TabIndex = 10
    Me.Button_track.Text = "TRACK"
    Me.ToolTip1.SetToolTip(Me.Button_track, "Receive and display data from transmitter." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Can be used with both ver" &
        "sion of the receiver – with or without LCD." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Applicable t" &
        "o receiver.")
    Me.Button_track.UseVisualStyleBackColor = False
    '
    'Label_ns
    '
    Me.Label_ns.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label_ns.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label_ns.Location = New System.Drawing.Point(248, 426)
    Me.Label_ns.Name = "Label_ns"
    Me.Label_ns.Size = New System.Drawing.Size(44, 29)
    Me.Label_ns.TabIndex = 135
    Me.Label_ns.Text = "°"
    Me.Label_ns.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label_ns, "Latitude")
    '
    'Label_lat
    '
    Me.Label_lat.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label_lat.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label_lat.Location = New System.Drawing.Point(75, 426)
    Me.Label_lat.Name = "Label_lat"
    Me.Label_lat.Size = New System.Drawing.Size(170, 29)
    Me.Label_lat.TabIndex = 134
    Me.Label_lat.Text = "+00.0000000"
    Me.Label_lat.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label_lat, "Latitude")
    '
    'Label13
    '
    Me.Label13.AutoSize = True
    Me.Label13.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label13.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label13.Location = New System.Drawing.Point(12, 426)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(64, 28)
    Me.Label13.TabIndex = 133
    Me.Label13.Text = "LAT:"
    Me.ToolTip1.SetToolTip(Me.Label13, "Latitude")
    '
    'Label_ew
    '
    Me.Label_ew.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label_ew.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label_ew.Location = New System.Drawing.Point(561, 426)
    Me.Label_ew.Name = "Label_ew"
    Me.Label_ew.Size = New System.Drawing.Size(61, 29)
    Me.Label_ew.TabIndex = 138
    Me.Label_ew.Text = "°"
    Me.Label_ew.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label_ew, "Longitude")
    '
    'Label_lon
    '
    Me.Label_lon.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label_lon.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label_lon.Location = New System.Drawing.Point(378, 426)
    Me.Label_lon.Name = "Label_lon"
    Me.Label_lon.Size = New System.Drawing.Size(198, 29)
    Me.Label_lon.TabIndex = 137
    Me.Label_lon.Text = "+000.0000000"
    Me.Label_lon.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label_lon, "Longitude")
    '
    'Label14
    '
    Me.Label14.AutoSize = True
    Me.Label14.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label14.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label14.Location = New System.Drawing.Point(321, 426)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(64, 28)
    Me.Label14.TabIndex = 136
    Me.Label14.Text = "LON:"
    Me.ToolTip1.SetToolTip(Me.Label14, "Longitude")
    '
    'Label15
    '
    Me.Label15.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label15.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label15.Location = New System.Drawing.Point(239, 456)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(62, 29)
    Me.Label15.TabIndex = 141
    Me.Label15.Text = "M"
    Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label15, "Altitude" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Relative barometric altitude above start point" &
        ".")
    '
    'Label_alt
    '
    Me.Label_alt.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label_alt.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label_alt.Location = New System.Drawing.Point(83, 456)
    Me.Label_alt.Name = "Label_alt"
    Me.Label_alt.Size = New System.Drawing.Size(155, 29)
    Me.Label_alt.TabIndex = 140
    Me.Label_alt.Text = "00000"
    Me.Label_alt.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label_alt, "Altitude" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Relative barometric altitude above start point" &
        ".")
    '
    'Label16
    '
    Me.Label16.AutoSize = True
    Me.Label16.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label16.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label16.Location = New System.Drawing.Point(12, 456)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(64, 28)
    Me.Label16.TabIndex = 139
    Me.Label16.Text = "ALT:"
    Me.ToolTip1.SetToolTip(Me.Label16, "Altitude" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Relative barometric altitude above start point" &
        ".")
    '
    'Label_bear
    '
    Me.Label_bear.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label_bear.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label_bear.Location = New System.Drawing.Point(561, 456)
    Me.Label_bear.Name = "Label_bear"
    Me.Label_bear.Size = New System.Drawing.Size(61, 29)
    Me.Label_bear.TabIndex = 144
    Me.Label_bear.Text = "NNE"
    Me.Label_bear.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label_bear, "Distance and heading from starting point as projected on the ground surface.")
    '
    'Label_dis
    '
    Me.Label_dis.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label_dis.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label_dis.Location = New System.Drawing.Point(400, 456)
    Me.Label_dis.Name = "Label_dis"
    Me.Label_dis.Size = New System.Drawing.Size(155, 29)
    Me.Label_dis.TabIndex = 143
    Me.Label_dis.Text = "00000"
    Me.Label_dis.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label_dis, "Distance and heading from starting point as projected on the ground surface.")
    '
    'Label17
    '
    Me.Label17.AutoSize = True
    Me.Label17.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label17.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label17.Location = New System.Drawing.Point(321, 456)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(64, 28)
    Me.Label17.TabIndex = 142
    Me.Label17.Text = "DIS:"
    Me.ToolTip1.SetToolTip(Me.Label17, "Distance and heading from starting point as projected on the ground surface.")
    '
    'Label20
    '
    Me.Label20.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label20.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label20.Location = New System.Drawing.Point(239, 486)
    Me.Label20.Name = "Label20"
    Me.Label20.Size = New System.Drawing.Size(62, 29)
    Me.Label20.TabIndex = 147
    Me.Label20.Text = "V"
    Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label20, "Transmitter’s battery level.")
    '
    'Label_bat
    '
    Me.Label_bat.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label_bat.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label_bat.Location = New System.Drawing.Point(83, 486)
    Me.Label_bat.Name = "Label_bat"
    Me.Label_bat.Size = New System.Drawing.Size(155, 29)
    Me.Label_bat.TabIndex = 146
    Me.Label_bat.Text = "0.00"
    Me.Label_bat.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label_bat, "Transmitter’s battery level.")
    '
    'Label22
    '
    Me.Label22.AutoSize = True
    Me.Label22.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label22.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label22.Location = New System.Drawing.Point(12, 486)
    Me.Label22.Name = "Label22"
    Me.Label22.Size = New System.Drawing.Size(64, 28)
    Me.Label22.TabIndex = 145
    Me.Label22.Text = "BAT:"
    Me.ToolTip1.SetToolTip(Me.Label22, "Transmitter’s battery level.")
    '
    'Label23
    '
    Me.Label23.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label23.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label23.Location = New System.Drawing.Point(561, 486)
    Me.Label23.Name = "Label23"
    Me.Label23.Size = New System.Drawing.Size(61, 29)
    Me.Label23.TabIndex = 150
    Me.Label23.Text = "#"
    Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label23, "Received/Sent packet sequence." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Each received and sent packet is assigned a sequential " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "n" &
        "umber separately by the transmitter and the receiver." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Useful" &
        " to spot for lost packets.")
    '
    'Label_pos
    '
    Me.Label_pos.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label_pos.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label_pos.Location = New System.Drawing.Point(400, 486)
    Me.Label_pos.Name = "Label_pos"
    Me.Label_pos.Size = New System.Drawing.Size(155, 29)
    Me.Label_pos.TabIndex = 149
    Me.Label_pos.Text = "00000/00000"
    Me.Label_pos.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label_pos, "Received/Sent packet sequence." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Each received and sent packet is assigned a sequential " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "n" &
        "umber separately by the transmitter and the receiver." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Useful" &
        " to spot for lost packets.")
    '
    'Label24
    '
    Me.Label24.AutoSize = True
    Me.Label24.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label24.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label24.Location = New System.Drawing.Point(321, 486)
    Me.Label24.Name = "Label24"
    Me.Label24.Size = New System.Drawing.Size(64, 28)
    Me.Label24.TabIndex = 148
    Me.Label24.Text = "POS:"
    Me.ToolTip1.SetToolTip(Me.Label24, "Received/Sent packet sequence." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Each received and sent packet is assigned a sequential " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "n" &
        "umber separately by the transmitter and the receiver." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Useful" &
        " to spot for lost packets.")
    '
    'Label_tloc
    '
    Me.Label_tloc.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label_tloc.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label_tloc.Location = New System.Drawing.Point(83, 517)
    Me.Label_tloc.Name = "Label_tloc"
    Me.Label_tloc.Size = New System.Drawing.Size(155, 29)
    Me.Label_tloc.TabIndex = 152
    Me.Label_tloc.Text = "00:00:00"
    Me.Label_tloc.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label_tloc, "Local time" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Taken from the system’s clock.")
    '
    'Label26
    '
    Me.Label26.AutoSize = True
    Me.Label26.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label26.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label26.Location = New System.Drawing.Point(12, 517)
    Me.Label26.Name = "Label26"
    Me.Label26.Size = New System.Drawing.Size(64, 28)
    Me.Label26.TabIndex = 151
    Me.Label26.Text = "TLO:"
    Me.ToolTip1.SetToolTip(Me.Label26, "Local time" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Taken from the system’s clock.")
    '
    'Label_tpa
    '
    Me.Label_tpa.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label_tpa.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label_tpa.Location = New System.Drawing.Point(400, 517)
    Me.Label_tpa.Name = "Label_tpa"
    Me.Label_tpa.Size = New System.Drawing.Size(155, 29)
    Me.Label_tpa.TabIndex = 154
    Me.Label_tpa.Text = "00:00:00"
    Me.Label_tpa.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label_tpa, "Packet time" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Packet’s transmitting time, taken form the GPS" &
        " and " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "adjusted for the time zone as per transmitter’s settings.")
    '
    'Label_pa
    '
    Me.Label_pa.AutoSize = True
    Me.Label_pa.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label_pa.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label_pa.Location = New System.Drawing.Point(321, 517)
    Me.Label_pa.Name = "Label_pa"
    Me.Label_pa.Size = New System.Drawing.Size(64, 28)
    Me.Label_pa.TabIndex = 153
    Me.Label_pa.Text = "TPA:"
    Me.ToolTip1.SetToolTip(Me.Label_pa, "Packet time" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Packet’s transmitting time, taken form the GPS" &
        " and " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "adjusted for the time zone as per transmitter’s settings.")
    '
    'Label27
    '
    Me.Label27.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label27.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label27.Location = New System.Drawing.Point(239, 517)
    Me.Label27.Name = "Label27"
    Me.Label27.Size = New System.Drawing.Size(62, 29)
    Me.Label27.TabIndex = 155
    Me.Label27.Text = "H"
    Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label27, "Local time" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Taken from the system’s clock.")
    '
    'Label28
    '
    Me.Label28.Font = New System.Drawing.Font("Consolas", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label28.ForeColor = System.Drawing.Color.SkyBlue
    Me.Label28.Location = New System.Drawing.Point(561, 517)
    Me.Label28.Name = "Label28"
    Me.Label28.Size = New System.Drawing.Size(61, 29)
    Me.Label28.TabIndex = 156
    Me.Label28.Text = "H"
    Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.ToolTip1.SetToolTip(Me.Label28, "Packet time" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Packet’s transmitting time, taken form the GPS" &
        " and " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "adjusted for the time zone as per transmitter’s settings.")
    '
    'ComboBox_battery
    '
    Me.ComboBox_battery.Enabled = False
    Me.ComboBox_battery.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.ComboBox_battery.FormattingEnabled = True
    Me.ComboBox_battery.Items.AddRange(New Object() {"3.5 v", "3.4 v", "3.3 v", "3.2 v", "3.1 v", "3.0 v", "2.9 v", "2.8 v", "2.7 v", "2.6 v", "2.5 v"})
    Me.ComboBox_battery.Location = New System.Drawing.Point(438, 23)
    Me.ComboBox_battery.Name = "ComboBox_battery"
    Me.ComboBox_battery.Size = New System.Drawing.Size(54, 20)
    Me.ComboBox_battery.TabIndex = 16
    Me.ToolTip1.SetToolTip(Me.ComboBox_battery, "Select minimum battery level. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Packets won’t be transmitted if the battery’s volta" &
        "ge drops below this level." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Applicable to transmitter on" &
        "ly.")
    '
    'ComboBox_Power
    '
    Me.ComboBox_Power.Enabled = False
    Me.ComboBox_Power.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.ComboBox_Power.FormattingEnabled = True
    Me.ComboBox_Power.Items.AddRange(New Object() {"15", "14", "13", "12", "11", "10", "9", "8", "7", "6", "5", "4", "3", "2", "1", "0"})
    Me.ComboBox_Power.Location = New System.Drawing.Point(316, 23)
    Me.ComboBox_Power.Name = "ComboBox_Power"
    Me.ComboBox_Power.Size = New System.Drawing.Size(49, 20)
    Me.ComboBox_Power.TabIndex = 14
    Me.ToolTip1.SetToolTip(Me.ComboBox_Power, "Select transmitting power level. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This can extend the batte" &
        "ry live but will reduce the link range." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Applicab" &
        "le to transmitter only.")
    '
    'Button_set
    '
    Me.Button_set.BackColor = System.Drawing.Color.Transparent
    Me.Button_set.Enabled = False
    Me.Button_set.Location = New System.Drawing.Point(7, 259)
    Me.Button_set.Name = "Button_set"
    Me.Button_set.Size = New System.Drawing.Size(92, 23)
    Me.Button_set.TabIndex = 8
    Me.Button_set.Text = "SET RX/TX MODE"
    Me.ToolTip1.SetToolTip(Me.Button_set, "Set the frequency and bandwidth for transceiver mode." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Appli" &
        "cable to receiver.")
    Me.Button_set.UseVisualStyleBackColor = False
    '
    'Timer2
    '
    Me.Timer2.Enabled = True
    Me.Timer2.Interval = 1000
    '
    'TextBox_INPUT
    '
    Me.TextBox_INPUT.BackColor = System.Drawing.Color.Navy
    Me.TextBox_INPUT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.TextBox_INPUT.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.TextBox_INPUT.ForeColor = System.Drawing.SystemColors.Menu
    Me.TextBox_INPUT.Location = New System.Drawing.Point(106, 51)
    Me.TextBox_INPUT.Name = "TextBox_INPUT"
    Me.TextBox_INPUT.ReadOnly = True
    Me.TextBox_INPUT.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedBoth
    Me.TextBox_INPUT.Size = New System.Drawing.Size(513, 299)
    Me.TextBox_INPUT.TabIndex = 77
    Me.TextBox_INPUT.Text = ""
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.BackColor = System.Drawing.Color.Navy
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label1.ForeColor = System.Drawing.SystemColors.ButtonFace
    Me.Label1.Location = New System.Drawing.Point(163, 3)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(81, 15)
    Me.Label1.TabIndex = 80
    Me.Label1.Text = "FREQUENCY"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.BackColor = System.Drawing.Color.Navy
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label3.ForeColor = System.Drawing.SystemColors.ButtonFace
    Me.Label3.Location = New System.Drawing.Point(114, 3)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(45, 15)
    Me.Label3.TabIndex = 85
    Me.Label3.Text = "CYCLE"
    '
    'ShapeContainer1
    '
    Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
    Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
    Me.ShapeContainer1.Name = "ShapeContainer1"
    Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape13, Me.RectangleShape12, Me.RectangleShape11, Me.RectangleShape2, Me.RectangleShape10, Me.RectangleShape9, Me.RectangleShape8, Me.RectangleShape7, Me.RectangleShape6, Me.RectangleShape5, Me.RectangleShape4, Me.RectangleShape3, Me.RectangleShape1})
    Me.ShapeContainer1.Size = New System.Drawing.Size(620, 551)
    Me.ShapeContainer1.TabIndex = 83
    Me.ShapeContainer1.TabStop = False
    '
    'RectangleShape13
    '
    Me.RectangleShape13.BorderColor = System.Drawing.SystemColors.ButtonFace
    Me.RectangleShape13.Location = New System.Drawing.Point(-4, 455)
    Me.RectangleShape13.Name = "RectangleShape13"
    Me.RectangleShape13.Size = New System.Drawing.Size(629, 30)
    '
    'RectangleShape12
    '
    Me.RectangleShape12.BorderColor = System.Drawing.SystemColors.ButtonFace
    Me.RectangleShape12.Location = New System.Drawing.Point(-5, 485)
    Me.RectangleShape12.Name = "RectangleShape12"
    Me.RectangleShape12.Size = New System.Drawing.Size(629, 31)
    '
    'RectangleShape11
    '
    Me.RectangleShape11.BorderColor = System.Drawing.SystemColors.ButtonFace
    Me.RectangleShape11.Location = New System.Drawing.Point(301, 423)
    Me.RectangleShape11.Name = "RectangleShape11"
    Me.RectangleShape11.Size = New System.Drawing.Size(323, 127)
    '
    'RectangleShape2
    '
    Me.RectangleShape2.BorderColor = System.Drawing.SystemColors.ButtonFace
    Me.RectangleShape2.Location = New System.Drawing.Point(-3, 423)
    Me.RectangleShape2.Name = "RectangleShape2"
    Me.RectangleShape2.Size = New System.Drawing.Size(304, 127)
    '
    'RectangleShape10
    '
    Me.RectangleShape10.BorderColor = System.Drawing.SystemColors.ButtonFace
    Me.RectangleShape10.Location = New System.Drawing.Point(446, 349)
    Me.RectangleShape10.Name = "RectangleShape10"
    Me.RectangleShape10.Size = New System.Drawing.Size(176, 32)
    '
    'RectangleShape9
    '
    Me.RectangleShape9.BorderColor = System.Drawing.SystemColors.ButtonFace
    Me.RectangleShape9.Location = New System.Drawing.Point(267, 348)
    Me.RectangleShape9.Name = "RectangleShape9"
    Me.RectangleShape9.Size = New System.Drawing.Size(179, 33)
    '
    'RectangleShape8
    '
    Me.RectangleShape8.BorderColor = System.Drawing.SystemColors.ButtonFace
    Me.RectangleShape8.Location = New System.Drawing.Point(255, 279)
    Me.RectangleShape8.Name = "RectangleShape8"
    Me.RectangleShape8.Size = New System.Drawing.Size(111, 34)
    '
    'RectangleShape7
    '
    Me.RectangleShape7.BorderColor = System.Drawing.SystemColors.ButtonFace
    Me.RectangleShape7.Location = New System.Drawing.Point(156, 348)
    Me.RectangleShape7.Name = "RectangleShape7"
    Me.RectangleShape7.Size = New System.Drawing.Size(111, 33)
    '
    'RectangleShape6
    '
    Me.RectangleShape6.BorderColor = System.Drawing.SystemColors.ButtonFace
    Me.RectangleShape6.Location = New System.Drawing.Point(-3, 349)
    Me.RectangleShape6.Name = "RectangleShape6"
    Me.RectangleShape6.Size = New System.Drawing.Size(159, 32)
    '
    'RectangleShape5
    '
    Me.RectangleShape5.BorderColor = System.Drawing.SystemColors.ButtonFace
    Me.RectangleShape5.Location = New System.Drawing.Point(-3, 288)
    Me.RectangleShape5.Name = "RectangleShape5"
    Me.RectangleShape5.Size = New System.Drawing.Size(109, 61)
    '
    'RectangleShape4
    '
    Me.RectangleShape4.BorderColor = System.Drawing.SystemColors.ButtonFace
    Me.RectangleShape4.Location = New System.Drawing.Point(-5, -6)
    Me.RectangleShape4.Name = "RectangleShape4"
    Me.RectangleShape4.Size = New System.Drawing.Size(111, 93)
    '
    'RectangleShape3
    '
    Me.RectangleShape3.BorderColor = System.Drawing.SystemColors.ButtonFace
    Me.RectangleShape3.Location = New System.Drawing.Point(-5, 199)
    Me.RectangleShape3.Name = "RectangleShape3"
    Me.RectangleShape3.Size = New System.Drawing.Size(111, 89)
    '
    'RectangleShape1
    '
    Me.RectangleShape1.BorderColor = System.Drawing.SystemColors.ButtonFace
    Me.RectangleShape1.Location = New System.Drawing.Point(-2, 87)
    Me.RectangleShape1.Name = "RectangleShape1"
    Me.RectangleShape1.Size = New System.Drawing.Size(108, 112)
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.BackColor = System.Drawing.Color.Navy
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label4.ForeColor = System.Drawing.SystemColors.ButtonFace
    Me.Label4.Location = New System.Drawing.Point(266, 3)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(26, 15)
    Me.Label4.TabIndex = 87
    Me.Label4.Text = "BW"
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.BackColor = System.Drawing.Color.Navy
    Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label5.ForeColor = System.Drawing.SystemColors.ButtonFace
    Me.Label5.Location = New System.Drawing.Point(381, 3)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(40, 15)
    Me.Label5.TabIndex = 89
    Me.Label5.Text = "ZONE"
    '
    'Label25
    '
    Me.Label25.AutoSize = True
    Me.Label25.BackColor = System.Drawing.Color.Navy
    Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label25.ForeColor = System.Drawing.SystemColors.ButtonFace
    Me.Label25.Location = New System.Drawing.Point(435, 3)
    Me.Label25.Name = "Label25"
    Me.Label25.Size = New System.Drawing.Size(60, 15)
    Me.Label25.TabIndex = 157
    Me.Label25.Text = "BATTERY"
    '
    'Label29
    '
    Me.Label29.AutoSize = True
    Me.Label29.BackColor = System.Drawing.Color.Lavender
    Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label29.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
    Me.Label29.Location = New System.Drawing.Point(146, 170)
    Me.Label29.Name = "Label29"
    Me.Label29.Size = New System.Drawing.Size(413, 42)
    Me.Label29.TabIndex = 159
    Me.Label29.Text = "CRUNCHING DATA    "
    Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label30
    '
    Me.Label30.AutoSize = True
    Me.Label30.BackColor = System.Drawing.Color.Navy
    Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label30.ForeColor = System.Drawing.SystemColors.ButtonFace
    Me.Label30.Location = New System.Drawing.Point(314, 3)
    Me.Label30.Name = "Label30"
    Me.Label30.Size = New System.Drawing.Size(52, 15)
    Me.Label30.TabIndex = 160
    Me.Label30.Text = "POWER"
    '
    'Timer3
    '
    Me.Timer3.Interval = 50
    '
    'GARVEVEL_APP
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
    Me.AutoSize = True
    Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.BackColor = System.Drawing.Color.Navy
    Me.ClientSize = New System.Drawing.Size(620, 551)
    Me.Controls.Add(Me.Button_set)
    Me.Controls.Add(Me.ComboBox_Power)
    Me.Controls.Add(Me.Label30)
    Me.Controls.Add(Me.Label29)
    Me.Controls.Add(Me.ComboBox_battery)
    Me.Controls.Add(Me.Label25)
    Me.Controls.Add(Me.Label28)
    Me.Controls.Add(Me.Label27)
    Me.Controls.Add(Me.Label_tpa)
    Me.Controls.Add(Me.Label_pa)
    Me.Controls.Add(Me.Label_tloc)
    Me.Controls.Add(Me.Label26)
    Me.Controls.Add(Me.Label23)
    Me.Controls.Add(Me.Label_pos)
    Me.Controls.Add(Me.Label24)
    Me.Controls.Add(Me.Label20)
    Me.Controls.Add(Me.Label_bat)
    Me.Controls.Add(Me.Label22)
    Me.Controls.Add(Me.Label_bear)
    Me.Controls.Add(Me.Label_dis)
    Me.Controls.Add(Me.Label17)
    Me.Controls.Add(Me.Label15)
    Me.Controls.Add(Me.Label_alt)
    Me.Controls.Add(Me.Label16)
    Me.Controls.Add(Me.Label_ew)
    Me.Controls.Add(Me.Label_lon)
    Me.Controls.Add(Me.Label14)
    Me.Controls.Add(Me.Label_ns)
    Me.Controls.Add(Me.Label_lat)
    Me.Controls.Add(Me.Label13)
    Me.Controls.Add(Me.Button_track)
    Me.Controls.Add(Me.Label19)
    Me.Controls.Add(Me.Label_fa)
    Me.Controls.Add(Me.Label21)
    Me.Controls.Add(Me.Label12)
    Me.Controls.Add(Me.Label_fn)
    Me.Controls.Add(Me.Label18)
    Me.Controls.Add(Me.ProgressBar1)
    Me.Controls.Add(Me.Label_snr)
    Me.Controls.Add(Me.Label8)
    Me.Controls.Add(Me.Label10)
    Me.Controls.Add(Me.Label_rssi)
    Me.Controls.Add(Me.Label11)
    Me.Controls.Add(Me.Label9)
    Me.Controls.Add(Me.Label_boot)
    Me.Controls.Add(Me.Label7)
    Me.Controls.Add(Me.Label_Fw)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.ComboBox_Time_zone)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.ComboBox1)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.TextBox_period)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.Button_rssi)
    Me.Controls.Add(Me.TextBox1)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.Button_write)
    Me.Controls.Add(Me.Button_read)
    Me.Controls.Add(Me.TextBox_INPUT)
    Me.Controls.Add(Me.Button4)
    Me.Controls.Add(Me.Button3)
    Me.Controls.Add(Me.Button2)
    Me.Controls.Add(Me.Button1)
    Me.Controls.Add(Me.Button_CLEAR)
    Me.Controls.Add(Me.Button_BREO_M)
    Me.Controls.Add(Me.ShapeContainer1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximumSize = New System.Drawing.Size(636, 590)
    Me.MinimumSize = New System.Drawing.Size(636, 590)
    Me.Name = "GARVEVEL_APP"
    Me.Text = "LoRa GPS TRACKING v1.02  (Alex Sample ©) "
    Me.ResumeLayout(False)
    Me.PerformLayout()

End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
  Friend WithEvents Button_BREO_M As System.Windows.Forms.Button
Friend WithEvents Button_CLEAR As System.Windows.Forms.Button
Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
Friend WithEvents Timer2 As System.Windows.Forms.Timer
        Friend WithEvents Button1 As System.Windows.Forms.Button
        Friend WithEvents Button2 As System.Windows.Forms.Button
        Friend WithEvents Button3 As System.Windows.Forms.Button
        Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TextBox_INPUT As System.Windows.Forms.RichTextBox
  Friend WithEvents Button_read As System.Windows.Forms.Button
Friend WithEvents Button_write As System.Windows.Forms.Button
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
  Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
  Friend WithEvents Button_rssi As System.Windows.Forms.Button
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents TextBox_period As System.Windows.Forms.TextBox
        Friend WithEvents RectangleShape3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
        Friend WithEvents RectangleShape4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_Time_zone As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents Label_Fw As System.Windows.Forms.Label
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents Label_boot As System.Windows.Forms.Label
  Friend WithEvents RectangleShape10 As Microsoft.VisualBasic.PowerPacks.RectangleShape
  Friend WithEvents RectangleShape9 As Microsoft.VisualBasic.PowerPacks.RectangleShape
  Friend WithEvents RectangleShape8 As Microsoft.VisualBasic.PowerPacks.RectangleShape
  Friend WithEvents RectangleShape7 As Microsoft.VisualBasic.PowerPacks.RectangleShape
  Friend WithEvents RectangleShape6 As Microsoft.VisualBasic.PowerPacks.RectangleShape
  Friend WithEvents RectangleShape5 As Microsoft.VisualBasic.PowerPacks.RectangleShape
  Friend WithEvents Label19 As System.Windows.Forms.Label
  Friend WithEvents Label_fa As System.Windows.Forms.Label
  Friend WithEvents Label21 As System.Windows.Forms.Label
  Friend WithEvents Label12 As System.Windows.Forms.Label
  Friend WithEvents Label_fn As System.Windows.Forms.Label
  Friend WithEvents Label18 As System.Windows.Forms.Label
  Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
  Friend WithEvents Label_snr As System.Windows.Forms.Label
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents Label_rssi As System.Windows.Forms.Label
  Friend WithEvents Label11 As System.Windows.Forms.Label
  Friend WithEvents Button_track As System.Windows.Forms.Button
  Friend WithEvents Label_ns As System.Windows.Forms.Label
  Friend WithEvents Label_lat As System.Windows.Forms.Label
  Friend WithEvents Label13 As System.Windows.Forms.Label
  Friend WithEvents Label_ew As System.Windows.Forms.Label
  Friend WithEvents Label_lon As System.Windows.Forms.Label
  Friend WithEvents Label14 As System.Windows.Forms.Label
  Friend WithEvents Label15 As System.Windows.Forms.Label
  Friend WithEvents Label_alt As System.Windows.Forms.Label
  Friend WithEvents Label16 As System.Windows.Forms.Label
  Friend WithEvents Label_bear As System.Windows.Forms.Label
  Friend WithEvents Label_dis As System.Windows.Forms.Label
  Friend WithEvents Label17 As System.Windows.Forms.Label
  Friend WithEvents Label20 As System.Windows.Forms.Label
  Friend WithEvents Label_bat As System.Windows.Forms.Label
  Friend WithEvents Label22 As System.Windows.Forms.Label
  Friend WithEvents Label23 As System.Windows.Forms.Label
  Friend WithEvents Label_pos As System.Windows.Forms.Label
  Friend WithEvents Label24 As System.Windows.Forms.Label
  Friend WithEvents Label_tloc As System.Windows.Forms.Label
  Friend WithEvents Label26 As System.Windows.Forms.Label
  Friend WithEvents Label_tpa As System.Windows.Forms.Label
  Friend WithEvents Label_pa As System.Windows.Forms.Label
  Friend WithEvents Label27 As System.Windows.Forms.Label
  Friend WithEvents Label28 As System.Windows.Forms.Label
  Friend WithEvents ComboBox_battery As System.Windows.Forms.ComboBox
  Friend WithEvents Label25 As System.Windows.Forms.Label
  Friend WithEvents Label29 As System.Windows.Forms.Label
  Friend WithEvents ComboBox_Power As System.Windows.Forms.ComboBox
  Friend WithEvents Label30 As System.Windows.Forms.Label
  Friend WithEvents Button_set As System.Windows.Forms.Button
  Friend WithEvents RectangleShape11 As Microsoft.VisualBasic.PowerPacks.RectangleShape
  Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
  Friend WithEvents RectangleShape13 As Microsoft.VisualBasic.PowerPacks.RectangleShape
  Friend WithEvents RectangleShape12 As Microsoft.VisualBasic.PowerPacks.RectangleShape
  Friend WithEvents Timer3 As System.Windows.Forms.Timer

End Class
