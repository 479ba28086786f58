' Polls a web page at the host and port typed into the form, pulls a temperature reading out of
' its HTML, shows it, and appends it with a timestamp to a CSV file for each day. A repeating
' timer drives the cycle: each tick checks a scheduled time and calls Logging, which calls
' GetTemp, which calls GetHTTPdata. The interval field, set from the time-span box, spaces the
' logged readings. GetTemp returns -999 to Logging when no reading was obtained. The status label
' changes at each stage.
Imports System.IO
Imports System.Net
Imports System.Text


Public Class FrmMain

    ''' <summary>
    ''' Seconds between logged readings; only the time-span box's TextChanged sets it, and then
    ''' never below one.
    ''' </summary>
    Private interval As Integer


    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub txtTimeSpan_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTimeSpan.KeyPress

        ' Only digits and control keys such as Backspace reach the box; pasted text is not
        ' filtered here, which is why TextChanged still parses the text.
        If (e.KeyChar < "0" OrElse "9" < e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtUrl_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUrl.TextChanged
        ' The window caption follows the address, so windows for different sensors can be told
        ' apart.
        Me.Text = txtUrl.Text
    End Sub

    Private Sub txtTimeSpan_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTimeSpan.TextChanged
        ' An empty box, or one that holds no Integer, keeps the last interval, and zero is raised to
        ' one second.
        Dim timeSpan As Integer
        If Integer.TryParse(txtTimeSpan.Text, timeSpan) Then
            If timeSpan >= 1 Then
                interval = timeSpan
            Else
                interval = 1
            End If
        End If
    End Sub

    Private Sub timerLoggingSpan_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerLoggingSpan.Tick
        ' The Static value is set once, on the first tick, so the first tick logs at once.
        Static NextTime As DateTime = DateTime.Now
        ' Turning the timer off while logging stops a tick from running again inside GetTemp's
        ' Application.DoEvents call.
        timerLoggingSpan.Enabled = False
        If DateTime.Now >= NextTime Then
            Logging()
            ' Advancing from the scheduled time rather than from now keeps readings on a fixed
            ' grid: with interval 10 and NextTime 12:00:00, a tick at 12:00:03 logs and sets
            ' NextTime to 12:00:10.
            NextTime = NextTime.AddSeconds(interval)
        End If
        timerLoggingSpan.Enabled = True
    End Sub

    Public Sub Logging()

        If chkLoggingFlg.Checked Then

            Dim temp As Single = GetTemp()
            ' -999 is GetTemp's failure value, and nothing is written then.
            If temp <> -999 Then

                Dim date1 As Date = DateTime.Now
                Dim YMD As String = date1.ToShortDateString()
                ' Slashes cannot be in a file name, so a short date written with slashes gets
                ' hyphens instead.
                YMD = YMD.Replace("/", "-")

                Dim WriteStream As TextWriter
                ' The address becomes part of the file name, so "host:80/a" becomes "host_80_a", as
                ' does any other character a file name cannot hold, giving one file per day per sensor.
                Dim url As String = txtUrl.Text.Replace(":", "_")
                url = url.Replace("/", "_")
                For Each c As Char In Path.GetInvalidFileNameChars()
                    url = url.Replace(c, "_"c)
                Next

                ' With no log folder chosen, the file goes to the working directory.
                Try
                    ' True appends, so each reading adds one line to the day's file, written as
                    ' ASCII.
                    WriteStream = My.Computer.FileSystem.OpenTextFileWriter(Path.Combine(txtLogFolder.Text, YMD & " " & url & ".csv"), True, System.Text.Encoding.ASCII)
                Catch ex As System.IO.IOException
                    ' A missing folder, or a file that another program holds open, skips this
                    ' reading, and the status shows it.
                    lblStatus.Text = "異常"
                    lblStatus.ForeColor = Color.Red
                    Exit Sub
                End Try
                ' Each row holds the local timestamp and the temperature to one decimal place, so
                ' 23.46 is written as "23.5".
                WriteStream.WriteLine(date1.ToString & "," & temp.ToString("0.0"))

                WriteStream.Close()

            End If

        End If

    End Sub

    Private Sub btnFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFolder.Click

        Dim folderDlg As New System.Windows.Forms.FolderBrowserDialog
        With folderDlg
            ' 説明文
            .Description = "フォルダを指定してください。"
            ' ルートフォルダを指定する
            ' デフォルトでDesktop
            .RootFolder = Environment.SpecialFolder.Desktop
            ' [新しいフォルダ]ボタンを表示する(デフォルトでTrue)
            .ShowNewFolderButton = True
        End With
        ' ダイアログを表示する
        If folderDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' The chosen path becomes the folder that Logging combines with each file name.
            txtLogFolder.Text = folderDlg.SelectedPath
        End If

    End Sub

    Public Function GetTemp() As Single

        lblStatus.Text = "取得中"
        lblStatus.ForeColor = Color.Blue
        ' DoEvents repaints the status label before the blocking HTTP request runs.
        Application.DoEvents()

        ' On any fetch failure this is empty, so the start-marker search below fails and the
        ' reading shows NG.
        Dim httpData As String = GetHTTPdata()

        Dim temperatureStart As String = "<p><b>温度:"
        Dim temperatureEnd As String = "℃</b><br>"
        Dim temperatureLen As Integer = temperatureStart.Length

        Dim iSta As Integer = httpData.IndexOf(temperatureStart)
        If iSta = -1 Then
            lblStatus.Text = "異常"
            lblStatus.ForeColor = Color.Red
            lblTemp.Text = "NG"

            Return -999
        End If

        Dim iEnd As Integer = httpData.IndexOf(temperatureEnd)
        If iEnd = -1 Then
            lblStatus.Text = "異常"
            lblStatus.ForeColor = Color.Red
            lblTemp.Text = "NG"

            Return -999
        End If

        ' The reading is the text between the end of the start marker and the first end marker; in
        ' "<p><b>温度:23.5℃</b><br>" that is "23.5".
        Dim temp As String = httpData.Substring(iSta + temperatureLen, iEnd - (iSta + temperatureLen))
        ' Checking IsNumeric first keeps CSng from throwing on unexpected page content.
        If Not IsNumeric(temp) Then
            lblStatus.Text = "異常"
            lblStatus.ForeColor = Color.Red
            lblTemp.Text = "NG"

            Return -999
        End If

        lblTemp.Text = temp
        lblStatus.Text = "待機中"
        lblStatus.ForeColor = Color.Black

        Return CSng(temp)

    End Function

    Private Function GetHTTPdata() As String

        Dim uri As String = "http://" & txtUrl.Text & "/"

        Dim recvStream As System.IO.Stream
        Dim wc As New WebClient()

        ' WebException covers an unreachable host or an error status; ArgumentNullException is
        ' caught before ArgumentException, which it derives from, or its branch would never run.
        Try
            recvStream = wc.OpenRead(uri)
        Catch ex As System.Net.WebException
            lblStatus.Text = "異常"
            lblStatus.ForeColor = Color.Red
            Return ""
        Catch ex As System.ArgumentNullException
            ' 文字列にnullが指定された場合
            MsgBox("URLを指定してください", MsgBoxStyle.Information)
            lblStatus.Text = "異常"
            lblStatus.ForeColor = Color.Red
            Return ""
        Catch ex As System.ArgumentException
            ' 文字列にnullまたは空の文字列が指定された場合
            lblStatus.Text = "異常"
            lblStatus.ForeColor = Color.Red
            Return ""
        End Try

        'encode
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("utf-8")

        ' The body is decoded as UTF-8 whatever encoding the server declares.
        Dim sr As New System.IO.StreamReader(recvStream, enc)

        Dim text As String = ""
        Try
            text = sr.ReadToEnd()
        Catch ex As System.IO.IOException
            ' A connection that breaks during the read gives an empty result, shown as NG.
        Finally
            ' Finally closes the reader and the response stream whether or not the read succeeded.
            sr.Close()
            recvStream.Close()
        End Try

        Return text

    End Function

End Class
