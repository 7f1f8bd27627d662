''' <summary>
''' Stand-in for the binding to the module maker's Windows driver DLL and for the serial (RS-485) I/O
''' module behind it, neither of which can be had here. One module is kept in memory for the life of
''' the process. It hangs on COM1, answers at address 1 and talks at 9600 baud (code 3 of the 0..7
''' list): its factory settings. Its eight inputs are wired to its eight output latches. Its energy
''' registers come from the environment variable DAM3000M_ENERGY: up to 16 comma-separated decimal
''' values, mode 0 channels 0..7 then mode 1 channels 0..7; a value not given reads 0.
''' </summary>
Module DAM3000M

    Public Structure DAM3000M_DEVICE_INFO
        Dim DeviceType As Int32
    End Structure

    Public Structure DAM3000M_PARA_DI
        Dim DI0 As Byte
        Dim DI1 As Byte
        Dim DI2 As Byte
        Dim DI3 As Byte
        Dim DI4 As Byte
        Dim DI5 As Byte
        Dim DI6 As Byte
        Dim DI7 As Byte
    End Structure

    Public Structure DAM3000M_PARA_DO
        Dim DO0 As Byte
        Dim DO1 As Byte
        Dim DO2 As Byte
        Dim DO3 As Byte
        Dim DO4 As Byte
        Dim DO5 As Byte
        Dim DO6 As Byte
        Dim DO7 As Byte
    End Structure

    '模块的型号与出厂设置：串口号、地址、波特率代码
    Const MODULE_TYPE As Int32 = &H3000
    Const MODULE_COM As Int32 = 1
    Const MODULE_ID As Int32 = 1
    Const MODULE_BAUD As Int32 = 3

    ''' <summary>
    ''' The port each open handle holds, and the baud code it was initialised with (-1 before).
    ''' </summary>
    Dim gl_port As New Dictionary(Of Int32, Int32)
    Dim gl_baud As New Dictionary(Of Int32, Int32)
    Dim hLast As Int32 = 0
    Dim bLatch(7) As Byte
    Dim lEnergy() As Int32 = LoadEnergy()

    Private Function LoadEnergy() As Int32()
        Dim lRegister(15) As Int32
        Dim strValues() As String = Split(Environ("DAM3000M_ENERGY"), ",")
        For nIndex As Int32 = 0 To Math.Min(strValues.GetUpperBound(0), 15)
            If strValues(nIndex).Trim() <> "" Then lRegister(nIndex) = CInt(strValues(nIndex))
        Next
        Return lRegister
    End Function

    ''' <summary>
    ''' True when the handle is open and its port, line speed and the address reach the module.
    ''' </summary>
    Private Function Answers(ByVal hDevice As Int32, ByVal lDeviceID As Int32) As Boolean
        Return gl_port.ContainsKey(hDevice) AndAlso gl_port(hDevice) = MODULE_COM AndAlso
            gl_baud(hDevice) = MODULE_BAUD AndAlso lDeviceID = MODULE_ID
    End Function

    Function DAM3000M_CreateDevice(ByVal lCOMID As Int32) As Int32
        If lCOMID < 1 Or lCOMID > 255 Then Return -1
        hLast += 1
        gl_port(hLast) = lCOMID
        gl_baud(hLast) = -1
        Return hLast
    End Function

    Function DAM3000M_InitDevice(ByVal hDevice As Int32, ByVal lBaud As Int32, ByVal lParity As Int32, ByVal lTimeOut As Int32) As Boolean
        If Not gl_port.ContainsKey(hDevice) Or lBaud < 0 Or lBaud > 7 Then Return False
        gl_baud(hDevice) = lBaud
        Return True
    End Function

    Function DAM3000M_ReleaseDevice(ByVal hDevice As Int32) As Boolean
        gl_baud.Remove(hDevice)
        Return gl_port.Remove(hDevice)
    End Function

    Function DAM3000M_GetDeviceInfo(ByVal hDevice As Int32, ByVal lDeviceID As Int32, ByRef Info As DAM3000M_DEVICE_INFO) As Boolean
        If Not Answers(hDevice, lDeviceID) Then Return False
        Info.DeviceType = MODULE_TYPE
        Return True
    End Function

    Function DAM3000M_GetDeviceDI(ByVal hDevice As Int32, ByVal lDeviceID As Int32, ByRef DIPara As DAM3000M_PARA_DI, ByVal lCount As Int32) As Boolean
        If Not Answers(hDevice, lDeviceID) Then Return False
        If lCount > 0 Then DIPara.DI0 = bLatch(0)
        If lCount > 1 Then DIPara.DI1 = bLatch(1)
        If lCount > 2 Then DIPara.DI2 = bLatch(2)
        If lCount > 3 Then DIPara.DI3 = bLatch(3)
        If lCount > 4 Then DIPara.DI4 = bLatch(4)
        If lCount > 5 Then DIPara.DI5 = bLatch(5)
        If lCount > 6 Then DIPara.DI6 = bLatch(6)
        If lCount > 7 Then DIPara.DI7 = bLatch(7)
        Return True
    End Function

    Function DAM3000M_GetDeviceDO(ByVal hDevice As Int32, ByVal lDeviceID As Int32, ByRef DOPara As DAM3000M_PARA_DO) As Boolean
        If Not Answers(hDevice, lDeviceID) Then Return False
        DOPara.DO0 = bLatch(0)
        DOPara.DO1 = bLatch(1)
        DOPara.DO2 = bLatch(2)
        DOPara.DO3 = bLatch(3)
        DOPara.DO4 = bLatch(4)
        DOPara.DO5 = bLatch(5)
        DOPara.DO6 = bLatch(6)
        DOPara.DO7 = bLatch(7)
        Return True
    End Function

    Function DAM3000M_SetDeviceDO(ByVal hDevice As Int32, ByVal lDeviceID As Int32, ByVal DOData() As Byte, ByVal lFirstChannel As Int32, ByVal lLastChannel As Int32) As Boolean
        If Not Answers(hDevice, lDeviceID) Then Return False
        For nIndex As Int32 = lFirstChannel To lLastChannel
            bLatch(nIndex) = DOData(nIndex)
        Next
        Return True
    End Function

    ''' <summary>
    ''' The caller passes element 0 of its array ByRef; channel n's register goes to element n.
    ''' </summary>
    Function DAM3000M_GetEnergyVal(ByVal hDevice As Int32, ByVal lDeviceID As Int32, ByRef lValue As Int32, ByVal lMode As Int32, ByVal lFirstChannel As Int32, ByVal lLastChannel As Int32) As Boolean
        If Not Answers(hDevice, lDeviceID) Or lMode < 0 Or lMode > 1 Or lFirstChannel < 0 Or lLastChannel > 7 Or lFirstChannel > lLastChannel Then Return False
        For nIndex As Int32 = lFirstChannel To lLastChannel
            System.Runtime.CompilerServices.Unsafe.Add(lValue, nIndex) = lEnergy(lMode * 8 + nIndex)
        Next
        Return True
    End Function

End Module
