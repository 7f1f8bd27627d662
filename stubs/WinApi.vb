''' <summary>
''' Stand-in for the Windows C runtime's _kbhit and _getch and for kernel32's Sleep, which can't be
''' had here; System.Console and System.Threading do their work.
''' </summary>
Module WinApi

    ''' <summary>Non-zero when a key is waiting; does not wait.</summary>
    Function _kbhit() As Int32
        Return If(Console.KeyAvailable, 1, 0)
    End Function

    ''' <summary>Waits for one key and returns it, without echo.</summary>
    Function _getch() As Int32
        Return AscW(Console.ReadKey(True).KeyChar)
    End Function

    Sub Sleep(ByVal dwMilliseconds As Int32)
        Threading.Thread.Sleep(dwMilliseconds)
    End Sub

End Module
