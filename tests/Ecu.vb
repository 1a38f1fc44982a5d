Imports System.Diagnostics

''' <summary>
''' The ECU link for tests: socat makes a pty pair (the program's end linked as COM7 in the current
''' folder, where Mono opens "COM7"; the ECU's end in a temp folder) and the ECU stand-in
''' (stubs/ecu, Ecu.exe next to the tests) answers on it. tests/run gives the test process and the
''' stand-in the pty shim (LD_PRELOAD). The processes are stopped when the tests end.
''' </summary>
Friend Module Ecu
    Private Socat As Process, StandIn As Process, Tmp As String, Com7 As String, Options As String
    Private ReadOnly Lines As New List(Of String)

    ''' <summary>Starts socat and the stand-in with these options (e.g. "--silent", "--mode=1"), or
    ''' restarts them if they run with others (closing the program's port first and clearing the log).</summary>
    Public Sub Start(ParamArray opts As String())
        Dim o = String.Join(" ", opts)
        If StandIn IsNot Nothing AndAlso Not StandIn.HasExited AndAlso o = Options Then Return
        [Stop]()
        Options = o
        Tmp = IO.Path.Combine(IO.Path.GetTempPath(), "ecu" & Process.GetCurrentProcess().Id)
        IO.Directory.CreateDirectory(Tmp)
        Com7 = IO.Path.Combine(Environment.CurrentDirectory, "COM7")
        Dim ecu = IO.Path.Combine(Tmp, "ECU")
        IO.File.Delete(Com7)
        Socat = Process.Start("socat", $"pty,raw,echo=0,link={Com7} pty,raw,echo=0,link={ecu}")
        Dim t = Date.Now
        Do Until IO.File.Exists(Com7) And IO.File.Exists(ecu)
            If (Date.Now - t).TotalSeconds > 10 Then Throw New Exception("socat made no pty pair")
            Threading.Thread.Sleep(50)
        Loop
        Dim exe = IO.Path.Combine(IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location), "Ecu.exe")
        Dim psi As New ProcessStartInfo("mono", $"""{exe}"" ""{ecu}"" {o}") With {
            .UseShellExecute = False, .RedirectStandardError = True}
        StandIn = Process.Start(psi)
        AddHandler StandIn.ErrorDataReceived, Sub(s, e)
                                                  If e.Data IsNot Nothing Then SyncLock Lines : Lines.Add(e.Data) : End SyncLock
                                              End Sub
        StandIn.BeginErrorReadLine()
        t = Date.Now
        Do Until Log().Contains("ECU stand-in on")
            If (Date.Now - t).TotalSeconds > 20 Then Throw New Exception("ECU stand-in did not start")
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Puts COM7 into SwCom (as Windows would list it), selects it and presses
    ''' tspBtnOpenClose (the port must be closed).</summary>
    Public Sub Open()
        Ui.Run(Sub()
                   If Not Ui.Main.SwCom.Items.Contains("COM7") Then Ui.Main.SwCom.Items.Add("COM7")
                   Ui.Main.SwCom.SelectedItem = "COM7"
                   Ui.Main.tspBtnOpenClose.PerformClick()
               End Sub)
    End Sub

    ''' <summary>Start(opts), Open, then waits for the normal status (CurState 105, NORM text).
    ''' Returns whether it came.</summary>
    Public Function Connect(ParamArray opts As String()) As Boolean
        Start(opts)
        Open()
        Return Ui.WaitFor(Function() norteRen.Uart.CurState = 105 AndAlso
                              Ui.Main.tspLblUart.Text = norteRen.Lng(112), 20)
    End Function

    ''' <summary>Presses tspBtnOpenClose if the port is open (the program's close: CurState 0, OFF).</summary>
    Public Sub Disconnect()
        If Ui.Main Is Nothing Then Return
        Ui.Run(Sub() If Ui.Main.ESP.IsOpen Then Ui.Main.tspBtnOpenClose.PerformClick())
    End Sub

    ''' <summary>The stand-in's stderr so far: a line per frame, e.g.
    ''' "12:00:00.000 PC>ECU (5) 5A 5A 4B B4 05" and "... ECU>PC (41) 5A 53 ..." (replies cut at 64 bytes).</summary>
    Public Function Log() As String
        SyncLock Lines
            Return String.Join(vbLf, Lines)
        End SyncLock
    End Function

    ''' <summary>How many frames the program has sent that start with these hex bytes, e.g. Sent("9A 42").</summary>
    Public Function Sent(hex As String) As Integer
        SyncLock Lines
            Return Lines.Where(Function(l) l.Contains("PC>ECU (") AndAlso l.Substring(l.IndexOf(")") + 2).StartsWith(hex)).Count
        End SyncLock
    End Function

    ''' <summary>Closes the program's port and stops the stand-in and socat.</summary>
    Public Sub [Stop]()
        Disconnect()
        Kill()
        SyncLock Lines : Lines.Clear() : End SyncLock
    End Sub

    Private Sub Kill()
        For Each p In {StandIn, Socat}
            If p IsNot Nothing AndAlso Not p.HasExited Then p.Kill() : p.WaitForExit()
        Next
        StandIn = Nothing : Socat = Nothing
        If Tmp IsNot Nothing AndAlso IO.Directory.Exists(Tmp) Then IO.Directory.Delete(Tmp, True)
        If Com7 IsNot Nothing Then IO.File.Delete(Com7)
    End Sub

    Sub New()
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Kill()
    End Sub
End Module
