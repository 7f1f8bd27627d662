<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboBox_COMNum = New System.Windows.Forms.ComboBox
        Me.ComboBox_baudrate = New System.Windows.Forms.ComboBox
        Me.ComboBox_devID = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TextBox_DeviceType = New System.Windows.Forms.TextBox
        Me.Button_ReleaseDevice = New System.Windows.Forms.Button
        Me.Button_CreateDevice = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CheckBox_di0 = New System.Windows.Forms.CheckBox
        Me.CheckBox_getdi = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.CheckBox_di7 = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.CheckBox_di6 = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.CheckBox_di5 = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.CheckBox_di4 = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.CheckBox_di3 = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.CheckBox_di2 = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.CheckBox_di1 = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.CheckBox_DO6 = New System.Windows.Forms.CheckBox
        Me.CheckBox_DO7 = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.CheckBox_DO5 = New System.Windows.Forms.CheckBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.CheckBox_DO4 = New System.Windows.Forms.CheckBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.CheckBox_DO3 = New System.Windows.Forms.CheckBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.CheckBox_DO2 = New System.Windows.Forms.CheckBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.CheckBox_DO1 = New System.Windows.Forms.CheckBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.CheckBox_DO0 = New System.Windows.Forms.CheckBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Timer_DI = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(59, 32)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(41, 12)
        Me.label1.TabIndex = 1
        Me.label1.Text = "串口号"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(47, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "模块地址"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(59, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "波特率"
        '
        'ComboBox_COMNum
        '
        Me.ComboBox_COMNum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_COMNum.FormattingEnabled = True
        Me.ComboBox_COMNum.Location = New System.Drawing.Point(118, 28)
        Me.ComboBox_COMNum.Name = "ComboBox_COMNum"
        Me.ComboBox_COMNum.Size = New System.Drawing.Size(121, 20)
        Me.ComboBox_COMNum.TabIndex = 0
        '
        'ComboBox_baudrate
        '
        Me.ComboBox_baudrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_baudrate.FormattingEnabled = True
        Me.ComboBox_baudrate.Location = New System.Drawing.Point(118, 51)
        Me.ComboBox_baudrate.Name = "ComboBox_baudrate"
        Me.ComboBox_baudrate.Size = New System.Drawing.Size(121, 20)
        Me.ComboBox_baudrate.TabIndex = 0
        '
        'ComboBox_devID
        '
        Me.ComboBox_devID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_devID.FormattingEnabled = True
        Me.ComboBox_devID.Location = New System.Drawing.Point(118, 74)
        Me.ComboBox_devID.Name = "ComboBox_devID"
        Me.ComboBox_devID.Size = New System.Drawing.Size(121, 20)
        Me.ComboBox_devID.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox_DeviceType)
        Me.GroupBox1.Controls.Add(Me.Button_ReleaseDevice)
        Me.GroupBox1.Controls.Add(Me.Button_CreateDevice)
        Me.GroupBox1.Controls.Add(Me.ComboBox_devID)
        Me.GroupBox1.Controls.Add(Me.ComboBox_COMNum)
        Me.GroupBox1.Controls.Add(Me.ComboBox_baudrate)
        Me.GroupBox1.Controls.Add(Me.label1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(28, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(429, 154)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "连接模块"
        '
        'TextBox_DeviceType
        '
        Me.TextBox_DeviceType.Location = New System.Drawing.Point(118, 111)
        Me.TextBox_DeviceType.Name = "TextBox_DeviceType"
        Me.TextBox_DeviceType.ReadOnly = True
        Me.TextBox_DeviceType.Size = New System.Drawing.Size(121, 21)
        Me.TextBox_DeviceType.TabIndex = 4
        '
        'Button_ReleaseDevice
        '
        Me.Button_ReleaseDevice.Location = New System.Drawing.Point(310, 60)
        Me.Button_ReleaseDevice.Name = "Button_ReleaseDevice"
        Me.Button_ReleaseDevice.Size = New System.Drawing.Size(75, 35)
        Me.Button_ReleaseDevice.TabIndex = 3
        Me.Button_ReleaseDevice.Text = "释放设备"
        Me.Button_ReleaseDevice.UseVisualStyleBackColor = True
        '
        'Button_CreateDevice
        '
        Me.Button_CreateDevice.Location = New System.Drawing.Point(310, 24)
        Me.Button_CreateDevice.Name = "Button_CreateDevice"
        Me.Button_CreateDevice.Size = New System.Drawing.Size(75, 35)
        Me.Button_CreateDevice.TabIndex = 3
        Me.Button_CreateDevice.Text = "创建设备"
        Me.Button_CreateDevice.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(47, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "设备型号"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBox_di0)
        Me.GroupBox2.Controls.Add(Me.CheckBox_getdi)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.CheckBox_di7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.CheckBox_di6)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.CheckBox_di5)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.CheckBox_di4)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.CheckBox_di3)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.CheckBox_di2)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.CheckBox_di1)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Location = New System.Drawing.Point(257, 183)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 180)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "DI"
        '
        'CheckBox_di0
        '
        Me.CheckBox_di0.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_di0.AutoSize = True
        Me.CheckBox_di0.Location = New System.Drawing.Point(53, 63)
        Me.CheckBox_di0.Name = "CheckBox_di0"
        Me.CheckBox_di0.Size = New System.Drawing.Size(33, 22)
        Me.CheckBox_di0.TabIndex = 5
        Me.CheckBox_di0.Text = "off"
        Me.CheckBox_di0.UseVisualStyleBackColor = True
        '
        'CheckBox_getdi
        '
        Me.CheckBox_getdi.AutoSize = True
        Me.CheckBox_getdi.Location = New System.Drawing.Point(26, 25)
        Me.CheckBox_getdi.Name = "CheckBox_getdi"
        Me.CheckBox_getdi.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox_getdi.TabIndex = 6
        Me.CheckBox_getdi.Text = "定时读DI"
        Me.CheckBox_getdi.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "DI0"
        '
        'CheckBox_di7
        '
        Me.CheckBox_di7.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_di7.AutoSize = True
        Me.CheckBox_di7.Location = New System.Drawing.Point(140, 147)
        Me.CheckBox_di7.Name = "CheckBox_di7"
        Me.CheckBox_di7.Size = New System.Drawing.Size(33, 22)
        Me.CheckBox_di7.TabIndex = 5
        Me.CheckBox_di7.Text = "off"
        Me.CheckBox_di7.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 12)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "DI1"
        '
        'CheckBox_di6
        '
        Me.CheckBox_di6.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_di6.AutoSize = True
        Me.CheckBox_di6.Location = New System.Drawing.Point(140, 119)
        Me.CheckBox_di6.Name = "CheckBox_di6"
        Me.CheckBox_di6.Size = New System.Drawing.Size(33, 22)
        Me.CheckBox_di6.TabIndex = 5
        Me.CheckBox_di6.Text = "off"
        Me.CheckBox_di6.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(111, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 12)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "DI4"
        '
        'CheckBox_di5
        '
        Me.CheckBox_di5.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_di5.AutoSize = True
        Me.CheckBox_di5.Location = New System.Drawing.Point(140, 91)
        Me.CheckBox_di5.Name = "CheckBox_di5"
        Me.CheckBox_di5.Size = New System.Drawing.Size(33, 22)
        Me.CheckBox_di5.TabIndex = 5
        Me.CheckBox_di5.Text = "off"
        Me.CheckBox_di5.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 124)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 12)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "DI2"
        '
        'CheckBox_di4
        '
        Me.CheckBox_di4.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_di4.AutoSize = True
        Me.CheckBox_di4.Location = New System.Drawing.Point(140, 63)
        Me.CheckBox_di4.Name = "CheckBox_di4"
        Me.CheckBox_di4.Size = New System.Drawing.Size(33, 22)
        Me.CheckBox_di4.TabIndex = 5
        Me.CheckBox_di4.Text = "off"
        Me.CheckBox_di4.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(111, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 12)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "DI5"
        '
        'CheckBox_di3
        '
        Me.CheckBox_di3.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_di3.AutoSize = True
        Me.CheckBox_di3.Location = New System.Drawing.Point(53, 147)
        Me.CheckBox_di3.Name = "CheckBox_di3"
        Me.CheckBox_di3.Size = New System.Drawing.Size(33, 22)
        Me.CheckBox_di3.TabIndex = 5
        Me.CheckBox_di3.Text = "off"
        Me.CheckBox_di3.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(24, 152)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 12)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "DI3"
        '
        'CheckBox_di2
        '
        Me.CheckBox_di2.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_di2.AutoSize = True
        Me.CheckBox_di2.Location = New System.Drawing.Point(53, 119)
        Me.CheckBox_di2.Name = "CheckBox_di2"
        Me.CheckBox_di2.Size = New System.Drawing.Size(33, 22)
        Me.CheckBox_di2.TabIndex = 5
        Me.CheckBox_di2.Text = "off"
        Me.CheckBox_di2.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(111, 124)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 12)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "DI6"
        '
        'CheckBox_di1
        '
        Me.CheckBox_di1.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_di1.AutoSize = True
        Me.CheckBox_di1.Location = New System.Drawing.Point(53, 91)
        Me.CheckBox_di1.Name = "CheckBox_di1"
        Me.CheckBox_di1.Size = New System.Drawing.Size(33, 22)
        Me.CheckBox_di1.TabIndex = 5
        Me.CheckBox_di1.Text = "off"
        Me.CheckBox_di1.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(111, 152)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(23, 12)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "DI7"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckBox_DO6)
        Me.GroupBox3.Controls.Add(Me.CheckBox_DO7)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.CheckBox_DO5)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.CheckBox_DO4)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.CheckBox_DO3)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.CheckBox_DO2)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.CheckBox_DO1)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.CheckBox_DO0)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Location = New System.Drawing.Point(28, 183)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 180)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "DO"
        '
        'CheckBox_DO6
        '
        Me.CheckBox_DO6.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_DO6.AutoSize = True
        Me.CheckBox_DO6.Location = New System.Drawing.Point(145, 116)
        Me.CheckBox_DO6.Name = "CheckBox_DO6"
        Me.CheckBox_DO6.Size = New System.Drawing.Size(33, 22)
        Me.CheckBox_DO6.TabIndex = 5
        Me.CheckBox_DO6.Text = "off"
        Me.CheckBox_DO6.UseVisualStyleBackColor = True
        '
        'CheckBox_DO7
        '
        Me.CheckBox_DO7.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_DO7.AutoSize = True
        Me.CheckBox_DO7.Location = New System.Drawing.Point(145, 144)
        Me.CheckBox_DO7.Name = "CheckBox_DO7"
        Me.CheckBox_DO7.Size = New System.Drawing.Size(33, 22)
        Me.CheckBox_DO7.TabIndex = 5
        Me.CheckBox_DO7.Text = "off"
        Me.CheckBox_DO7.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(18, 65)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(23, 12)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "DO0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(18, 93)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(23, 12)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "DO1"
        '
        'CheckBox_DO5
        '
        Me.CheckBox_DO5.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_DO5.AutoSize = True
        Me.CheckBox_DO5.Location = New System.Drawing.Point(145, 88)
        Me.CheckBox_DO5.Name = "CheckBox_DO5"
        Me.CheckBox_DO5.Size = New System.Drawing.Size(33, 22)
        Me.CheckBox_DO5.TabIndex = 5
        Me.CheckBox_DO5.Text = "off"
        Me.CheckBox_DO5.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(116, 65)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(23, 12)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "DO4"
        '
        'CheckBox_DO4
        '
        Me.CheckBox_DO4.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_DO4.AutoSize = True
        Me.CheckBox_DO4.Location = New System.Drawing.Point(145, 60)
        Me.CheckBox_DO4.Name = "CheckBox_DO4"
        Me.CheckBox_DO4.Size = New System.Drawing.Size(33, 22)
        Me.CheckBox_DO4.TabIndex = 5
        Me.CheckBox_DO4.Text = "off"
        Me.CheckBox_DO4.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(18, 121)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(23, 12)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "DO2"
        '
        'CheckBox_DO3
        '
        Me.CheckBox_DO3.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_DO3.AutoSize = True
        Me.CheckBox_DO3.Location = New System.Drawing.Point(47, 144)
        Me.CheckBox_DO3.Name = "CheckBox_DO3"
        Me.CheckBox_DO3.Size = New System.Drawing.Size(33, 22)
        Me.CheckBox_DO3.TabIndex = 5
        Me.CheckBox_DO3.Text = "off"
        Me.CheckBox_DO3.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(116, 93)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(23, 12)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "DO5"
        '
        'CheckBox_DO2
        '
        Me.CheckBox_DO2.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_DO2.AutoSize = True
        Me.CheckBox_DO2.Location = New System.Drawing.Point(47, 116)
        Me.CheckBox_DO2.Name = "CheckBox_DO2"
        Me.CheckBox_DO2.Size = New System.Drawing.Size(33, 22)
        Me.CheckBox_DO2.TabIndex = 5
        Me.CheckBox_DO2.Text = "off"
        Me.CheckBox_DO2.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(18, 149)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(23, 12)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "DO3"
        '
        'CheckBox_DO1
        '
        Me.CheckBox_DO1.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_DO1.AutoSize = True
        Me.CheckBox_DO1.Location = New System.Drawing.Point(47, 88)
        Me.CheckBox_DO1.Name = "CheckBox_DO1"
        Me.CheckBox_DO1.Size = New System.Drawing.Size(33, 22)
        Me.CheckBox_DO1.TabIndex = 5
        Me.CheckBox_DO1.Text = "off"
        Me.CheckBox_DO1.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(116, 121)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(23, 12)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "DO6"
        '
        'CheckBox_DO0
        '
        Me.CheckBox_DO0.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_DO0.AutoSize = True
        Me.CheckBox_DO0.Location = New System.Drawing.Point(47, 60)
        Me.CheckBox_DO0.Name = "CheckBox_DO0"
        Me.CheckBox_DO0.Size = New System.Drawing.Size(33, 22)
        Me.CheckBox_DO0.TabIndex = 5
        Me.CheckBox_DO0.Text = "off"
        Me.CheckBox_DO0.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(116, 149)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(23, 12)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "DO7"
        '
        'Timer_DI
        '
        Me.Timer_DI.Interval = 1000
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 393)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Form1"
        Me.Text = "DIO"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_COMNum As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_baudrate As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_devID As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_ReleaseDevice As System.Windows.Forms.Button
    Friend WithEvents Button_CreateDevice As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_DeviceType As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox_di0 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_di1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_di2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_di3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_di4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_di5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_di6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_di7 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_DO0 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_DO1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_DO2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_DO3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_DO4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_DO5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_DO6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_DO7 As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_getdi As System.Windows.Forms.CheckBox
    Friend WithEvents Timer_DI As System.Windows.Forms.Timer

End Class
