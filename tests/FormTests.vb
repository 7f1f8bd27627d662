Imports System.Reflection

''' <summary>
''' 001_Sys: Form1 shown as its start shows it, driven by clicks on its own controls. The stand-in
''' module lives as long as the test process, so each test switches outputs of its own.
''' </summary>
Public Class FormTests

    Private Function Open() As Sys.Form1
        ' Showing the form and handling its pending messages once lets the test read controls as a
        ' user would first see them.
        Dim f As New Sys.Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>A user's click: the control must be enabled; a check box toggles, then Click runs.</summary>
    Private Sub Click(ByVal c As Control)
        Assert.True(c.Enabled, c.Name & " is disabled")
        ' OnClick is protected, so reflection calls it through Control's declaration on the
        ' control's own type.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Runs the message loop for that many milliseconds, so the form's timer ticks.</summary>
    Private Sub Pump(ByVal nMilliseconds As Integer)
        Dim dtEnd = Now.AddMilliseconds(nMilliseconds)
        Do While Now < dtEnd
            Application.DoEvents()
            ' Sleeping 20 ms between passes keeps the loop from spinning while timer messages
            ' still arrive.
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Runs the action, dismisses each message box it raises and returns their texts.</summary>
    Private Function Messages(ByVal action As Action) As String
        Dim strText = ""
        ' A message box runs its own modal loop in which this timer still ticks, so the box is
        ' closed and action returns instead of waiting for a user; boxes are found by type name
        ' and their text read from a private field.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                       If box.GetType().Name = "MessageBoxForm" Then
                                           strText &= box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                                           box.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        action()
        timer.Stop()
        Return strText
    End Function

    Private Function Channels(ByVal f As Sys.Form1) As CheckBox()
        ' The eight outputs come first, then the eight inputs; the tests expect all sixteen to
        ' enable and disable together.
        Return {f.CheckBox_DO0, f.CheckBox_DO1, f.CheckBox_DO2, f.CheckBox_DO3, f.CheckBox_DO4, f.CheckBox_DO5, f.CheckBox_DO6, f.CheckBox_DO7,
                f.CheckBox_di0, f.CheckBox_di1, f.CheckBox_di2, f.CheckBox_di3, f.CheckBox_di4, f.CheckBox_di5, f.CheckBox_di6, f.CheckBox_di7}
    End Function

    Private Function Handle(ByVal f As Sys.Form1) As Integer
        ' Reads the form's private handle field; AssertNoDevice expects -1 when none is open.
        Return GetType(Sys.Form1).GetField("hDevice", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
    End Function

    ''' <summary>The outputs as the module holds them, read on a handle of the test's own.</summary>
    Private Function ModuleOutputs() As Sys.DAM3000M.DAM3000M_PARA_DO
        Dim DOPara As Sys.DAM3000M.DAM3000M_PARA_DO
        ' The module's latches are shared by every handle, so a fresh one on COM1 at baud code 3
        ' and address 1, the only settings Answers accepts, reads what the form wrote.
        Dim hDevice = Sys.DAM3000M.DAM3000M_CreateDevice(1)
        Sys.DAM3000M.DAM3000M_InitDevice(hDevice, 3, 0, 1000)
        Assert.True(Sys.DAM3000M.DAM3000M_GetDeviceDO(hDevice, 1, DOPara))
        ' Released at once so the test leaves no handle of its own open.
        Sys.DAM3000M.DAM3000M_ReleaseDevice(hDevice)
        Return DOPara
    End Function

    Private Sub AssertNoDevice(ByVal f As Sys.Form1)
        Assert.True(f.Button_CreateDevice.Enabled)
        Assert.False(f.Button_ReleaseDevice.Enabled)
        Assert.All(Channels(f), Sub(c) Assert.False(c.Enabled))
        Assert.Equal(-1, Handle(f))
    End Sub

    <Fact>
    Public Sub OpensWithListsAndNoDevice()
        Using f = Open()
            Assert.Equal(Enumerable.Range(1, 255), f.ComboBox_COMNum.Items.Cast(Of Integer))
            Assert.Equal(Enumerable.Range(1, 255), f.ComboBox_devID.Items.Cast(Of Integer))
            Assert.Equal({1200, 2400, 4800, 9600, 19200, 38400, 57600, 115200}, f.ComboBox_baudrate.Items.Cast(Of Integer))
            ' The defaults are port 1, 9600 and address 1; 9600 sits at index 3 of the baud list,
            ' the same as the baud code 3 the module answers to.
            Assert.Equal({1, 9600, 1}, {f.ComboBox_COMNum.SelectedItem, f.ComboBox_baudrate.SelectedItem, f.ComboBox_devID.SelectedItem})
            AssertNoDevice(f)
        End Using
    End Sub

    <Fact>
    Public Sub CreateShowsTypeInHexAndEnablesChannels()
        Using f = Open()
            Click(f.Button_CreateDevice)
            ' The module type &H3000 appears in hexadecimal without a prefix.
            Assert.Equal("3000", f.TextBox_DeviceType.Text)
            Assert.False(f.Button_CreateDevice.Enabled)
            Assert.True(f.Button_ReleaseDevice.Enabled)
            Assert.All(Channels(f), Sub(c) Assert.True(c.Enabled))
        End Using
    End Sub

    <Fact>
    Public Sub ReleaseFreesTheHandleStopsPollingAndDisablesChannels()
        Using f = Open()
            Click(f.Button_CreateDevice)
            Dim hDevice = Handle(f)
            Click(f.CheckBox_getdi)
            Click(f.Button_ReleaseDevice)
            AssertNoDevice(f)
            ' Releasing the same handle again returns False only when the form has already removed
            ' it.
            Assert.False(Sys.DAM3000M.DAM3000M_ReleaseDevice(hDevice))
            ' A tick after Release would find no device and say so.
            Assert.Equal("", Messages(Sub() Pump(1500)))
        End Using
    End Sub

    <Fact>
    Public Sub PollShowsTheInputs()
        Using f = Open()
            Click(f.Button_CreateDevice)
            ' Inputs are wired to output latches, so setting output 3 makes input 3 read on once a
            ' poll tick has run during the pump.
            Click(f.CheckBox_DO3)
            Click(f.CheckBox_getdi)
            Pump(1500)
            Assert.True(f.CheckBox_di3.Checked)
            Assert.Equal("on", f.CheckBox_di3.Text)
            Assert.Equal("off", f.CheckBox_di4.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ClickWritesThatOutput()
        Using f = Open()
            Click(f.Button_CreateDevice)
            Click(f.CheckBox_DO2)
            Assert.Equal("on", f.CheckBox_DO2.Text)
            Dim DOPara = ModuleOutputs()
            ' Outputs 1 and 4 staying 0 shows that only the clicked channel was written.
            Assert.Equal({0, 1, 0}, {DOPara.DO1, DOPara.DO2, DOPara.DO4})
            Click(f.CheckBox_DO2)
            Assert.Equal("off", f.CheckBox_DO2.Text)
            Assert.Equal(0, ModuleOutputs().DO2)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingReleasesTheDevice()
        ' No Using block here, because Close itself is what is tested.
        Dim f = Open()
        Click(f.Button_CreateDevice)
        Dim hDevice = Handle(f)
        f.Close()
        Assert.False(Sys.DAM3000M.DAM3000M_ReleaseDevice(hDevice))
    End Sub

    <Fact>
    Public Sub CreateMirrorsTheModuleOutputs()
        Using f = Open()
            Click(f.Button_CreateDevice)
            ' Output 6 stays latched in the module after the first form closes, so the second
            ' form's Create must read it back rather than show all outputs off.
            Click(f.CheckBox_DO6)
            f.Close()
        End Using
        Using f = Open()
            Click(f.Button_CreateDevice)
            Assert.True(f.CheckBox_DO6.Checked)
            Assert.Equal("on", f.CheckBox_DO6.Text)
            Assert.Equal("off", f.CheckBox_DO5.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PollWithoutDeviceSaysSoAndStartsNoTimer()
        Using f = Open()
            Assert.Equal("设备未被创建，无操作", Messages(Sub() Click(f.CheckBox_getdi)))
            Assert.Equal("", Messages(Sub() Pump(1500)))
        End Using
    End Sub

    <Fact>
    Public Sub CreateWhereNothingAnswersKeepsNoDevice()
        Using f = Open()
            ' Index 1 selects address 2, which the module does not answer, so Create fails.
            f.ComboBox_devID.SelectedIndex = 1
            Assert.Equal("创建模块失败", Messages(Sub() Click(f.Button_CreateDevice)))
            AssertNoDevice(f)
            f.ComboBox_devID.SelectedIndex = 0
            ' With address 1 back, index 2 selects 4800, away from the module's 9600, so this
            ' failure comes from the line speed alone.
            f.ComboBox_baudrate.SelectedIndex = 2
            Assert.Equal("创建模块失败", Messages(Sub() Click(f.Button_CreateDevice)))
            AssertNoDevice(f)
        End Using
    End Sub

End Class
