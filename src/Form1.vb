' Drives a CUnet I/O device from a form through the cunet_ functions. Start opens and initializes
' the device, then launches five BackgroundWorkers; Stop or closing the form cancels them and
' waits for all five to finish. BackgroundWorker1 is the only code that reads the device's bits
' back. On every pass it copies 16 input and 16 output bits into the in_ and out_ arrays, and the
' cu_sw, cu_in, cu_on and cu_out helpers map device addresses onto those arrays. BackgroundWorker2
' to 4 each watch a pair of input bits, drive one output and count presses, while
' BackgroundWorker5 shows the DSW value, resets counters, mirrors outputs onto labels and blinks
' one output.
Imports System.ComponentModel

Public Class Form1
    ''' <summary>
    ''' These counters are shared across threads: BackgroundWorker2 to 4 increment them,
    ''' BackgroundWorker5 may zero them, and the UI thread displays them.
    ''' </summary>
    Private GreenCount As Integer = 0 'Greenカウント表示用
    Private YellowCount As Integer = 0 'Yellowカウント表示用
    Private RedCount As Integer = 0 'Redカウント表示用
    '入力カレントデータを保持するための領域
    Private in_bank(1) As Integer
    ''' <summary>
    ''' in_bank holds bytes 0 and 1 of the last input read, and in_bit holds bits 0 to 15 of the
    ''' same value. BackgroundWorker1 is their only writer; all other code reads them through cu_in
    ''' and cu_sw.
    ''' </summary>
    Private in_bit(15) As Boolean
    '出力カレントデータを保持するための領域
    Private out_bank(1) As Integer
    ''' <summary>
    ''' Same layout for the last output readback. As fields they start at zero and False, so the
    ''' toggle buttons treat every output as off until the first poll.
    ''' </summary>
    Private out_bit(15) As Boolean

    '-------------------------------------------------------------
    '--- フォームロード
    '-------------------------------------------------------------
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' With the cache cleared, every switch reads as released, so the watcher loops begin in
        ' their wait-for-press state.
        Array.Clear(in_bank, 0, in_bank.Length)
        Array.Clear(in_bit, 0, in_bit.Length)

        ' Panel1 stays disabled until the device runs. WndProc also reads Panel1.Enabled as its
        ' running flag.
        Panel1.Enabled = False
        ToolStripStatusLabel1.Text = ""
        ToolStripStatusLabel2.Text = ""
        ToolStripStatusLabel3.Text = ""

        Label_GreenSw.ForeColor = Color.Black
        Label_YellowSw.ForeColor = Color.Black
        Label_RedSw.ForeColor = Color.Black
        Label_SelectSw.Text = ""
        Label_Dsw.Text = ""

        DispCount()

    End Sub

    '-------------------------------------------------------------
    '--- Start/Stopボタンクリック
    '-------------------------------------------------------------
    Private Sub Button_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Start.Click

        ' The result is checked only in the Start branch, where 1 means the open succeeded.
        Dim ret As Integer = cunet_usb_open() 'USB-Cunetオープン

        If Button_Start.Text = "Start" Then
            Dim DefWorkerThreads As Integer
            Dim DefCompletionPortThreads As Integer

            If ret = 1 Then
                ' The device is reset with &HFF and given 500 ms before cunet_init(0, 1, 9) starts
                ' control.
                cunet_init(&HFF, 0, 0) 'リセットする
                System.Threading.Thread.Sleep(500)
                cunet_init(0, 1, 9) '制御開始

                ' Spins until cunet_chk_run returns nonzero, with no timeout. DoEvents keeps the
                ' form painting and responsive meanwhile.
                While cunet_chk_run() = 0 'FWが制御開始中はループ
                    System.Windows.Forms.Application.DoEvents()
                End While

                cunet_poke(9, &H353) 'Block5 ADRES=13バス設定(H'353)
                ToolStripStatusLabel1.Text = "FW Ver:" & cunet_fw_ver() & " DLL Ver:" & cunet_dll_ver() 'FW,DLLバージョン

                Button_Start.Text = "Stop"
                Panel1.Enabled = True
                ' These combos are locked while running because each worker reads its value only
                ' once, when it starts, so a later change would have no effect.
                ComboBox_TimerInt.Enabled = False
                ComboBox_SwSleep.Enabled = False

                ' Five BackgroundWorkers occupy pool threads at once and loop until cancelled.
                ' Raising the worker-thread minimum to 5 lets all of them start without waiting
                ' for the pool to add threads; the completion-port minimum keeps its current
                ' value.
                System.Threading.ThreadPool.GetMinThreads(DefWorkerThreads, DefCompletionPortThreads)
                System.Threading.ThreadPool.SetMinThreads(5, DefCompletionPortThreads)

                ' BackgroundWorker開始
                BackgroundWorker1.WorkerSupportsCancellation = True
                ' The other workers do not wait for this first pass. Until it completes they see
                ' all-zero bits, meaning every switch released.
                BackgroundWorker1.RunWorkerAsync()
                BackgroundWorker2.WorkerSupportsCancellation = True
                BackgroundWorker2.RunWorkerAsync()
                BackgroundWorker3.WorkerSupportsCancellation = True
                BackgroundWorker3.RunWorkerAsync()
                BackgroundWorker4.WorkerSupportsCancellation = True
                BackgroundWorker4.RunWorkerAsync()
                BackgroundWorker5.WorkerSupportsCancellation = True
                BackgroundWorker5.RunWorkerAsync()

            Else
                MessageBox.Show("failed to open USB-CUnet", "CUIO SwBox")
            End If
        Else
            ' BackgroundWorker停止
            BwCancel()
            ' BwCancel returns only after every worker has finished, so no worker Invoke can land
            ' after these UI changes.
            Button_Start.Text = "Start"
            Panel1.Enabled = False
            ComboBox_TimerInt.Enabled = True
            ComboBox_SwSleep.Enabled = True
        End If

    End Sub

    '-------------------------------------------------------------
    '--- フォームクローズ
    '-------------------------------------------------------------
    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' WorkerSupportsCancellation becomes True only on the first successful Start, so BwCancel
        ' is skipped if the device never ran. After a Stop the call returns quickly because no
        ' worker is busy.
        If BackgroundWorker1.WorkerSupportsCancellation = True Then
            BwCancel() 'Cancelを呼ぶ
        End If
    End Sub

    '-------------------------------------------------------------
    '--- BackgroundWorker終了処理
    '-------------------------------------------------------------
    Private Sub BwCancel()
        '各BackgroundWorker終了が終わるまでここで待つ
        BackgroundWorker1.CancelAsync()
        BackgroundWorker2.CancelAsync()
        BackgroundWorker3.CancelAsync()
        BackgroundWorker4.CancelAsync()
        BackgroundWorker5.CancelAsync()

        ' Waits with DoEvents instead of blocking. The workers call Invoke onto this UI thread,
        ' and a blocked UI thread would hold them inside Invoke where they never reach the
        ' cancellation check. The sequence ends only when all five are idle.
        While BackgroundWorker1.IsBusy = True
            System.Windows.Forms.Application.DoEvents()
        End While

        While BackgroundWorker2.IsBusy = True
            System.Windows.Forms.Application.DoEvents()
        End While

        While BackgroundWorker3.IsBusy = True
            System.Windows.Forms.Application.DoEvents()
        End While

        While BackgroundWorker4.IsBusy = True
            System.Windows.Forms.Application.DoEvents()
        End While

        While BackgroundWorker5.IsBusy = True
            System.Windows.Forms.Application.DoEvents()
        End While
    End Sub

    '-------------------------------------------------------------
    '--- Exitボタンクリック
    '-------------------------------------------------------------
    Private Sub Button_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Exit.Click
        End
    End Sub

    '-------------------------------------------------------------
    '--- SW状態判定(bit)
    '-------------------------------------------------------------
    Private Function cu_sw(ByVal n As Integer) As Boolean
        ' Maps an input bit address to the cache: 2576 is bit 0 and 2591 is bit 15, so cu_sw(2584)
        ' reads in_bit(8). Any other n throws IndexOutOfRangeException.
        Return in_bit(n - 2576)
    End Function

    '-------------------------------------------------------------
    '--- SW状態判定(Bank)
    '-------------------------------------------------------------
    Private Function cu_in(ByVal n As Integer) As Integer
        ' Only 2072 and 2073 are valid here, giving in_bank(0) and in_bank(1).
        Return in_bank(n - 2072)
    End Function

    '-------------------------------------------------------------
    '--- LED状態判定(bit)
    '-------------------------------------------------------------
    Private Function cu_on(ByVal n As Integer) As Boolean
        ' Output addresses 2048 to 2063 map to out_bit(0) to out_bit(15); for example, cu_on(2052)
        ' reads out_bit(4).
        Return out_bit(n - 2048)
    End Function

    '-------------------------------------------------------------
    '--- LED状態判定(Bank)
    '-------------------------------------------------------------
    Private Function cu_out(ByVal n As Integer) As Integer
        ' Only 2006 and 2007 are valid here, giving out_bank(0) and out_bank(1).
        Return out_bank(n - 2006)
    End Function


    '-------------------------------------------------------------
    '--- カウント表示
    '-------------------------------------------------------------
    Private Sub DispCount()
        ' Touches controls, so it must run on the UI thread; workers reach it through Invoke. Each
        ' Integer is converted to text implicitly.
        Label_GreenCount.Text = GreenCount
        Label_YellowCount.Text = YellowCount
        Label_RedCount.Text = RedCount
    End Sub

    '-------------------------------------------------------------
    '--- CuNet I/O設定
    '-------------------------------------------------------------
    ' LED1 ON/OFF(BUTTON)
    Private Sub Button_Led1_On_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Led1_On.Click
        ' The toggle decision uses out_bit(4) from BackgroundWorker1's last pass, not a fresh
        ' device read.
        If cu_on(2052) Then
            cunet_off(2052)
        Else
            cunet_on(2052)
        End If
    End Sub

    ' LED2 ON/OFF(BUTTON)
    Private Sub Button_Led2_On_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Led2_On.Click
        ' Same toggle, applied to output bit 5.
        If cu_on(2053) Then
            cunet_off(2053)
        Else
            cunet_on(2053)
        End If
    End Sub

    ' LED3 ON/OFF(BUTTON)
    Private Sub Button_Led3_On_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Led3_On.Click
        ' Same toggle, applied to output bit 6.
        If cu_on(2054) Then
            cunet_off(2054)
        Else
            cunet_on(2054)
        End If
    End Sub

    ' BUZZER ON/OFF(BUTTON)
    Private Sub Button_Buzzer_On_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Buzzer_On.Click
        ' Same toggle, applied to output bit 3. BackgroundWorker5 mirrors this bit onto
        ' Label_buzzer.
        If cu_on(2051) Then
            cunet_off(2051)
        Else
            cunet_on(2051)
        End If
    End Sub

    '-------------------------------------------------------------
    '--- CU-IN/OUT 読み込み
    '-------------------------------------------------------------
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Dim timerInt As Integer
        Dim i As Integer
        Dim tmp As Integer

        'タイマーインターバル取得
        Invoke(Sub()
                   ' Controls belong to the UI thread, so the value is read through Invoke. CInt
                   ' throws if the text is not a number.
                   timerInt = CInt(ComboBox_TimerInt.Text)
               End Sub)

        ' Cancellation is checked only at the top of the loop, so Stop may wait up to one timerInt
        ' plus one device read.
        Do
            If BackgroundWorker1.CancellationPending Then '終了指示フラグ
                e.Cancel = True
                Exit Do
            End If
            'IO処理ここから

            tmp = cunet_in(2072, 4) '入力を4バイト分読み込み
            ' Splits the value into bytes. For example, tmp = &H0102 gives in_bank(0) = 2 and
            ' in_bank(1) = 1.
            in_bank(0) = tmp And &HFF
            in_bank(1) = (tmp >> 8) And &HFF

            'IOシグナルオフセットが0から15までbitポジションの値を確認
            For i = 0 To 15 'ビットイメージの作り直し
                ' Continuing that example, only in_bit(1) and in_bit(8) become True, so
                ' cu_sw(2577) and cu_sw(2584) report pressed. Bits of tmp above 15 are ignored.
                in_bit(i) = ((tmp >> i) And 1) <> 0
            Next

            ' This readback from address 2006 fills the cache used by cu_on, the toggle buttons
            ' and BackgroundWorker5's indicators.
            tmp = cunet_in(2006, 4) '出力を4バイト分読み込み

            out_bank(0) = tmp And &HFF
            out_bank(1) = (tmp >> 8) And &HFF

            For i = 0 To 15
                out_bit(i) = ((tmp >> i) And 1) <> 0
            Next

            'IO処理ここまで
            System.Threading.Thread.Sleep(timerInt) 'タイマーインターバル分
        Loop

    End Sub

    '-------------------------------------------------------------
    '--- LED1 GREENランプ点灯
    '-------------------------------------------------------------
    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork

        ' Counting is edge-triggered. A press of either input bit 0 or bit 8 counts once however
        ' long it is held, because the loop waits for release before looking for the next press.
        ' Switch state comes only from the cache, so it can lag the hardware by one poll.
        Try
            Dim sw_sleep As Integer
            Invoke(Sub()
                       sw_sleep = CInt(ComboBox_SwSleep.Text)
                   End Sub)

            Do
                ' While waiting for a press, cancellation is checked on every sw_sleep pass.
                While Not (cu_sw(2576) Or cu_sw(2584)) 'SW1/SW9が押されるまで待つ
                    If BackgroundWorker2.CancellationPending Then
                        e.Cancel = True
                        ' Leaving here skips cunet_off, so output 2048 keeps whatever state it
                        ' last had.
                        Exit Sub
                    End If
                    System.Threading.Thread.Sleep(sw_sleep)
                End While

                Invoke(Sub()
                           Label_GreenSw.ForeColor = Color.Lime
                       End Sub)
                ' Output address 2048 follows the switch: it is set here on press and cleared
                ' after release.
                cunet_on(2048)
                ' Interlocked makes the increment atomic with respect to other threads updating
                ' GreenCount.
                System.Threading.Interlocked.Increment(GreenCount)
                Invoke(Sub()
                           Label_GreenCount.Text = GreenCount
                       End Sub)

                While cu_sw(2576) Or cu_sw(2584) 'SW1/SW9が離されるまで待つ
                    If BackgroundWorker2.CancellationPending Then
                        e.Cancel = True
                        Exit Sub
                    End If
                    System.Threading.Thread.Sleep(sw_sleep)
                End While

                Invoke(Sub()
                           Label_GreenSw.ForeColor = Color.Black
                       End Sub)
                cunet_off(2048)
            Loop

        Catch ex As System.ObjectDisposedException
            'BackgroubdWorkerは操作を行っているとき強制終了するとObjectDisposedExceptionがスローされる
            MessageBox.Show(ex.Message + vbCrLf, Application.ProductName)

        End Try
    End Sub

    '-------------------------------------------------------------
    '--- LED2 YELLOWランプ点灯
    '-------------------------------------------------------------
    Private Sub BackgroundWorker3_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        '黄色
        Try
            Dim sw_sleep As Integer
            Invoke(Sub()
                       sw_sleep = CInt(ComboBox_SwSleep.Text)
                   End Sub)

            ' Same press, count and release cycle as BackgroundWorker2, using input bits 1 and 9,
            ' output 2049, YellowCount and Label_YellowSw.
            Do
                While Not (cu_sw(2577) Or cu_sw(2585))
                    If BackgroundWorker3.CancellationPending Then
                        e.Cancel = True
                        Exit Sub
                    End If
                    System.Threading.Thread.Sleep(sw_sleep)
                End While

                Invoke(Sub()
                           Label_YellowSw.ForeColor = Color.Orange
                       End Sub)
                cunet_on(2049)
                System.Threading.Interlocked.Increment(YellowCount)
                Invoke(Sub()
                           Label_YellowCount.Text = YellowCount
                       End Sub)

                While cu_sw(2577) Or cu_sw(2585)
                    If BackgroundWorker3.CancellationPending Then
                        e.Cancel = True
                        Exit Sub
                    End If
                    System.Threading.Thread.Sleep(sw_sleep)
                End While

                Invoke(Sub()
                           Label_YellowSw.ForeColor = Color.Black
                       End Sub)
                cunet_off(2049)
            Loop

        Catch ex As System.ObjectDisposedException
            'BackgroubdWorkerは操作を行っているとき強制終了するとObjectDisposedExceptionがスローされる
            MessageBox.Show(ex.Message + vbCrLf, Application.ProductName)

        End Try
    End Sub

    '-------------------------------------------------------------
    '--- LED3 REDランプ点灯
    '-------------------------------------------------------------
    Private Sub BackgroundWorker4_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker4.DoWork
        '赤色
        Try
            Dim sw_sleep As Integer
            Invoke(Sub()
                       sw_sleep = CInt(ComboBox_SwSleep.Text)
                   End Sub)

            ' Same cycle again, using input bits 2 and 10, output 2050, RedCount and Label_RedSw.
            Do
                While Not (cu_sw(2578) Or cu_sw(2586))
                    If BackgroundWorker4.CancellationPending Then
                        e.Cancel = True
                        Exit Sub
                    End If
                    System.Threading.Thread.Sleep(sw_sleep)
                End While

                Invoke(Sub()
                           Label_RedSw.ForeColor = Color.Red
                       End Sub)
                cunet_on(2050)
                System.Threading.Interlocked.Increment(RedCount)
                Invoke(Sub()
                           Label_RedCount.Text = RedCount
                       End Sub)

                While cu_sw(2578) Or cu_sw(2586)
                    If BackgroundWorker4.CancellationPending Then
                        e.Cancel = True
                        Exit Sub
                    End If
                    System.Threading.Thread.Sleep(sw_sleep)
                End While

                Invoke(Sub()
                           Label_RedSw.ForeColor = Color.Black
                       End Sub)
                cunet_off(2050)
            Loop

        Catch ex As System.ObjectDisposedException
            'BackgroubdWorkerは操作を行っているとき強制終了するとObjectDisposedExceptionがスローされる
            MessageBox.Show(ex.Message + vbCrLf, Application.ProductName)

        End Try
    End Sub

    '-------------------------------------------------------------
    '--- LED4点滅 BUZZER DSW SELECTSW 表示とカウントリセット
    '-------------------------------------------------------------
    Private Sub BackgroundWorker5_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker5.DoWork

        Try
            ' Static keeps scanCount across Stop and Start, so the blink phase continues from
            ' where the previous run left off.
            Static scanCount As Integer = 0

            Do
                Dim num As Integer

                If BackgroundWorker5.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If

                ' The DSW value is bits 4 to 7 of input byte 0. For example, in_bank(0) = &H35
                ' gives (&H35 >> 4) And &HF = 3.
                num = (cu_in(2072) >> 4) And &HF 'DSW

                'IO処理
                Invoke(Sub()
                           Label_Dsw.Text = num
                       End Sub)

                ' While input bit 3 or bit 11 is held, the selected counter is zeroed again on
                ' every pass of about 10 ms, not once per press.
                If cu_sw(2579) Or cu_sw(2587) Then
                    Invoke(Sub()
                               Label_SelectSw.Text = "ON"
                           End Sub)

                    ' With num = 3, only RedCount is cleared. Values 0 and 4 to 15 fall to Case
                    ' Else and clear all three counters.
                    Select Case num
                        Case 1 : GreenCount = 0
                        Case 2 : YellowCount = 0
                        Case 3 : RedCount = 0
                        Case Else
                            GreenCount = 0
                            YellowCount = 0
                            RedCount = 0
                    End Select

                    Invoke(Sub()
                               DispCount()
                           End Sub)

                Else
                    Invoke(Sub()
                               Label_SelectSw.Text = "OFF"
                           End Sub)
                End If

                ' A single Invoke updates all four indicators from cached output bits 4, 5, 6 and
                ' 3, so they show those outputs no matter which code set them.
                Invoke(Sub()
                           If cu_on(2052) Then
                               Label_Led1.ForeColor = Color.Aqua
                           Else
                               Label_Led1.ForeColor = Color.Black
                           End If

                           If cu_on(2053) Then
                               Label_Led2.ForeColor = Color.Aqua
                           Else
                               Label_Led2.ForeColor = Color.Black
                           End If

                           If cu_on(2054) Then
                               Label_Led3.ForeColor = Color.Aqua
                           Else
                               Label_Led3.ForeColor = Color.Black
                           End If

                           If cu_on(2051) Then
                               Label_buzzer.ForeColor = Color.Red
                           Else
                               Label_buzzer.ForeColor = Color.Black
                           End If
                       End Sub)

                scanCount += 1 'LED4点滅用

                ' Bit 3 of scanCount flips every 8 passes. Counts 8 to 15 call cunet_on(2055) and
                ' counts 16 to 23 call cunet_off(2055), so each half-period is eight passes of at
                ' least 10 ms each plus Invoke time.
                If (scanCount And &H8) <> 0 Then
                    cunet_on(2055)
                Else
                    cunet_off(2055)
                End If

                ' This 10 ms delay is fixed and ignores both interval combos.
                System.Threading.Thread.Sleep(10)

            Loop

        Catch ex As System.ObjectDisposedException
            'BackgroubdWorkerは操作を行っているとき強制終了するとObjectDisposedExceptionがスローされる
            MessageBox.Show(ex.Message + vbCrLf, Application.ProductName)

        End Try

    End Sub

    ''' <summary>
    ''' Right-clicks on the non-client area are discarded so the window menu cannot open. While
    ''' Panel1 is enabled, move, minimize and maximize system commands are also dropped; all other
    ''' messages reach the base handler.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message) 'タイトルバー右クリックと移動・最小化・最大化を抑止
        Const WM_NCRBUTTONDOWN As Integer = &HA4
        Const WM_SYSCOMMAND As Integer = &H112
        Const SC_MOVE As Integer = &HF010
        Const SC_MINIMIZE As Integer = &HF020
        Const SC_MAXIMIZE As Integer = &HF030

        ' This branch is empty, so the message never reaches MyBase.WndProc and is discarded.
        If m.Msg = WM_NCRBUTTONDOWN Then
        Else
            If m.Msg = WM_SYSCOMMAND Then
                If Panel1.Enabled = True Then
                    ' Windows uses the low four bits of wParam for SC_ commands internally, so
                    ' they are masked off before comparing against the SC_ codes.
                    Select Case m.WParam.ToInt64 And &HFFF0
                        Case SC_MOVE, SC_MAXIMIZE, SC_MINIMIZE
                            Exit Sub
                    End Select
                End If
            End If

            MyBase.WndProc(m)
        End If
    End Sub

End Class
