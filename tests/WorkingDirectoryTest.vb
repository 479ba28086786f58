Imports System.IO
Imports Xunit

' The forms share one UI and the tests change the working directory, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Runs each test in a new temporary working directory, where setting.ini is read and written.</summary>
Public MustInherit Class WorkingDirectoryTest
    Implements IDisposable

    Private ReadOnly previous As String = Directory.GetCurrentDirectory()
    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Protected Sub New()
        Directory.CreateDirectory(Folder)
        Directory.SetCurrentDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.SetCurrentDirectory(previous)
        Directory.Delete(Folder, True)
    End Sub
End Class
