''' <summary>
''' A Windows Forms panel that drives one DAM3000M module over a serial port through the DAM3000M_
''' library calls. The create button opens the port, initialises it and checks that a module answers
''' at the chosen ID; the release button and form closing free the handle again. In between,
''' clicking a DO checkbox writes that single output, and a timer, switched by the CheckBox_getdi
''' checkbox, polls the digital inputs into the DI checkboxes. All handlers share hDevice and
''' lDeviceID, and every device action first checks that hDevice is not -1, so Create must succeed
''' before any read or write.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Handle from DAM3000M_CreateDevice; -1 means no device is open, and every handler tests for
    ''' that value before touching the module.
    ''' </summary>
    Dim hDevice As Int32
    ''' <summary>
    ''' Module ID chosen at create time (combo index plus one, 1 to 255) and reused by every later
    ''' info, DI and DO call.
    ''' </summary>
    Dim lDeviceID As Int32
    Dim lCOMID As Int32
    Dim lBaud As Int32
    ''' <summary>
    ''' Shared scratch result for whichever library call ran last; each handler reads it immediately
    ''' after its own call.
    ''' </summary>
    Dim bRet As Boolean
    Dim nIndex As Int32
    Dim Info As DAM3000M_DEVICE_INFO
    Dim DIPara As DAM3000M_PARA_DI
    Dim DOPara As DAM3000M_PARA_DO
    Dim DIData(15) As Byte
    ''' <summary>
    ''' One byte per output channel, 0 for off and 1 for on; the whole array is passed to
    ''' DAM3000M_SetDeviceDO, with the channel number repeated in both trailing arguments.
    ''' </summary>
    Dim DOData(15) As Byte
    ''' <summary>
    ''' Baud choices in combo order, so combo index 3 is 9600, the default selected on load.
    ''' </summary>
    Dim gl_baudrate() As Int32 = {1200, 2400, 4800, 9600, 19200, 38400, 57600, 115200}

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '初始化相关变量
        hDevice = -1
        '初始化串口号、ID、波特率
        For nIndex = 1 To 255
            ComboBox_COMNum.Items.Add(nIndex)
            ComboBox_devID.Items.Add(nIndex)
        Next

        For nIndex = 0 To gl_baudrate.GetUpperBound(0)
            ComboBox_baudrate.Items.Add(gl_baudrate(nIndex))
        Next
        Button_CreateDevice.Enabled = True
        Button_ReleaseDevice.Enabled = False
        TextBox_DeviceType.Text = ""
        ComboBox_COMNum.SelectedIndex = 0
        ComboBox_devID.SelectedIndex = 0
        ComboBox_baudrate.SelectedIndex = 3
        '清空DI、DO数据
        For nIndex = 0 To 15
            DIData(nIndex) = 0
            DOData(nIndex) = 0
        Next
        '设置相关控件使能状态
        CheckBox_DO0.Enabled = False
        CheckBox_DO1.Enabled = False
        CheckBox_DO2.Enabled = False
        CheckBox_DO3.Enabled = False
        CheckBox_DO4.Enabled = False
        CheckBox_DO5.Enabled = False
        CheckBox_DO6.Enabled = False
        CheckBox_DO7.Enabled = False
        CheckBox_di0.Enabled = False
        CheckBox_di1.Enabled = False
        CheckBox_di2.Enabled = False
        CheckBox_di3.Enabled = False
        CheckBox_di4.Enabled = False
        CheckBox_di5.Enabled = False
        CheckBox_di6.Enabled = False
        CheckBox_di7.Enabled = False
    End Sub
    Private Sub Button_CreateDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_CreateDevice.Click
        '设置COM ID，并初始化
        lCOMID = ComboBox_COMNum.SelectedIndex + 1
        hDevice = DAM3000M_CreateDevice(lCOMID)
        If hDevice = -1 Then
            MsgBox("DAM3000M_CreateDevice error")
            Exit Sub
        End If
        ' The baud combo's index is passed, not the rate itself, so choosing 9600 sends 3; the
        ' order of gl_baudrate has to match what the library expects for each index.
        bRet = DAM3000M_InitDevice(hDevice, ComboBox_baudrate.SelectedIndex, 0, 1000)
        If bRet = False Then
            MsgBox("DAM3000M_InitDevice error")
            ' On a failed init the handle is freed and reset to -1 so the other handlers and
            ' FormClosing treat the device as absent.
            DAM3000M_ReleaseDevice(hDevice)
            hDevice = -1
            Exit Sub
        End If
        lDeviceID = ComboBox_devID.SelectedIndex + 1
        ' A successful open does not prove a module is listening; this query at lDeviceID does,
        ' and on failure the handle is released just like after a failed init.
        bRet = DAM3000M_GetDeviceInfo(hDevice, lDeviceID, Info)
        If bRet = False Then
            MsgBox("创建模块失败")
            DAM3000M_ReleaseDevice(hDevice)
            hDevice = -1
            Exit Sub
        End If
        ' DeviceType is shown as lowercase hex with no prefix, for example 4096 shows as "1000".
        TextBox_DeviceType.Text = Info.DeviceType.ToString("x")
        ' Create is disabled while a handle is held, so a second handle cannot overwrite hDevice
        ' without a release.
        Button_CreateDevice.Enabled = False
        Button_ReleaseDevice.Enabled = True
        ' Release stops the poll timer; it runs again here if 定时读DI is still ticked.
        Timer_DI.Enabled = CheckBox_getdi.Checked

        
        ' The channel checkboxes are enabled only after every step above has succeeded.
        CheckBox_DO0.Enabled = True
        CheckBox_DO1.Enabled = True
        CheckBox_DO2.Enabled = True
        CheckBox_DO3.Enabled = True
        CheckBox_DO4.Enabled = True
        CheckBox_DO5.Enabled = True
        CheckBox_DO6.Enabled = True
        CheckBox_DO7.Enabled = True
        CheckBox_di0.Enabled = True
        CheckBox_di1.Enabled = True
        CheckBox_di2.Enabled = True
        CheckBox_di3.Enabled = True
        CheckBox_di4.Enabled = True
        CheckBox_di5.Enabled = True
        CheckBox_di6.Enabled = True
        CheckBox_di7.Enabled = True
        '获取当前的DO值，并设置相关控件
        bRet = DAM3000M_GetDeviceDO(hDevice, lDeviceID, DOPara)
        If bRet = True Then
            ' Any nonzero value counts as on, so a field holding 2 still checks the box.
            If DOPara.DO0 = 0 Then
                CheckBox_DO0.Checked = False
                CheckBox_DO0.Text = "off"
            Else
                CheckBox_DO0.Checked = True
                CheckBox_DO0.Text = "on"
            End If
            If DOPara.DO1 = 0 Then
                CheckBox_DO1.Checked = False
                CheckBox_DO1.Text = "off"
            Else
                CheckBox_DO1.Checked = True
                CheckBox_DO1.Text = "on"
            End If
            If DOPara.DO2 = 0 Then
                CheckBox_DO2.Checked = False
                CheckBox_DO2.Text = "off"
            Else
                CheckBox_DO2.Checked = True
                CheckBox_DO2.Text = "on"
            End If
            If DOPara.DO3 = 0 Then
                CheckBox_DO3.Checked = False
                CheckBox_DO3.Text = "off"
            Else
                CheckBox_DO3.Checked = True
                CheckBox_DO3.Text = "on"
            End If
            If DOPara.DO4 = 0 Then
                CheckBox_DO4.Checked = False
                CheckBox_DO4.Text = "off"
            Else
                CheckBox_DO4.Checked = True
                CheckBox_DO4.Text = "on"
            End If
            If DOPara.DO5 = 0 Then
                CheckBox_DO5.Checked = False
                CheckBox_DO5.Text = "off"
            Else
                CheckBox_DO5.Checked = True
                CheckBox_DO5.Text = "on"
            End If
            If DOPara.DO6 = 0 Then
                CheckBox_DO6.Checked = False
                CheckBox_DO6.Text = "off"
            Else
                CheckBox_DO6.Checked = True
                CheckBox_DO6.Text = "on"
            End If
            If DOPara.DO7 = 0 Then
                CheckBox_DO7.Checked = False
                CheckBox_DO7.Text = "off"
            Else
                CheckBox_DO7.Checked = True
                CheckBox_DO7.Text = "on"
            End If
        End If
    End Sub

    Private Sub Button_ReleaseDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ReleaseDevice.Click
        '释放设备资源
        DAM3000M_ReleaseDevice(hDevice)
        hDevice = -1
        Timer_DI.Enabled = False
        Button_CreateDevice.Enabled = True
        Button_ReleaseDevice.Enabled = False


        ' Disabling the checkboxes again restores the load-time state, so outputs cannot be
        ' clicked while hDevice is -1.
        CheckBox_DO0.Enabled = False
        CheckBox_DO1.Enabled = False
        CheckBox_DO2.Enabled = False
        CheckBox_DO3.Enabled = False
        CheckBox_DO4.Enabled = False
        CheckBox_DO5.Enabled = False
        CheckBox_DO6.Enabled = False
        CheckBox_DO7.Enabled = False
        CheckBox_di0.Enabled = False
        CheckBox_di1.Enabled = False
        CheckBox_di2.Enabled = False
        CheckBox_di3.Enabled = False
        CheckBox_di4.Enabled = False
        CheckBox_di5.Enabled = False
        CheckBox_di6.Enabled = False
        CheckBox_di7.Enabled = False
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on programmatic changes as well as user clicks. With no device the
    ''' timer is left untouched while the box keeps its new tick, and Create later starts the timer
    ''' from that tick.
    ''' </summary>
    Private Sub CheckBox_getdi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_getdi.CheckedChanged
        '是否定时读取DI状态
        If hDevice = -1 Then
            MsgBox("设备未被创建，无操作")
        Else
            Timer_DI.Enabled = CheckBox_getdi.Checked
        End If
    End Sub
    Private Sub Timer_DI_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_DI.Tick
        '读取DI状态
        If hDevice = -1 Then
            ' Setting Checked to False below raises CheckedChanged, which also finds hDevice at
            ' -1, so this path can show the message twice.
            MsgBox("设备未被创建，无操作")
            Timer_DI.Enabled = False
            CheckBox_getdi.Checked = False
        Else
            ' DIPara is filled by the call and read only when it reports success.
            bRet = DAM3000M_GetDeviceDI(hDevice, lDeviceID, DIPara, 8)
            ' A failed read leaves the DI checkboxes as they were and shows no message; the timer
            ' keeps running and tries again on the next tick.
            If bRet = True Then
                ' As with the outputs, zero maps to off and any other value to on.
                If DIPara.DI0 = 0 Then
                    CheckBox_di0.Checked = False
                    CheckBox_di0.Text = "off"
                Else
                    CheckBox_di0.Checked = True
                    CheckBox_di0.Text = "on"
                End If
                If DIPara.DI1 = 0 Then
                    CheckBox_di1.Checked = False
                    CheckBox_di1.Text = "off"
                Else
                    CheckBox_di1.Checked = True
                    CheckBox_di1.Text = "on"
                End If
                If DIPara.DI2 = 0 Then
                    CheckBox_di2.Checked = False
                    CheckBox_di2.Text = "off"
                Else
                    CheckBox_di2.Checked = True
                    CheckBox_di2.Text = "on"
                End If
                If DIPara.DI3 = 0 Then
                    CheckBox_di3.Checked = False
                    CheckBox_di3.Text = "off"
                Else
                    CheckBox_di3.Checked = True
                    CheckBox_di3.Text = "on"
                End If
                If DIPara.DI4 = 0 Then
                    CheckBox_di4.Checked = False
                    CheckBox_di4.Text = "off"
                Else
                    CheckBox_di4.Checked = True
                    CheckBox_di4.Text = "on"
                End If
                If DIPara.DI5 = 0 Then
                    CheckBox_di5.Checked = False
                    CheckBox_di5.Text = "off"
                Else
                    CheckBox_di5.Checked = True
                    CheckBox_di5.Text = "on"
                End If
                If DIPara.DI6 = 0 Then
                    CheckBox_di6.Checked = False
                    CheckBox_di6.Text = "off"
                Else
                    CheckBox_di6.Checked = True
                    CheckBox_di6.Text = "on"
                End If
                If DIPara.DI7 = 0 Then
                    CheckBox_di7.Checked = False
                    CheckBox_di7.Text = "off"
                Else
                    CheckBox_di7.Checked = True
                    CheckBox_di7.Text = "on"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' By the time Click is raised the checkbox has already toggled itself, so Checked holds the
    ''' state the user is asking for.
    ''' </summary>
    Private Sub CheckBox_DO0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_DO0.Click
        '设置DO0输出状态
        If hDevice = -1 Then
            MsgBox("设备未被创建，无操作")
            Exit Sub
        End If
        If CheckBox_DO0.Checked = True Then
            DOData(0) = 1
        Else
            DOData(0) = 0
        End If
        ' Channel 0 is given as both the first and the last argument, so only DOData(0) is meant
        ' to be written.
        bRet = DAM3000M_SetDeviceDO(hDevice, lDeviceID, DOData, 0, 0)
        ' On failure the checkbox is flipped back to the opposite of the requested state; a
        ' programmatic Checked change does not raise Click, so this does not send another write.
        If bRet = False Then
            MsgBox("设置DO0出错")
            If DOData(0) = 1 Then
                CheckBox_DO0.Checked = False
            Else
                CheckBox_DO0.Checked = True
            End If
        Else
            ' The on/off label changes only after a successful write, so it reflects what the
            ' module accepted.
            If DOData(0) = 0 Then
                CheckBox_DO0.Text = "off"
            Else
                CheckBox_DO0.Text = "on"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as DO0, with index 1 in DOData and in both channel arguments.
    ''' </summary>
    Private Sub CheckBox_DO1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_DO1.Click
        '设置DO1输出状态，方法同DO0
        If hDevice = -1 Then
            MsgBox("设备未被创建，无操作")
            Exit Sub
        End If
        If CheckBox_DO1.Checked = True Then
            DOData(1) = 1
        Else
            DOData(1) = 0
        End If
        bRet = DAM3000M_SetDeviceDO(hDevice, lDeviceID, DOData, 1, 1)
        If bRet = False Then
            MsgBox("设置DO1出错")
            If DOData(1) = 1 Then
                CheckBox_DO1.Checked = False
            Else
                CheckBox_DO1.Checked = True
            End If
        Else
            If DOData(1) = 0 Then
                CheckBox_DO1.Text = "off"
            Else
                CheckBox_DO1.Text = "on"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as DO0, for channel 2.
    ''' </summary>
    Private Sub CheckBox_DO2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_DO2.Click
        '设置DO2输出状态，方法同DO0
        If hDevice = -1 Then
            MsgBox("设备未被创建，无操作")
            Exit Sub
        End If
        If CheckBox_DO2.Checked = True Then
            DOData(2) = 1
        Else
            DOData(2) = 0
        End If
        bRet = DAM3000M_SetDeviceDO(hDevice, lDeviceID, DOData, 2, 2)
        If bRet = False Then
            MsgBox("设置DO2出错")
            If DOData(2) = 1 Then
                CheckBox_DO2.Checked = False
            Else
                CheckBox_DO2.Checked = True
            End If
        Else
            If DOData(2) = 0 Then
                CheckBox_DO2.Text = "off"
            Else
                CheckBox_DO2.Text = "on"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as DO0, for channel 3.
    ''' </summary>
    Private Sub CheckBox_DO3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_DO3.Click
        '设置DO3输出状态，方法同DO0
        If hDevice = -1 Then
            MsgBox("设备未被创建，无操作")
            Exit Sub
        End If
        If CheckBox_DO3.Checked = True Then
            DOData(3) = 1
        Else
            DOData(3) = 0
        End If
        bRet = DAM3000M_SetDeviceDO(hDevice, lDeviceID, DOData, 3, 3)
        If bRet = False Then
            MsgBox("设置DO3出错")
            If DOData(3) = 1 Then
                CheckBox_DO3.Checked = False
            Else
                CheckBox_DO3.Checked = True
            End If
        Else
            If DOData(3) = 0 Then
                CheckBox_DO3.Text = "off"
            Else
                CheckBox_DO3.Text = "on"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as DO0, for channel 4.
    ''' </summary>
    Private Sub CheckBox_DO4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_DO4.Click
        '设置DO4输出状态，方法同DO0
        If hDevice = -1 Then
            MsgBox("设备未被创建，无操作")
            Exit Sub
        End If
        If CheckBox_DO4.Checked = True Then
            DOData(4) = 1
        Else
            DOData(4) = 0
        End If
        bRet = DAM3000M_SetDeviceDO(hDevice, lDeviceID, DOData, 4, 4)
        If bRet = False Then
            MsgBox("设置DO4出错")
            If DOData(4) = 1 Then
                CheckBox_DO4.Checked = False
            Else
                CheckBox_DO4.Checked = True
            End If
        Else
            If DOData(4) = 0 Then
                CheckBox_DO4.Text = "off"
            Else
                CheckBox_DO4.Text = "on"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as DO0, for channel 5.
    ''' </summary>
    Private Sub CheckBox_DO5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_DO5.Click
        '设置DO5输出状态，方法同DO0
        If hDevice = -1 Then
            MsgBox("设备未被创建，无操作")
            Exit Sub
        End If
        If CheckBox_DO5.Checked = True Then
            DOData(5) = 1
        Else
            DOData(5) = 0
        End If
        bRet = DAM3000M_SetDeviceDO(hDevice, lDeviceID, DOData, 5, 5)
        If bRet = False Then
            MsgBox("设置DO5出错")
            If DOData(5) = 1 Then
                CheckBox_DO5.Checked = False
            Else
                CheckBox_DO5.Checked = True
            End If
        Else
            If DOData(5) = 0 Then
                CheckBox_DO5.Text = "off"
            Else
                CheckBox_DO5.Text = "on"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as DO0, for channel 6.
    ''' </summary>
    Private Sub CheckBox_DO6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_DO6.Click
        '设置DO6输出状态，方法同DO0
        If hDevice = -1 Then
            MsgBox("设备未被创建，无操作")
            Exit Sub
        End If
        If CheckBox_DO6.Checked = True Then
            DOData(6) = 1
        Else
            DOData(6) = 0
        End If
        bRet = DAM3000M_SetDeviceDO(hDevice, lDeviceID, DOData, 6, 6)
        If bRet = False Then
            MsgBox("设置DO6出错")
            If DOData(6) = 1 Then
                CheckBox_DO6.Checked = False
            Else
                CheckBox_DO6.Checked = True
            End If
        Else
            If DOData(6) = 0 Then
                CheckBox_DO6.Text = "off"
            Else
                CheckBox_DO6.Text = "on"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as DO0, for channel 7, the last checkbox.
    ''' </summary>
    Private Sub CheckBox_DO7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_DO7.Click
        '设置DO7输出状态，方法同DO0
        If hDevice = -1 Then
            MsgBox("设备未被创建，无操作")
            Exit Sub
        End If
        If CheckBox_DO7.Checked = True Then
            DOData(7) = 1
        Else
            DOData(7) = 0
        End If
        bRet = DAM3000M_SetDeviceDO(hDevice, lDeviceID, DOData, 7, 7)
        If bRet = False Then
            MsgBox("设置DO7出错")
            If DOData(7) = 1 Then
                CheckBox_DO7.Checked = False
            Else
                CheckBox_DO7.Checked = True
            End If
        Else
            If DOData(7) = 0 Then
                CheckBox_DO7.Text = "off"
            Else
                CheckBox_DO7.Text = "on"
            End If
        End If
    End Sub

    ''' <summary>
    ''' The -1 check means closing after Release, or after a failed Create, makes no second release
    ''' call.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        '窗体关闭时，释放设备资源
        If hDevice <> -1 Then
            DAM3000M_ReleaseDevice(hDevice)
            hDevice = -1
        End If
    End Sub
End Class
