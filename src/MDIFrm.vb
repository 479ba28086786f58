''' <summary>
''' Hosts FrmMain windows as MDI children and saves or reopens their layout and settings as a
''' plain-text project file. The file holds the main window's height and width, then eight lines per
''' child. After each save or load, SaveSetting writes the project path into setting.ini, and the
''' Load handler reopens that path at the next start. SaveFlag is set when a window is added or a
''' project is loaded and cleared after a save; the read menu asks before discarding while it is
''' set. The refresh menu calls GetTemp on every child and reports each one that returns -999.0.
''' </summary>
Public Class MDIFrm

    '保存すべきデータがあればTrue
    Private SaveFlag As Boolean = False

    Private Sub MDIFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fileName As String
        Dim textReader As IO.TextReader

        ' setting.ini is a relative path, so it is looked up in the current working directory;
        ' without it the form starts with no child windows.
        If Not My.Computer.FileSystem.FileExists("setting.ini") Then
            Exit Sub
        End If

        textReader = My.Computer.FileSystem.OpenTextFileReader("setting.ini", System.Text.Encoding.Default)

        ' Only the first line is read; SaveSetting writes the last project path there and nothing
        ' else.
        fileName = textReader.ReadLine()
        Try
            LoadProject(fileName)
        Finally
            textReader.Close()
        End Try
    End Sub

    '保存
    Private Sub 保存SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存SToolStripMenuItem.Click
        Dim SaveFileDialog As New SaveFileDialog
        Dim i As Integer

        SaveFileDialog.Filter = "プロジェクトファイル(*.prj)|*.prj||"

        If SaveFileDialog.ShowDialog = DialogResult.OK Then
            Dim textWriter As IO.TextWriter

            ' False overwrites any existing file instead of appending to it.
            textWriter = My.Computer.FileSystem.OpenTextFileWriter(SaveFileDialog.FileName, False)

            ' Height comes before Width because LoadProject reads the first two lines in that
            ' order.
            textWriter.WriteLine(Me.Height)
            textWriter.WriteLine(Me.Width)

            ' The eight lines per child must keep this order, since LoadProject reads them back by
            ' position. The casts assume every MDI child is a FrmMain.
            For i = 0 To Me.MdiChildren.Length - 1
                textWriter.WriteLine(CType(Me.MdiChildren(i), FrmMain).txtUrl.Text)
                textWriter.WriteLine(CType(Me.MdiChildren(i), FrmMain).txtLogFolder.Text)
                textWriter.WriteLine(CType(Me.MdiChildren(i), FrmMain).Top)
                textWriter.WriteLine(CType(Me.MdiChildren(i), FrmMain).Left)
                textWriter.WriteLine(CType(Me.MdiChildren(i), FrmMain).Height)
                textWriter.WriteLine(CType(Me.MdiChildren(i), FrmMain).Width)
                textWriter.WriteLine(CType(Me.MdiChildren(i), FrmMain).txtTimeSpan.Text)
                If CType(Me.MdiChildren(i), FrmMain).chkLoggingFlg.Checked = True Then
                    textWriter.WriteLine(1)
                Else
                    textWriter.WriteLine(0)
                End If
            Next
            textWriter.Close()

            ' Recording the path lets the next start reopen this project.
            SaveSetting(SaveFileDialog.FileName)
            SaveFlag = False
        End If
    End Sub

    '読み込み
    Private Sub 読み込みOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 読み込みOToolStripMenuItem.Click
        Dim OpenFileDialog As New OpenFileDialog

        If SaveFlag = True Then
            ' Button2 is the default, so pressing Enter keeps the current windows.
            If MessageBox.Show("現在の設定を破棄して読み込みますか?", "確認", _
                                    MessageBoxButtons.OKCancel, MessageBoxIcon.Information, _
                                    MessageBoxDefaultButton.Button2) = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        OpenFileDialog.Filter = "プロジェクトファイル(*.prj)|*.prj||"

        If OpenFileDialog.ShowDialog = DialogResult.OK Then
            LoadProject(OpenFileDialog.FileName)
            SaveSetting(OpenFileDialog.FileName)
        End If
    End Sub

  
    Private Sub LoadProject(ByVal fileName As String)
        Dim MdiForm() As FrmMain
        Dim i As Integer
        Dim Url As String
        Dim Top, Left As Integer
        Dim textReader As IO.TextReader

        ' Closes the active child until none are left, so loaded windows replace the current ones
        ' rather than adding to them.
        Do While (Me.MdiChildren.Length > 0)
            Me.ActiveMdiChild.Close()
        Loop

        Try
            ' If the file cannot be opened, the method returns with every window already closed
            ' and the main window size unchanged.
            textReader = My.Computer.FileSystem.OpenTextFileReader(fileName, System.Text.Encoding.Default)
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            SaveFlag = True

            ' A non-numeric line makes the conversion throw; Finally still closes the reader and
            ' the exception passes to the caller.
            Me.Height = CType(textReader.ReadLine, Integer)
            Me.Width = CType(textReader.ReadLine, Integer)

            i = 0
            ' Each window takes eight lines: address, log folder, top, left, height, width, interval,
            ' logging flag. Only the end of the file ends the loop.
            Do
                Url = textReader.ReadLine
                If Url Is Nothing Then
                    Exit Do
                End If
                ' The array grows by one per window, e.g. the third window (i = 2) makes it three
                ' long.
                ReDim Preserve MdiForm(i)
                MdiForm(i) = New FrmMain
                MdiForm(i).MdiParent = Me
                MdiForm(i).txtUrl.Text = Url
                MdiForm(i).txtLogFolder.Text = textReader.ReadLine
                ' Top and Left are held and applied only after Show, so the position the child
                ' receives when first shown does not replace the saved one.
                Top = textReader.ReadLine()
                Left = textReader.ReadLine()
                MdiForm(i).Height = textReader.ReadLine()
                MdiForm(i).Width = textReader.ReadLine()
                MdiForm(i).txtTimeSpan.Text = textReader.ReadLine()
                ' Any value other than 1 leaves logging unchecked, matching the 1/0 written on
                ' save.
                If CType(textReader.ReadLine(), Integer) = 1 Then
                    MdiForm(i).chkLoggingFlg.Checked = True
                Else
                    MdiForm(i).chkLoggingFlg.Checked = False
                End If
                MdiForm(i).Show()
                MdiForm(i).Top = Top
                MdiForm(i).Left = Left
                i = i + 1
            Loop
        Finally
            textReader.Close()
        End Try
    End Sub

    Private Sub SaveSetting(ByVal fileName As String)
        Dim textWriter As IO.TextWriter

        ' Overwrites setting.ini so that it holds just the one path.
        textWriter = My.Computer.FileSystem.OpenTextFileWriter("setting.ini", False)

        textWriter.WriteLine(fileName)

        textWriter.Close()
    End Sub

    '左右に並べて表示
    Private Sub 左右に並べて表示HToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 左右に並べて表示HToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    '上下に並べて表示
    Private Sub 上下に並べて表示TToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上下に並べて表示TToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    'アイコン整列
    Private Sub アイコン整列aToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles アイコン整列aToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    '更新
    Private Sub 更新UToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 更新UToolStripMenuItem.Click
        Dim i As Integer
        Dim Temp As Single
        Dim ErrMsg As String

        更新UToolStripMenuItem.Enabled = False

        ' The menu item is disabled for the length of this loop so it cannot be started again
        ' while the children are queried one after another.
        For i = 0 To Me.MdiChildren.Length - 1
            Temp = CType(Me.MdiChildren(i), FrmMain).GetTemp()
            If Temp = -999.0 Then
                ErrMsg = "http://" & CType(Me.MdiChildren(i), FrmMain).txtUrl.Text & "/から温度情報を取得できませんでした。" & vbCrLf & _
                            "URLの値、もしくは装置の接続を確認してください。"
                MsgBox(ErrMsg, MsgBoxStyle.Information)
            End If
        Next

        更新UToolStripMenuItem.Enabled = True

    End Sub

    '追加
    Private Sub 追加OToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 追加OToolStripMenuItem.Click
        ' New windows start with empty settings, and adding one counts as an unsaved change.
        Dim NewMdiForm As New FrmMain
        NewMdiForm.MdiParent = Me
        NewMdiForm.Show()

        SaveFlag = True
    End Sub

    '終了
    Private Sub 終了ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem.Click

        ' Button2 is the default, so pressing Enter cancels; the confirmation does not check
        ' SaveFlag.
        If MessageBox.Show("終了してよろしいですか？", "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = DialogResult.OK Then
            Application.Exit()
        End If
    End Sub
End Class
