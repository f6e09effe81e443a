''' <summary>
''' A stopwatch form whose elapsed time lives only in the text of four displayed fields, which carry
''' over at 100, 60 and 60. Timer2 reads a shared, always-running Stopwatch on each tick and adds
''' the hundredths that passed since the last tick. `counted` marks how far the Stopwatch has
''' already been counted, and 开始 resets it on resume so paused time is skipped. 记录 prepends a
''' numbered line to 记录区, Button2 saves that text to a file, and Timer3 keeps the buttons' enabled
''' state in step.
''' </summary>
Public Class Form1

    Private 名次 As Integer
    ' Time that really passed, and the hundredths of it already counted.
    Private sw As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
    Private counted As Long

    Private Sub 开始_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 开始.Click
        ' The reset happens only when Timer2 was off; pressing 开始 while running leaves `counted`
        ' alone, so no hundredths are lost or repeated.
        If Not Timer2.Enabled Then counted = sw.ElapsedMilliseconds \ 10
        Timer2.Enabled = True
    End Sub

    Private Sub 暂停_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 暂停.Click
        Timer2.Enabled = False
    End Sub

    Private Sub 停止_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 停止.Click
        Timer2.Enabled = False
        H.Text = Format(0, "00小时")
        M.Text = Format(0, "00分钟")
        S.Text = Format(0, "00秒钟")
        HS.Text = Format(0, "00毫秒")
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        H.Text = Format(0, "00小时")
        M.Text = Format(0, "00分钟")
        S.Text = Format(0, "00秒钟")
        HS.Text = Format(0, "00毫秒")
    End Sub

    Private Sub 记录_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 记录.Click
        名次 = 名次 + 1
        ' After 记录区 is emptied by Button1, numbering restarts at 1 whatever 名次 had reached.
        If 记录区.Text = "" Then
            名次 = 1
        End If
        记录区.Text = "第" & 名次 & "名:" & H.Text & "," & M.Text & "," & S.Text & "," & HS.Text & "；" & vbCrLf & 记录区.Text

    End Sub

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Ticks come at the timer's own coarse rate, so each tick adds the hundredths that really
        ' passed since the last one.
        Dim n As Long = sw.ElapsedMilliseconds \ 10 - counted
        ' For example, if `counted` is 120 and 1375 ms have elapsed, n is 137 - 120 = 17.
        counted += n
        ' The display is the running total: Val reads back the leading digits of the formatted
        ' text.
        HS.Text = Format(Val(HS.Text) + n, "00毫秒")
        '毫秒计时
        While Val(HS.Text) >= 100
            ' A slow tick can carry more than once, e.g. 250 hundredths become two seconds and 50.
            S.Text = Format(Val(S.Text) + 1, "00秒钟")
            HS.Text = Format(Val(HS.Text) - 100, "00毫秒")
        End While
        '秒钟计时
        While Val(S.Text) >= 60
            M.Text = Format(Val(M.Text) + 1, "00分钟")
            S.Text = Format(Val(S.Text) - 60, "00秒钟")
        End While

        While Val(M.Text) >= 60
            H.Text = Format(Val(H.Text) + 1, "00小时")
            M.Text = Format(Val(M.Text) - 60, "00分钟")
        End While

        ' The check is for exact equality, so only a total of 9999 triggers the stop.
        If Val(H.Text) = 9999 Then
            MsgBox("已达最大时间!")
            Timer2.Enabled = False
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MessageBox.Show("计时器没有停止，确定要清除记录并停止计时吗？", "提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then

            记录区.Text = ""
            Timer2.Enabled = False

        End If
    End Sub

    Private Sub Timer3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' 暂停 is enabled only while running, and Button1 and Button2 only when 记录区 holds records.
        If Timer2.Enabled = False Then
            暂停.Enabled = False
        Else : 暂停.Enabled = True
        End If
        If 记录区.Text = "" Then
            Button1.Enabled = False
            Button2.Enabled = False
        Else : Button1.Enabled = True
            Button2.Enabled = True
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' If the dialog is cancelled or returns no name, nothing is written; otherwise the file is
        ' overwritten.
        If SFD.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso SFD.FileName <> "" Then
            My.Computer.FileSystem.WriteAllText(SFD.FileName, 记录区.Text, Append:=False)
        End If

    End Sub
End Class
