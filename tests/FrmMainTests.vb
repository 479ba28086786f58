Imports System.IO
Imports Xunit

Public Class FrmMainTests
    Inherits WorkingDirectoryTest

    <Fact>
    Public Sub LoggingAppendsEachReadingToTheDaysCsvFile()
        Dim reading As String = Path.Combine(Folder, "reading.txt")
        Dim logs As String = Directory.CreateDirectory(Path.Combine(Folder, "logs")).FullName
        Using window As New FrmMain
            ' Logging is called here directly, so the timer must not log as well.
            window.timerLoggingSpan.Enabled = False
            window.txtUrl.Text = StartSensor("23.5", reading)
            window.txtLogFolder.Text = logs
            window.chkLoggingFlg.Checked = True

            window.Logging()
            Assert.Equal("23.5", window.lblTemp.Text)
            File.WriteAllText(reading, "19.0")
            window.Logging()

            Dim lines As String() = File.ReadAllLines(Assert.Single(Directory.GetFiles(logs, "*.csv")))
            Assert.Equal(2, lines.Length)
            Assert.EndsWith(",23.5", lines(0))
            Assert.EndsWith(",19.0", lines(1))

            ' A log folder that does not exist skips the reading and shows the failure.
            window.txtLogFolder.Text = Path.Combine(Folder, "missing")
            window.Logging()
            Assert.Equal("異常", window.lblStatus.Text)

            ' With no log folder chosen, the file goes to the working directory.
            window.txtLogFolder.Text = ""
            window.Logging()
            Assert.Single(Directory.GetFiles(Folder, "*.csv"))
        End Using
    End Sub

    <Fact>
    Public Sub FailedReadShowsNgAndLogsNothing()
        Using window As New FrmMain
            window.timerLoggingSpan.Enabled = False
            window.txtUrl.Text = "127.0.0.1:" & FreePort()
            window.txtLogFolder.Text = Folder
            window.chkLoggingFlg.Checked = True

            Assert.Equal(-999, window.GetTemp())
            Assert.Equal("NG", window.lblTemp.Text)
            Assert.Equal("異常", window.lblStatus.Text)
            window.Logging()
            Assert.Empty(Directory.GetFiles(Folder, "*.csv"))

            ' A device that shows dashes in place of a number fails the same way.
            window.txtUrl.Text = StartSensor("--.-", Path.Combine(Folder, "reading.txt"))
            Assert.Equal(-999, window.GetTemp())
            Assert.Equal("NG", window.lblTemp.Text)
            window.Logging()
            Assert.Empty(Directory.GetFiles(Folder, "*.csv"))
        End Using
    End Sub
End Class
