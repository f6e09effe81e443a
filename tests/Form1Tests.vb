' 通过程序自己的窗体、计时器和事件处理程序检验 ../shared/JOBS.md 中的各项功能。
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own Form1 and Dispose
    ''' releases it afterwards.
    ''' </summary>
    Private ReadOnly f As New 计时器.Form1

    Public Sub New()
        f.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Dispose()
    End Sub

    '让计时器跳一次，经由窗体挂在它上面的处理程序
    Private Shared Sub Tick(t As Timer)
        ' OnTick is protected, so reflection raises Tick at once on the calling thread, whether or
        ' not the timer is enabled, and the form's handlers run before Tick returns.
        GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(t, {EventArgs.Empty})
    End Sub

    '处理消息，直到条件成立或过了 2 秒
    Private Shared Sub Pump(done As Func(Of Boolean))
        ' The 2-second bound keeps a condition that never holds from hanging the test; the
        ' caller's asserts then judge the state either way.
        Dim deadline = Date.Now.AddSeconds(2)
        While Not done() AndAlso Date.Now < deadline
            Application.DoEvents()
        End While
    End Sub

    '运行 action，点击它弹出的对话框中第一个名为 buttons 之一的按钮；返回这些对话框显示的文字（Mono 的 MessageBox 把它存在 msgbox_text）。
    '对话框 5 秒后还在弹出时释放窗体，让测试结束
    Private Function Answer(action As Action, ParamArray buttons As String()) As String
        ' seen keeps each dialog from being answered twice across ticks, and shown collects the
        ' text of every dialog in the order they appeared.
        Dim shown = "", seen As New List(Of Form), deadline = Date.Now.AddSeconds(5)
        ' This timer lives on the UI thread, so it keeps firing while action blocks inside a modal
        ' dialog's own message loop.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               ' ToArray fixes the list of new dialogs before the loop adds them
                               ' to seen.
                               For Each d In Application.OpenForms.Cast(Of Form)().Except(seen).Where(Function(x) TypeOf x IsNot 计时器.Form1).ToArray()
                                   seen.Add(d)
                                   Dim text = d.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                   ' When the dialog has no such field, its title is used instead;
                                   ' each entry ends in vbLf, so a single dialog reading X yields
                                   ' X & vbLf.
                                   shown &= If(text?.GetValue(d), d.Text) & vbLf
                                   ' First throws when no button carries one of the names; passing
                                   ' several lets one call press Save in a file dialog and OK in a
                                   ' message box that follows it.
                                   Dim b = d.Controls.OfType(Of Button)().First(Function(x) buttons.Contains(x.Text))
                                   ' The click is posted instead of run inside this handler, so
                                   ' the dialog closes from its own message loop.
                                   d.BeginInvoke(New MethodInvoker(AddressOf b.PerformClick))
                               Next
                               If Date.Now > deadline Then f.Dispose()
                           End Sub
        t.Start()
        action()
        ' Disposing stops the timer, so it cannot answer dialogs raised by later calls.
        t.Dispose()
        Return shown
    End Function

    Private Sub Fields(hh As String, mm As String, ss As String, hs As String)
        f.H.Text = hh : f.M.Text = mm : f.S.Text = ss : f.HS.Text = hs
    End Sub

    Private Function Shown() As String
        ' No separators are added, e.g. 00小时00分钟00秒钟00毫秒.
        Return f.H.Text & f.M.Text & f.S.Text & f.HS.Text
    End Function

    <Fact>
    Public Sub 启动_主窗体为Form1且四栏为零_关闭即退出()
        Dim main As Form = Nothing, title = "", fields = ""
        Dim t As New Timer With {.Interval = 50}
        ' The handler runs once, inside the message loop that Main starts; closing the form it
        ' finds ends that loop, and Main returns.
        AddHandler t.Tick, Sub()
                               t.Stop()
                               ' Single requires exactly one Form1 other than the test's own form.
                               main = Application.OpenForms.OfType(Of 计时器.Form1)().Single(Function(x) x IsNot f)
                               title = main.Text
                               fields = main.Controls("H").Text & main.Controls("M").Text & main.Controls("S").Text & main.Controls("HS").Text
                               main.Close()
                           End Sub
        t.Start()
        计时器.My.MyApplication.Main({})
        Assert.IsType(Of 计时器.Form1)(main)
        Assert.Equal("valsavo-计时器V2.0", title)
        Assert.Equal("00小时00分钟00秒钟00毫秒", fields)
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub 开始_按实际经过的时间计数()
        Dim clock = Diagnostics.Stopwatch.StartNew()
        f.开始.PerformClick()
        Pump(Function() clock.ElapsedMilliseconds >= 1000)
        f.暂停.PerformClick()
        ' Val reads the leading digits, so 01秒钟 plus 02毫秒 gives 1*100+2 = 102 hundredths; the
        ' display may not run ahead of the stopwatch, e.g. 1020 ms / 10 = 102.
        Assert.InRange(Val(f.S.Text) * 100 + Val(f.HS.Text), 90, clock.ElapsedMilliseconds / 10)
    End Sub

    <Fact>
    Public Sub 暂停_保持显示时间_开始从此继续()
        Fields("00小时", "00分钟", "07秒钟", "41毫秒")
        f.开始.PerformClick()
        Tick(f.Timer3)
        f.暂停.PerformClick()
        ' While paused, HS should stay at 41, so this wait normally runs the full 2 seconds.
        Pump(Function() f.HS.Text <> "41毫秒")
        Assert.Equal("00小时00分钟07秒钟41毫秒", Shown())
        f.开始.PerformClick()
        Pump(Function() f.HS.Text <> "41毫秒")
        Assert.StartsWith("00小时00分钟07秒钟", Shown())
        Assert.True(Val(f.HS.Text) > 41)
    End Sub

    <Fact>
    Public Sub 停止_停止计数并归零()
        Fields("02小时", "03分钟", "04秒钟", "05毫秒")
        f.开始.PerformClick()
        f.停止.PerformClick()
        Assert.False(f.Timer2.Enabled)
        Assert.Equal("00小时00分钟00秒钟00毫秒", Shown())
    End Sub

    <Fact>
    Public Sub 计时_进位()
        Fields("00小时", "59分钟", "59秒钟", "99毫秒")
        f.开始.PerformClick()
        ' No messages are pumped during the sleep; the single tick then has to account for the
        ' 1.05 s that passed, carrying 0:59:59.99 over to 1:00:01.0x.
        Threading.Thread.Sleep(1050)
        Tick(f.Timer2)
        Assert.StartsWith("01小时00分钟01秒钟0", Shown())
    End Sub

    <Fact>
    Public Sub 记录_新记录在最上面()
        Fields("01小时", "02分钟", "03秒钟", "04毫秒")
        f.记录.PerformClick()
        Fields("05小时", "06分钟", "07秒钟", "08毫秒")
        f.记录.PerformClick()
        ' The newest entry is placed first, and each entry ends with ； and CRLF.
        Assert.Equal("第2名:05小时,06分钟,07秒钟,08毫秒；" & vbCrLf & "第1名:01小时,02分钟,03秒钟,04毫秒；" & vbCrLf, f.记录区.Text)
    End Sub

    <Fact>
    Public Sub 记录_列表清空后从第1名重新编号()
        f.记录.PerformClick()
        f.记录.PerformClick()
        ' PerformClick does nothing on a disabled button; the button-state test shows Button1
        ' becomes enabled only after a Timer3 tick once a record exists.
        Tick(f.Timer3)
        Answer(AddressOf f.Button1.PerformClick, "OK")
        f.记录.PerformClick()
        Assert.StartsWith("第1名:", f.记录区.Text)
    End Sub

    <Fact>
    Public Sub 清空记录列表_确定清空并停止_取消不变()
        f.开始.PerformClick()
        f.记录.PerformClick()
        Tick(f.Timer3)
        Dim list = f.记录区.Text
        Answer(AddressOf f.Button1.PerformClick, "Cancel")
        Assert.Equal(list, f.记录区.Text)
        Assert.True(f.Timer2.Enabled)
        Answer(AddressOf f.Button1.PerformClick, "OK")
        Assert.Equal("", f.记录区.Text)
        Assert.False(f.Timer2.Enabled)
    End Sub

    <Fact>
    Public Sub 保存记录_确定写入文件_取消不写()
        ' GetTempFileName creates an empty file, so an empty read proves that Cancel wrote
        ' nothing.
        Dim path = IO.Path.GetTempFileName()
        f.记录.PerformClick()
        Tick(f.Timer3)
        f.SFD.FileName = path
        Answer(AddressOf f.Button2.PerformClick, "Cancel")
        Assert.Equal("", IO.File.ReadAllText(path))
        Answer(AddressOf f.Button2.PerformClick, "Save", "OK")
        ' Saving twice and still matching the list shows that a save replaces the file rather than
        ' appending to it.
        Answer(AddressOf f.Button2.PerformClick, "Save", "OK")
        Assert.Equal(f.记录区.Text, IO.File.ReadAllText(path))
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub 按钮状态_随计数和列表变化()
        Tick(f.Timer3)
        Assert.False(f.暂停.Enabled Or f.Button1.Enabled Or f.Button2.Enabled)
        f.开始.PerformClick()
        f.记录.PerformClick()
        Tick(f.Timer3)
        Assert.True(f.暂停.Enabled And f.Button1.Enabled And f.Button2.Enabled)
    End Sub

    <Fact>
    Public Sub 上限_到9999小时提示并停止()
        ' The time starts one hundredth short of 9999 hours, so the first ticks reach the limit.
        Fields("9998小时", "59分钟", "59秒钟", "99毫秒")
        Dim shown = Answer(Sub()
                               f.开始.PerformClick()
                               Pump(Function() Not f.Timer2.Enabled)
                           End Sub, "OK")
        Assert.Equal("已达最大时间!" & vbLf, shown)
        Assert.False(f.Timer2.Enabled)
        Assert.Equal("9999小时", f.H.Text)
    End Sub
End Class
