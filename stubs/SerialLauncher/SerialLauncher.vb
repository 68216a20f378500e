' Stand-in for the part of the host that raises SerialPort.DataReceived: Mono never raises it.
' Runs the program's own entry point (the exe named first on the command line) and, while it runs,
' raises DataReceived from a worker thread, as .NET does, on each open SerialPort held by an open
' form when bytes wait, through Mono's internal SerialPort.OnDataReceived.
Imports System.IO.Ports
Imports System.Linq
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

Public Module SerialLauncher

    <STAThread>
    Sub Main(ByVal args As String())
        Dim entry As MethodInfo = Assembly.LoadFrom(args(0)).EntryPoint
        StartDataReceivedPump()
        entry.Invoke(Nothing, New Object() {args.Skip(1).ToArray()})
    End Sub

    Public Sub StartDataReceivedPump()
        Dim worker As New Thread(AddressOf Pump)
        worker.IsBackground = True
        worker.Start()
    End Sub

    Private Sub Pump()
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        Dim raise As MethodInfo = GetType(SerialPort).GetMethod("OnDataReceived", flags, Nothing, {GetType(SerialDataReceivedEventArgs)}, Nothing)
        Dim newArgs As ConstructorInfo = GetType(SerialDataReceivedEventArgs).GetConstructor(flags, Nothing, {GetType(SerialData)}, Nothing)
        Do
            Thread.Sleep(50)
            For Each port As SerialPort In OpenPorts()
                Try
                    If port.IsOpen AndAlso port.BytesToRead > 0 Then
                        raise.Invoke(port, {newArgs.Invoke({SerialData.Chars})})
                    End If
                Catch ex As Exception
                    Console.Error.WriteLine("DataReceived: " & ex.GetBaseException().Message)
                End Try
            Next
        Loop
    End Sub

    ' The SerialPort fields of the open forms.
    Private Function OpenPorts() As List(Of SerialPort)
        Dim ports As New List(Of SerialPort)
        Dim forms As Form()
        Try
            forms = Application.OpenForms.Cast(Of Form)().ToArray()
        Catch ex As Exception
            Return ports
        End Try
        For Each form As Form In forms
            Dim type As Type = form.GetType()
            While type IsNot GetType(Form)
                For Each field As FieldInfo In type.GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                    Dim port As SerialPort = TryCast(field.GetValue(form), SerialPort)
                    If port IsNot Nothing Then ports.Add(port)
                Next
                type = type.BaseType
            End While
        Next
        Return ports
    End Function

End Module
