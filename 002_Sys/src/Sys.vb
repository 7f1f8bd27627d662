' Reads a serial port, baud-rate code, device address and channel range from the console, then
' opens, initializes and queries a DAM3000M device in that order. It then loops, calling
' DAM3000M_GetEnergyVal with a mode argument of 0 and then 1, and prints the channels as hex every
' 200 ms until a key is pressed or a read fails. The device handle is released on each exit path
' after creation succeeds.
Imports System.Convert
Imports System.Double



Module Sys


    Dim hDevice As Integer

    Dim lDeviceID As Integer
    Dim lCOMID As Integer
    Dim lBaud As Integer
    Dim bRet As Boolean

    Dim nRemainder As Integer
    Dim nChannel As Integer

    Dim nIndex As Integer

    Dim Info As DAM3000M.DAM3000M_DEVICE_INFO

    ''' <summary>
    ''' Bounds 0 to 7, and printing indexes it by channel number, so the chosen channels must fall
    ''' in that range.
    ''' </summary>
    Dim lValue(7) As Integer
    Dim lFirstChannel As Long
    Dim lLastChannel As Long

    Sub Main()

        '---初始化-----------------------------------------------------'
        '设置模块参数
        lDeviceID = 1       '读取模块号
        lCOMID = 1
        lBaud = 3

        '设置串口号
        '1--3--
        Console.WriteLine("请选择串口")
        ' The string input is converted to Integer implicitly, so non-numeric text throws.
        lCOMID = Console.ReadLine()

        '选择波特率
        'BaudRate
        'BR1200bps	0  
        'BR2400bps	1
        'BR4800bps	2
        'BR9600bps	3
        'BR19200bps	4	
        'BR38400bps	5
        'BR57600bps	6
        'BR115200bps	7	
        Console.WriteLine("请选择波特率")
        Console.WriteLine(" 0: 1200 bps")
        Console.WriteLine(" 1: 2400 bps")
        Console.WriteLine(" 2: 4800 bps")
        Console.WriteLine(" 3: 9600 bps")
        Console.WriteLine(" 4: 19200 bps")
        Console.WriteLine(" 5: 38400 bps")
        Console.WriteLine(" 6: 57600 bps")
        Console.WriteLine(" 7: 115200 bps")
        ' This is the menu code, not the rate itself; for example 3 selects 9600 bps.
        lBaud = Console.ReadLine()
        '设置模块地址
        Console.WriteLine("请输入设备地址")
        lDeviceID = Console.ReadLine

        '创建设备
        hDevice = DAM3000M_CreateDevice(lCOMID)
        ' A failed creation leaves no handle to release, so it just exits.
        If (hDevice = -1) Then
            MsgBox("DAM3000M_CreateDevice error")
            Exit Sub
        End If

        '设置待读取通道
        Console.WriteLine("请输入首通道")
        lFirstChannel = Console.ReadLine
        Console.WriteLine("请输入末通道")
        lLastChannel = Console.ReadLine

        '初始化设备，可以修改的参数为：波特率，串口校验，
        'parity  0 -- even 1 -- odd 2 -- NONE 3-- MARK 4 -- SPACE
        '串口超时，最小8ms
        bRet = DAM3000M_InitDevice(hDevice, lBaud, 0, 100)
        If (bRet = False) Then
            Console.WriteLine("初始化设备失败")
            DAM3000M_ReleaseDevice(hDevice)
            Exit Sub
        End If

        '创建模块
        bRet = DAM3000M_GetDeviceInfo(hDevice, lDeviceID, Info)
        If (bRet = False) Then
            MsgBox("创建模块失败")
            DAM3000M_ReleaseDevice(hDevice)
            hDevice = -1
            Exit Sub
        End If

        ' The loop keeps running while no key is pending.
        Do While _kbhit() = 0

            ' Each value lands at its channel index in lValue, which the loops below read.
            bRet = DAM3000M_GetEnergyVal(hDevice, lDeviceID, lValue(0), 0, lFirstChannel, lLastChannel)
            If (bRet = False) Then
                Exit Do
            End If
            Console.WriteLine()
            For nIndex = lFirstChannel To lLastChannel
                Console.Write("ch[" & nIndex & "]=&H" & Hex(lValue(nIndex)) & "  ")
                ' Breaks the line after channels 3 and 7, giving four per row when starting at 0.
                If ((nIndex + 1) Mod 4 = 0) Then
                    Console.WriteLine()
                End If
            Next
            Sleep(200)
            ' Same read with mode 1, printed the same way.
            bRet = DAM3000M_GetEnergyVal(hDevice, lDeviceID, lValue(0), 1, lFirstChannel, lLastChannel)
            If (bRet = False) Then
                Exit Do
            End If
            Console.WriteLine()
            For nIndex = lFirstChannel To lLastChannel
                Console.Write("ch[" & nIndex & "]=&H" & Hex(lValue(nIndex)) & "  ")
                If ((nIndex + 1) Mod 4 = 0) Then
                    Console.WriteLine()
                End If
            Next
            Sleep(200)
        Loop

        DAM3000M_ReleaseDevice(hDevice)

        ' Consumes the key that ended the loop, then waits before closing.
        _getch()

    End Sub

End Module
