Imports NUnit.Framework.Api
Imports NUnit.Framework.Interfaces
Imports NUnit.Framework.Internal

''' <summary>
''' Chạy mọi test trong assembly trên một luồng và in kết quả; mã thoát 1 khi có test hỏng.
''' </summary>
Public Class ChayKiemThu
    Implements ITestListener
    ' NUnit chuyển hướng Console trong lúc chạy test, nên kết quả ghi ra luồng gốc.
    Private Shared mConsole As TextWriter = Console.Out

    ''' <param name="args">Nếu có: chỉ chạy các test có tên khớp biểu thức này.</param>
    Public Shared Function Main(ByVal args() As String) As Integer
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf LoiTrongMono
        Dim runner As New NUnitTestAssemblyRunner(New DefaultTestAssemblyBuilder())
        Dim settings As New Dictionary(Of String, Object)
        settings("NumberOfTestWorkers") = 0
        runner.Load(GetType(ChayKiemThu).Assembly, settings)
        Dim ketQua As ITestResult = runner.Run(New ChayKiemThu(), If(args.Length = 0, TestFilter.Empty, TestFilter.FromXml("<filter><test re='1'>" & Security.SecurityElement.Escape(args(0)) & "</test></filter>")))
        Console.WriteLine(ketQua.PassCount & " passed, " & ketQua.FailCount & " failed")
        Console.Out.Flush()
        ' Kết thúc ngay: các form chạy trên nhiều luồng có thể làm libgdiplus hỏng khi Mono dọn dẹp lúc thoát.
        _exit(If(ketQua.FailCount = 0 AndAlso ketQua.PassCount > 0, 0, 1))
        Return 1
    End Function

    ''' <summary>
    ''' Lỗi không bắt được trong trình điều khiển X11 của Mono (hai luồng giao diện cùng xử lý một cửa sổ)
    ''' là lỗi của runtime, không của chương trình: thoát với mã 2 để tests/run.sh chạy lại.
    ''' </summary>
    Private Shared Sub LoiTrongMono(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
        If e.ExceptionObject.ToString().Contains("System.Windows.Forms.XplatUIX11.") Then
            mConsole.WriteLine("Mono's X11 driver failed: " & e.ExceptionObject.ToString())
            mConsole.Flush()
            _exit(2)
        End If
    End Sub

    <Runtime.InteropServices.DllImport("libc")>
    Private Shared Sub _exit(ByVal iMaThoat As Integer)
    End Sub

    Public Sub TestStarted(ByVal test As ITest) Implements ITestListener.TestStarted
    End Sub

    Public Sub TestFinished(ByVal result As ITestResult) Implements ITestListener.TestFinished
        If result.Test.IsSuite Then Return
        mConsole.Write(result.Output)
        mConsole.WriteLine(result.ResultState.Status.ToString() & ": " & result.FullName)
        If result.FailCount > 0 Then mConsole.WriteLine(result.Message & vbLf & result.StackTrace)
    End Sub

    Public Sub TestOutput(ByVal output As TestOutput) Implements ITestListener.TestOutput
        mConsole.Write(output.Text)
    End Sub

    Public Sub SendMessage(ByVal message As TestMessage) Implements ITestListener.SendMessage
    End Sub
End Class
