' Drives the KARL form the way a user would and checks the orders it writes to KARLtoHANS, the
' count it shows from EdelweissFound and the state its entry point opens with. The constructor
' gives each test a new window and its own BEWISE_VARIABLES path, and Dispose releases the window.
' Changes made elsewhere reach the form only as posted messages, so tests pump them through
' WaitFor. Parallel runs stay off because the environment variable is process-wide.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class KarlTests
    Implements IDisposable

    Private Window As Form

    Public Sub New()
        ' A new GUID for each test keeps values written by one test from being read by the next,
        ' and the variable is set before the form is created.
        Environment.SetEnvironmentVariable("BEWISE_VARIABLES", Path.Combine(Path.GetTempPath(), "KARL-tests-" & Guid.NewGuid().ToString("N")))
        ' As Application.Run does for the program: changes made elsewhere are raised on this thread.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Window = New Global.KARL.KARL()
        Window.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Window.Dispose()
    End Sub

    Private Function Find(Of T)(ByVal name As String) As T
        ' Finds controls inside nested containers too and takes the first match, so an unknown
        ' name fails with an index error instead of returning Nothing.
        Return CType(CObj(Window.Controls.Find(name, True)(0)), T)
    End Function

    Private Function StatusLabel(ByVal name As String) As ToolStripStatusLabel
        Return CType(Find(Of StatusStrip)("StatusStrip1").Items(name), ToolStripStatusLabel)
    End Function

    Private Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        ' Polls every 20 ms for up to five seconds, running DoEvents so that posted change
        ' handlers execute, and fails the test if the condition never holds.
        Dim deadline As DateTime = DateTime.Now.AddSeconds(5)
        While Not condition() AndAlso DateTime.Now < deadline
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Assert.True(condition())
    End Sub

    <Fact>
    Public Sub StartOpensTheWindowWithItsStatusStripAndTheSpeedButtonsOff()
        ' The timer cannot tick until the entry point's message loop runs. It reads the form found
        ' there and then closes it, which lets Invoke return with seen filled.
        Window.Close()
        Dim seen As Object() = Nothing
        Dim look As New System.Windows.Forms.Timer With {.Interval = 200, .Enabled = True}
        AddHandler look.Tick, Sub()
                                  look.Stop()
                                  Window = Application.OpenForms("KARL")
                                  seen = {StatusLabel("ToolStripStatusLabel1").Text, StatusLabel("ToolStripStatusLabel3").Text, StatusLabel("ToolStripStatusLabel2").Text,
                                          Find(Of PictureBox)("PictureBox3").Image IsNot Nothing, Find(Of Button)("CountFaster").Enabled, Find(Of Button)("SlowDown").Enabled}
                                  Window.Close()
                              End Sub
        GetType(Global.KARL.KARL).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        Assert.Equal(New Object() {"Version 1.0.0.0 ", "Copyright © Landevex   ", "Go Landevex", True, False, False}, seen)
    End Sub

    <Fact>
    Public Sub OrdersAreWrittenToKARLtoHANSAndSwitchTheSpeedButtons()
        Dim order As var_STRING = New FunctionsClass().New_var_STRING("KARLtoHANS")
        Find(Of Button)("StartCounting").PerformClick()
        Assert.Equal("Start", order.Value)
        Assert.True(Find(Of Button)("CountFaster").Enabled)
        Find(Of Button)("CountFaster").PerformClick()
        Assert.Equal("Faster", order.Value)
        Find(Of Button)("SlowDown").PerformClick()
        Assert.Equal("Slower", order.Value)
        Find(Of Button)("StopCounting").PerformClick()
        Assert.Equal("Stop", order.Value)
        Assert.False(Find(Of Button)("SlowDown").Enabled)

        ' An order written by another program switches them too.
        order.Value = "Start"
        ' The form reacts only once the posted change is pumped, so the test waits here instead of
        ' asserting at once.
        WaitFor(Function() Find(Of Button)("SlowDown").Enabled)
    End Sub

    <Fact>
    Public Sub ACountWrittenByHansIsShown()
        Dim counter As var_INTEGER = New FunctionsClass().New_var_INTEGER("EdelweissFound")
        counter.Value = 1234
        WaitFor(Function() Find(Of Label)("LandevexLabel").Text = "1234")
    End Sub

    <Fact>
    Public Sub TheLinkStartsIexploreAndIsMarkedVisited()
        StatusLabel("ToolStripStatusLabel2").PerformClick()
        Assert.True(StatusLabel("ToolStripStatusLabel2").LinkVisited)
    End Sub

End Class
