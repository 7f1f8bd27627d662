Imports System.IO

''' <summary>
''' 002_Sys: its Sys.exe run as a user runs it, in a tmux terminal, with typed answers and keys.
''' </summary>
Public Class ConsoleTests

    Private Shared ReadOnly strExe As String = FindExe()

    Private Shared Function FindExe() As String
        ' This project's output is tests/bin/<configuration>/net48.
        Dim dirOut As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c))
        ' Four Parents climb from tests/bin/<configuration>/net48 to the folder holding tests, and
        ' the program is then sought under 002_Sys/src/bin for the same configuration.
        Return Path.Combine(dirOut.Parent.Parent.Parent.Parent.FullName, "002_Sys", "src", "bin", dirOut.Parent.Name, "net48", "Sys.exe")
    End Function

    Private Function Tmux(ParamArray strArgs() As String) As String
        ' Each call uses a tmux server on its own socket name and wraps every argument in double
        ' quotes, so one with spaces stays whole.
        Dim info As New ProcessStartInfo("tmux", "-u -L systests " & String.Join(" ", strArgs.Select(Function(a) """" & a & """"))) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
        Using p = Process.Start(info)
            Dim strOut = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return strOut
        End Using
    End Function

    Private Sub WaitFor(ByVal strSession As String, ByVal strText As String)
        Dim dtEnd = Now.AddSeconds(20)
        ' Polls the pane every 100 ms; after 20 seconds the assertion fails, showing the text
        ' sought and the pane as it stands.
        Do Until Tmux("capture-pane", "-p", "-t", strSession).Contains(strText)
            Assert.True(Now < dtEnd, "not seen: " & strText & vbLf & Tmux("capture-pane", "-p", "-t", strSession))
            Threading.Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>Starts the program and answers its prompts for port, baud code, address and channels.</summary>
    Private Function Start(ByVal strEnergy As String, ParamArray strAnswers() As String) As String
        ' The unique session name keeps tests apart; the echo marks the program's exit, and the
        ' sleep keeps the pane open so its last lines can still be captured.
        Dim strSession = "sys" & Guid.NewGuid().ToString("N")
        Tmux("new-session", "-d", "-s", strSession, "-x", "200", "-y", "50",
             "env LANG=C.UTF-8 DAM3000M_ENERGY=" & strEnergy & " mono '" & strExe & "'; echo 程序结束; sleep 60")
        Dim strPrompts() = {"请选择串口", "115200 bps", "请输入设备地址", "请输入首通道", "请输入末通道"}
        ' Answers pair with prompts by position, so at most five may be passed, and each is typed
        ' only once its prompt shows.
        For nIndex = 0 To strAnswers.GetUpperBound(0)
            WaitFor(strSession, strPrompts(nIndex))
            Tmux("send-keys", "-t", strSession, strAnswers(nIndex), "Enter")
        Next
        Return strSession
    End Function

    <Fact>
    Public Sub PrintsBothModesByChannelUntilAKey()
        Dim strSession = Start("100,200,300,400,500,600,700,800,11,12,13,14,15,16,17,4096", "1", "3", "1", "2", "7")
        Try
            ' Port 1, baud code 3, address 1 and channels 2 to 7: mode 0 channel 2 reads the third
            ' value, 300, shown as &H12C, and mode 1 channel 7 reads the sixteenth, 4096, shown as
            ' &H1000.
            WaitFor(strSession, "ch[2]=&H12C  ch[3]=&H190" & vbLf & "ch[4]=&H1F4  ch[5]=&H258  ch[6]=&H2BC  ch[7]=&H320")
            WaitFor(strSession, "ch[2]=&HD  ch[3]=&HE" & vbLf & "ch[4]=&HF  ch[5]=&H10  ch[6]=&H11  ch[7]=&H1000")
            Tmux("send-keys", "-t", strSession, "q")
            WaitFor(strSession, "程序结束")
        Finally
            Tmux("kill-session", "-t", strSession)
        End Try
    End Sub

    <Fact>
    Public Sub BaudCodeOutsideTheListFailsInit()
        ' Baud code 9 lies outside 0..7, so DAM3000M_InitDevice returns False.
        Dim strSession = Start("", "1", "9", "1", "0", "7")
        Try
            WaitFor(strSession, "初始化设备失败" & vbLf & "程序结束")
        Finally
            Tmux("kill-session", "-t", strSession)
        End Try
    End Sub

End Class
