Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Xunit

' The forms share one UI and the tests change the working directory, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Runs each test in a new temporary working directory, where setting.ini is read and written.</summary>
Public MustInherit Class WorkingDirectoryTest
    Implements IDisposable

    Private ReadOnly previous As String = Directory.GetCurrentDirectory()
    Private ReadOnly sensors As New List(Of HttpListener)
    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Protected Sub New()
        Directory.CreateDirectory(Folder)
        Directory.SetCurrentDirectory(Folder)
    End Sub

    ''' <summary>A port on 127.0.0.1 that nothing listens on.</summary>
    Protected Shared Function FreePort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    ''' <summary>Starts a stand-in thermometer holding the reading; returns its address.</summary>
    Protected Function StartSensor(ByVal reading As String, ByVal readingFile As String) As String
        File.WriteAllText(readingFile, reading)
        Dim port As Integer = FreePort()
        sensors.Add(SensorStub.Thermometer.Start(port, readingFile))
        Return "127.0.0.1:" & port
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        sensors.ForEach(AddressOf SensorStub.Thermometer.Stop)
        Directory.SetCurrentDirectory(previous)
        Directory.Delete(Folder, True)
    End Sub
End Class
