Imports System.IO
Imports Xunit

''' <summary>
''' Inherits a fresh temporary working directory per test, so the relative paths "two.prj",
''' "three.prj" and "setting.ini" are created inside Folder, and setting.ini holds the project
''' file's full path.
''' </summary>
Public Class MDIFrmTests
    Inherits WorkingDirectoryTest

    <Fact>
    Public Sub StartUpRestoresTheProjectNamedInSettingIni()
        ' Window height and width, then eight lines a sensor window, as the Save menu item writes them.
        File.WriteAllLines("two.prj", {"600", "800",
            "127.0.0.1:9", Path.Combine(Folder, "a"), "0", "0", "122", "381", "5", "1",
            "localhost:9", Path.Combine(Folder, "b"), "10", "20", "122", "381", "30", "0"})
        File.WriteAllText("setting.ini", Path.Combine(Folder, "two.prj"))

        Using main As New MDIFrm
            main.Show()
            Dim windows = main.MdiChildren.Cast(Of FrmMain)().OrderBy(Function(w) w.txtUrl.Text).ToArray()

            Assert.Equal(2, windows.Length)
            ' Within each eight-line block, line one is the address, line two the log folder and
            ' line seven the interval, so "5" and "30" land in txtTimeSpan.
            Assert.Equal({"127.0.0.1:9", Path.Combine(Folder, "a"), "5"}, {windows(0).txtUrl.Text, windows(0).txtLogFolder.Text, windows(0).txtTimeSpan.Text})
            ' A last line of "1" checks the logging box and "0" leaves it clear.
            Assert.True(windows(0).chkLoggingFlg.Checked)
            Assert.Equal({"localhost:9", Path.Combine(Folder, "b"), "30"}, {windows(1).txtUrl.Text, windows(1).txtLogFolder.Text, windows(1).txtTimeSpan.Text})
            Assert.False(windows(1).chkLoggingFlg.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub ProjectLoadKeepsAWindowWithNoAddressOrIntervalAndThoseAfterIt()
        ' The middle block has an empty address and an empty interval; the assertions show it is
        ' still loaded and the block after it is not dropped.
        File.WriteAllLines("three.prj", {"600", "800",
            "127.0.0.1:9", Folder, "0", "0", "122", "381", "5", "0",
            "", Folder, "10", "20", "122", "381", "", "0",
            "localhost:9", Folder, "20", "40", "122", "381", "7", "0"})
        File.WriteAllText("setting.ini", Path.Combine(Folder, "three.prj"))

        Using main As New MDIFrm
            main.Show()
            Dim windows = main.MdiChildren.Cast(Of FrmMain)().ToArray()

            Assert.Equal(3, windows.Length)
            Assert.Contains(windows, Function(w) w.txtUrl.Text = "localhost:9")
            ' Assert.Single also proves exactly one window came back with an empty address.
            Assert.Equal("", Assert.Single(windows, Function(w) w.txtUrl.Text = "").txtTimeSpan.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AddMenuOpensOneMoreSensorWindow()
        Using main As New MDIFrm
            main.Show()
            ' Each click opens one FrmMain child.
            main.追加OToolStripMenuItem.PerformClick()

            Assert.IsType(Of FrmMain)(Assert.Single(main.MdiChildren))
        End Using
    End Sub

    <Fact>
    Public Sub TileVerticalPutsSensorWindowsSideBySide()
        Using main As New MDIFrm
            main.Show()
            main.追加OToolStripMenuItem.PerformClick()
            main.追加OToolStripMenuItem.PerformClick()
            main.左右に並べて表示HToolStripMenuItem.PerformClick()

            Dim windows = main.MdiChildren
            ' Side by side means equal Top and different Left.
            Assert.Equal(windows(0).Top, windows(1).Top)
            Assert.NotEqual(windows(0).Left, windows(1).Left)
        End Using
    End Sub

    <Fact>
    Public Sub RefreshMenuShowsEachWindowItsOwnReading()
        Using main As New MDIFrm
            main.Show()
            main.追加OToolStripMenuItem.PerformClick()
            main.追加OToolStripMenuItem.PerformClick()
            Dim windows = main.MdiChildren.Cast(Of FrmMain)().ToArray()
            windows(0).txtUrl.Text = StartSensor("21.0", Path.Combine(Folder, "first.txt"))
            windows(1).txtUrl.Text = StartSensor("-3.5", Path.Combine(Folder, "second.txt"))

            main.更新UToolStripMenuItem.PerformClick()

            ' The negative reading "-3.5" shows that a minus sign survives from the page to the
            ' label.
            Assert.Equal({"21.0", "-3.5"}, windows.Select(Function(w) w.lblTemp.Text))
        End Using
    End Sub
End Class
