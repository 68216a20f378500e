Imports System.Collections.Concurrent
Imports System.Runtime.ExceptionServices
Imports System.Text
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms for the tests: all on one thread (VB's default instances belong to a
''' thread), in the folder of its files, with a pty named COM5 whose far end is this test.
''' </summary>
Friend Module Program

    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private FarEnd As Process
    Private ReadOnly Received As New StringBuilder
    Friend ReadOnly Spoken As New StringWriter
    Friend ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
    Friend ReadOnly ConfigFile As String = Path.Combine(Application.StartupPath, "CONFIG_RTC2.TXT")

    Sub New()
        Dim ui As New Thread(Sub()
                                 For Each item As Action In Work.GetConsumingEnumerable()
                                     item()
                                 Next
                             End Sub)
        ui.IsBackground = True
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        Console.SetOut(Spoken)
        Global.SerialLauncher.SerialLauncher.StartDataReceivedPump()
    End Sub

    ''' <summary>Runs a test's body on the forms' thread and ends the program after it.</summary>
    Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            Work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             Quit()
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Function RTC() As Global.VALSAVAN.RTC
        Return Global.VALSAVAN.My.MyProject.Forms.RTC
    End Function

    Function Settings() As Global.VALSAVAN.Settings
        Return Global.VALSAVAN.My.MyProject.Forms.Settings
    End Function

    ''' <summary>Starts the program as its start does, with the given CONFIG_RTC2.TXT or none.</summary>
    Sub Start(Optional ByVal config As String = Nothing)
        Environment.CurrentDirectory = Folder
        File.Delete(ConfigFile)
        If config IsNot Nothing Then File.WriteAllText(ConfigFile, config)
        OpenFarEnd("COM5")
        Global.VALSAVAN.Module1.PrgStart = ""
        RTC().Show()
        Pump(300)
    End Sub

    ''' <summary>Closes the main window, as a user does, and drops the forms.</summary>
    Sub Quit()
        Dim main As Global.VALSAVAN.RTC = Global.VALSAVAN.My.MyProject.Forms.m_RTC
        If main IsNot Nothing AndAlso Not main.IsDisposed Then main.Close()
        Global.VALSAVAN.My.MyProject.Forms.Settings = Nothing
        Global.VALSAVAN.My.MyProject.Forms.RTC = Nothing
        If FarEnd IsNot Nothing AndAlso Not FarEnd.HasExited Then FarEnd.Kill()
        Pump(100)
    End Sub

    ''' <summary>Links a pty named name in the folder to socat's standard input and output.</summary>
    Sub OpenFarEnd(ByVal name As String)
        File.Delete(Path.Combine(Folder, name))
        FarEnd = Process.Start(New ProcessStartInfo("socat", "pty,link=" & name & ",rawer,echo=0 STDIO") With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        SyncLock Received
            Received.Clear()
        End SyncLock
        Dim reader As New Thread(Sub()
                                     Dim output As StreamReader = FarEnd.StandardOutput
                                     Dim c As Integer = output.Read()
                                     While c >= 0
                                         SyncLock Received
                                             Received.Append(ChrW(c))
                                         End SyncLock
                                         c = output.Read()
                                     End While
                                 End Sub)
        reader.IsBackground = True
        reader.Start()
        WaitUntil(Function() File.Exists(Path.Combine(Folder, name)))
    End Sub

    ''' <summary>What the far end of the port has received so far.</summary>
    Function Sent() As String
        SyncLock Received
            Return Received.ToString()
        End SyncLock
    End Function

    ''' <summary>Sends text from the far end of the port, as the controller replies.</summary>
    Sub Reply(ByVal text As String)
        FarEnd.StandardInput.Write(text)
        FarEnd.StandardInput.Flush()
    End Sub

    ''' <summary>Raises a control's Click, as a user's click does.</summary>
    Sub RaiseClick(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(control, {EventArgs.Empty})
    End Sub

    Function ConfigLines() As String()
        Return File.ReadAllLines(ConfigFile)
    End Function

    Sub Pump(ByVal milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        While Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Pumps the forms' messages until the condition holds, five seconds at most.</summary>
    Function WaitUntil(ByVal condition As Func(Of Boolean)) As Boolean
        Dim until As Date = Now.AddSeconds(5)
        While Not condition()
            If Now > until Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Return True
    End Function

End Module
