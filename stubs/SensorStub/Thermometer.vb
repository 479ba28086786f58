' Stand-in for the networked thermometer that each sensor window (FrmMain) reads. It serves the
' device's page at http://127.0.0.1:PORT/ with the reading that FILE holds, read again on every
' request, so changing the file changes the reading.
Imports System.Net
Imports System.Text
Imports System.Threading

Public Module Thermometer

    ' SensorStub.exe PORT FILE: serves until the process is stopped.
    Public Sub Main(ByVal args() As String)
        Start(CInt(args(0)), args(1))
        Console.WriteLine("http://127.0.0.1:" & args(0) & "/ serves the reading in " & args(1))
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Public Function Start(ByVal port As Integer, ByVal file As String) As HttpListener
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim worker As New Thread(Sub() Serve(listener, file))
        worker.IsBackground = True
        worker.Start()
        Return listener
    End Function

    Public Sub [Stop](ByVal listener As HttpListener)
        listener.Close()
    End Sub

    Private Sub Serve(ByVal listener As HttpListener, ByVal file As String)
        Try
            Do
                Dim context As HttpListenerContext = listener.GetContext()
                Dim page As Byte() = Encoding.UTF8.GetBytes("<html><body><p><b>温度:" & IO.File.ReadAllText(file).Trim() & "℃</b><br></p></body></html>")
                context.Response.ContentType = "text/html; charset=utf-8"
                context.Response.OutputStream.Write(page, 0, page.Length)
                context.Response.Close()
            Loop
        Catch ex As Exception When TypeOf ex Is HttpListenerException OrElse TypeOf ex Is ObjectDisposedException
            ' Stop closed the listener.
        End Try
    End Sub
End Module
