' Drives Form1 as the program starts it, through the stand-in library (stubs/usbcunet): its buttons
' are clicked, switches are pressed by writing the switch file, and the lamps are read back.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Declared again here so the tests read outputs from the same library the form drives; only
    ''' Lamp calls it.
    ''' </summary>
    Private Declare Function cunet_in Lib "usbcunet.dll" (ByVal address As Integer, ByVal bytes As Integer) As Integer

    Private ReadOnly switchFile As String = IO.Path.GetTempFileName()
    ''' <summary>
    ''' Built as a field, so the form exists before the constructor sets the cross-thread check and
    ''' the environment variable, but it is shown only after both.
    ''' </summary>
    Private ReadOnly form As New Cunet_CUIO_SwBox3.Form1()

    Public Sub New()
        ' As under a debugger: a control touched off its own thread throws.
        Control.CheckForIllegalCrossThreadCalls = True
        ' Written before the variable is set and the form is shown, so the first read finds every
        ' switch off ("0000").
        Switches(0)
        Environment.SetEnvironmentVariable("CUNET_SWITCHES", switchFile)
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Guarded because ClosingWhileRunningEndsTheWorkers has already closed the form.
        If Not form.IsDisposed Then form.Close()
        IO.File.Delete(switchFile)
    End Sub

    Private Function Find(Of T As Control)(ByVal name As String) As T
        ' Searches nested containers. Index 0 throws if no control has the name, and DirectCast
        ' throws if the control has another type.
        Return DirectCast(form.Controls.Find(name, True)(0), T)
    End Function

    Private Function Text(ByVal name As String) As String
        Return Find(Of Control)(name).Text
    End Function

    Private Sub Click(ByVal name As String)
        ' As on the program's UI thread, the workers report back through WinForms' own context.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Find(Of Button)(name).PerformClick()
    End Sub

    Private Sub Switches(ByVal word As Integer)
        ' Written aside and moved in, so the stand-in never reads a half-written file.
        IO.File.WriteAllText(switchFile & ".new", word.ToString("X4"))
        ' Replace needs switchFile to exist already; Nothing means no backup copy is kept.
        IO.File.Replace(switchFile & ".new", switchFile, Nothing)
    End Sub

    Private Function Lamp(ByVal address As Integer) As Boolean
        ' E.g. address 2050 shifts the word right by 2, so a word of &H5 gives bit 1 and the lamp
        ' reads as on.
        Return ((cunet_in(2006, 2) >> (address - 2048)) And 1) <> 0
    End Function

    Private Function Workers() As IEnumerable(Of ComponentModel.BackgroundWorker)
        ' The five workers are found by reflection on non-public instance properties
        ' BackgroundWorker1 to BackgroundWorker5. The query is deferred, so each enumeration reads
        ' them again.
        Return Enumerable.Range(1, 5).Select(Function(n) DirectCast(form.GetType().GetProperty("BackgroundWorker" & n,
            BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), ComponentModel.BackgroundWorker))
    End Function

    Private Function Counts() As String()
        Return {Text("Label_GreenCount"), Text("Label_YellowCount"), Text("Label_RedCount")}
    End Function

    Private Sub Pump(ByVal milliseconds As Integer, Optional ByVal condition As Func(Of Boolean) = Nothing)
        Dim deadline = DateTime.Now.AddMilliseconds(milliseconds)
        ' Returns as soon as the condition holds; with no condition it waits the full time. Sleep
        ' keeps the loop from spinning.
        While DateTime.Now < deadline AndAlso (condition Is Nothing OrElse Not condition())
            Application.DoEvents()
            Threading.Thread.Sleep(2)
        End While
    End Sub

    Private Sub WaitFor(ByVal condition As Func(Of Boolean))
        Pump(5000, condition)
        ' Checked again after the pump, so a timeout fails the test instead of passing silently.
        Assert.True(condition())
    End Sub

    <Fact>
    Public Sub OpensStoppedWithCountersAtZero()
        Assert.Equal("CUIO SW BOX3", form.Text)
        Assert.Equal("Start", Text("Button_Start"))
        Assert.False(Find(Of Panel)("Panel1").Enabled)
        Assert.Equal("", Find(Of StatusStrip)("StatusStrip1").Items(0).Text)
        Assert.Equal({"0", "0", "0"}, Counts())
    End Sub

    <Fact>
    Public Sub StartRunsTheNetworkAndStopEndsTheWorkers()
        Click("Button_Start")
        Assert.Matches("^FW Ver:\d+ DLL Ver:\d+$", Find(Of StatusStrip)("StatusStrip1").Items(0).Text)
        Assert.Equal("Stop", Text("Button_Start"))
        Assert.True(Find(Of Panel)("Panel1").Enabled)
        ' Or evaluates both sides, and the assertion needs both combo boxes to be disabled.
        Assert.False(Find(Of ComboBox)("ComboBox_TimerInt").Enabled Or Find(Of ComboBox)("ComboBox_SwSleep").Enabled)
        WaitFor(Function() Workers().All(Function(w) w.IsBusy))

        Click("Button_Start")
        Assert.Equal("Start", Text("Button_Start"))
        Assert.False(Find(Of Panel)("Panel1").Enabled)
        Assert.True(Find(Of ComboBox)("ComboBox_TimerInt").Enabled And Find(Of ComboBox)("ComboBox_SwSleep").Enabled)
        ' Checked without pumping, so every worker must have ended by the time the click returns.
        Assert.False(Workers().Any(Function(w) w.IsBusy))
    End Sub

    <Fact>
    Public Sub StartWithoutTheAdapterSaysSoAndStaysStopped()
        IO.File.Delete(switchFile)
        Dim message As String = Nothing
        ' The click blocks inside the modal message box's own loop, and this WinForms timer still
        ' ticks there. It reads the box's private msgbox_text, stops itself, and then closes the
        ' box so the click can return.
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick, Sub()
                                    For Each box As Form In Application.OpenForms
                                        If box.Text = "CUIO SwBox" Then
                                            message = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                                            closer.Stop()
                                            box.Close()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        closer.Start()
        Click("Button_Start")

        Assert.Equal("failed to open USB-CUnet", message)
        Assert.Equal("Start", Text("Button_Start"))
        Assert.False(Find(Of Panel)("Panel1").Enabled)
        Assert.False(Workers().Any(Function(w) w.IsBusy))
    End Sub

    <Fact>
    Public Sub EachSwitchCountsOnceWhileHeldAndLightsItsLamp()
        Click("Button_Start")
        Dim cases As (Bit As Integer, Lamp As Integer, Mark As String, Count As String, Colour As Color, Expected As String)() =
                       {(0, 2048, "Label_GreenSw", "Label_GreenCount", Color.Lime, "1"),
                        (1, 2049, "Label_YellowSw", "Label_YellowCount", Color.Orange, "1"),
                        (2, 2050, "Label_RedSw", "Label_RedCount", Color.Red, "1"),
                        (8, 2048, "Label_GreenSw", "Label_GreenCount", Color.Lime, "2")}
        For Each sw In cases
            Switches(1 << sw.Bit)
            WaitFor(Function() Lamp(sw.Lamp) AndAlso Find(Of Label)(sw.Mark).ForeColor = sw.Colour AndAlso Text(sw.Count) = sw.Expected)
            ' The count must still equal Expected after a further 100 ms, so holding a switch
            ' counts it once.
            Pump(100)
            Assert.Equal(sw.Expected, Text(sw.Count))

            Switches(0)
            WaitFor(Function() Not Lamp(sw.Lamp) AndAlso Find(Of Label)(sw.Mark).ForeColor = Color.Black)
        Next
    End Sub

    <Fact>
    Public Sub SelectSwitchClearsTheCounterTheDswNames()
        Click("Button_Start")
        ' &H50 puts 5 in bits 4 to 7 (the DSW) and leaves bit 3, the select switch, clear.
        Switches(&H50)
        WaitFor(Function() Text("Label_Dsw") = "5" AndAlso Text("Label_SelectSw") = "OFF")
        Switches(&H7)
        WaitFor(Function() Counts().SequenceEqual({"1", "1", "1"}))
        Switches(0)
        ' Every lamp must go off first, so the presses that follow start fresh.
        WaitFor(Function() Not (Lamp(2048) Or Lamp(2049) Or Lamp(2050)))

        ' As a person does it: the DSW is set before the select switch is pressed.
        Switches(&H20)
        WaitFor(Function() Text("Label_Dsw") = "2")
        ' &H28 is DSW 2 plus select bit 3. Only the yellow counter is expected to clear, and the
        ' other two keep their 1.
        Switches(&H28)
        WaitFor(Function() Text("Label_SelectSw") = "ON" AndAlso Text("Label_YellowCount") = "0")
        Pump(100)
        Assert.Equal({"1", "0", "1"}, Counts())

        Switches(0)
        ' Select is released first so the next press is a new one. &H8 then selects with DSW 0,
        ' which is expected to clear all three counters.
        WaitFor(Function() Text("Label_SelectSw") = "OFF")
        Switches(&H8)
        WaitFor(Function() Counts().SequenceEqual({"0", "0", "0"}))
    End Sub

    <Fact>
    Public Sub LedAndBuzzerButtonsToggleTheirOutputsAndMarks()
        Click("Button_Start")
        Dim outputs As (Button As String, Address As Integer, Mark As String, Colour As Color)() =
                       {("Button_Led1_On", 2052, "Label_Led1", Color.Aqua), ("Button_Buzzer_On", 2051, "Label_buzzer", Color.Red)}
        For Each output In outputs
            ' The same button switches its output on and then off, at 2052 for LED1 and 2051 for
            ' the buzzer.
            Click(output.Button)
            WaitFor(Function() Lamp(output.Address) AndAlso Find(Of Label)(output.Mark).ForeColor = output.Colour)
            Click(output.Button)
            WaitFor(Function() Not Lamp(output.Address) AndAlso Find(Of Label)(output.Mark).ForeColor = Color.Black)
        Next
    End Sub

    <Fact>
    Public Sub Led4BlinksWhileRunning()
        Click("Button_Start")
        ' On, then off, then on again: one full blink, each step given up to 5 s.
        WaitFor(Function() Lamp(2055))
        WaitFor(Function() Not Lamp(2055))
        WaitFor(Function() Lamp(2055))
    End Sub

    <Fact>
    Public Sub ClosingWhileRunningEndsTheWorkers()
        Click("Button_Start")
        WaitFor(Function() Workers().All(Function(w) w.IsBusy))
        form.Close()
        ' Checked right after Close with no pumping, so closing must end the workers before it
        ' returns.
        Assert.False(Workers().Any(Function(w) w.IsBusy))
    End Sub
End Class
