Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's own start (My.MyApplication.Main) on one STA thread, as the program does;
''' My.Forms keeps one FrmMain per thread, so every test step runs there through Ui.Run.
''' </summary>
Friend Module Ui
    Private UiThread As Thread
    Public Main As norteRen.FrmMain
    Public StartError As Exception

    Private Sub Start()
        If UiThread IsNot Nothing Then Return
        UiThread = New Thread(Sub()
                                Try
                                    norteRen.My.MyApplication.Main(New String() {})
                                Catch ex As Exception
                                    StartError = ex
                                End Try
                            End Sub)
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.IsBackground = True
        UiThread.Start()
        Dim t = Date.Now
        Do While Date.Now - t < TimeSpan.FromSeconds(60) AndAlso StartError Is Nothing
            Dim f = Application.OpenForms("FrmMain")
            If f IsNot Nothing AndAlso f.IsHandleCreated Then
                Main = f
                If Run(Function() norteRen.FrmMain_Load_Over AndAlso Main.Visible) Then Return
            End If
            Thread.Sleep(100)
        Loop
        Throw New Exception("FrmMain did not start", StartError)
    End Sub

    ''' <summary>Runs f on the program's thread and returns its result.</summary>
    Public Function Run(Of T)(f As Func(Of T)) As T
        If Main Is Nothing Then Start()
        Return Main.Invoke(f)
    End Function

    Public Sub Run(a As Action)
        If Main Is Nothing Then Start()
        Main.Invoke(a)
    End Sub

    ''' <summary>Starts a step that may open a modal box; the result tells when the step has ended.</summary>
    Public Function Later(a As Action) As Func(Of Boolean)
        Dim ended = False
        Run(Sub() Main.BeginInvoke(Sub()
                                       a()
                                       ended = True
                                   End Sub))
        Return Function() ended
    End Function

    ''' <summary>Waits, with the program's timers running, until cond holds on its thread.</summary>
    Public Function WaitFor(cond As Func(Of Boolean), Optional seconds As Integer = 20) As Boolean
        Dim t = Date.Now
        Do
            If Run(cond) Then Return True
            Thread.Sleep(50)
        Loop While Date.Now - t < TimeSpan.FromSeconds(seconds)
        Return False
    End Function
End Module
