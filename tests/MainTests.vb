' Drives a shown Main form as a user would. MsgBox is modal: a box that comes up is closed from a
' Windows Forms Timer (under Mono it is a form in Application.OpenForms) and counted.
Public Class MainTests
    Implements IDisposable

    ''' <summary>
    ''' Settings is the application's shared settings object, so every value a test writes here
    ''' stays in place for the form and for later tests until it is set again.
    ''' </summary>
    Private ReadOnly Settings As Global.Teletekst.My.MySettings = Global.Teletekst.My.Settings
    Private form As Main
    Private ReadOnly addresses As New List(Of String)

    Public Sub New()
        ' The tests that reject bad input check that Page and Sec are still these two values
        ' afterwards.
        Settings.Page = 101
        Settings.Sec = 120
        ShowNewMain()
    End Sub

    ' Starts the window anew, as the next run of the program would.
    Private Sub ShowNewMain()
        ' The constructor's first call has no form yet, hence the null check.
        form?.Dispose()
        form = New Main
        ' The WebBrowser keeps its engine in the private webHost field of WebBrowserBase; the
        ' field is swapped for a recorder that still wraps the old value, so the control keeps
        ' working.
        Dim host = GetType(WebBrowserBase).GetField("webHost", BindingFlags.NonPublic Or BindingFlags.Instance)
        host.SetValue(form.WebBrowser1, New AddressRecorder(host.FieldType, host.GetValue(form.WebBrowser1), addresses).GetTransparentProxy())
        ' Show comes after the swap so that an address sent while the form loads is recorded too.
        form.Show()
    End Sub

    ' Under Mono the WebBrowser has no engine and keeps no address: this passes each call of
    ' WebBrowser1 on to Mono's engine and notes the addresses that it is sent to.
    Private Class AddressRecorder
        Inherits RealProxy
        Private ReadOnly engine As Object
        Private ReadOnly addresses As List(Of String)

        Public Sub New(type As Type, engine As Object, addresses As List(Of String))
            MyBase.New(type)
            Me.engine = engine
            Me.addresses = addresses
        End Sub

        ''' <summary>
        ''' Every call is passed on to the wrapped engine by reflection, and its result goes back
        ''' with no out arguments. A Go call also has its first argument noted.
        ''' </summary>
        Public Overrides Function Invoke(message As IMessage) As IMessage
            Dim called = DirectCast(message, IMethodCallMessage)
            If called.MethodName = "Go" Then addresses.Add(called.Args(0).ToString())
            Dim result = called.MethodBase.Invoke(engine, called.Args)
            ' Navigation is wrapped in a further recorder for its INavigation interface, so Go
            ' calls made through it are noted as well.
            If called.MethodName = "get_Navigation" Then result = New AddressRecorder(result.GetType().GetInterface("INavigation"), result, addresses).GetTransparentProxy()
            Return New ReturnMessage(result, Nothing, 0, called.LogicalCallContext, called)
        End Function
    End Class

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    ' Runs act, closing each box it shows; stops Timer1 at the first box so that it shows no more.
    Private Function BoxesShown(act As Action) As Integer
        Dim boxes = 0
        ' A Windows Forms Timer only ticks while messages are pumped, which happens inside a box's
        ' modal loop or in PumpFor.
        Using closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        ' ToList copies the open forms first, because closing a
                                        ' box while going through OpenForms itself would change
                                        ' that collection mid-loop.
                                        For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) Not TypeOf f Is Main).ToList()
                                            form.Timer1.Stop()
                                            boxes += 1
                                            box.Close()
                                        Next
                                    End Sub
            closer.Start()
            act()
        End Using
        ' The count is read after closer is disposed, so a box that comes up after act returns is
        ' not counted.
        Return boxes
    End Function

    Private Sub PumpFor(milliseconds As Integer)
        ' This loop pumps messages on the test thread, so the form's timer and the closer can tick
        ' while it runs.
        Dim until = Now.AddMilliseconds(milliseconds)
        Do While Now < until
            Application.DoEvents()
        Loop
    End Sub

    <Fact>
    Public Sub StartFillsTheBoxesFromTheSettingsAndRunsTheTimer()
        Settings.Page = 345
        Settings.Sec = 67
        ShowNewMain()
        Assert.Equal("345", form.TextBox1.Text)
        Assert.Equal("67", form.TextBox2.Text)
        Assert.Equal("http://teletekst-data.nos.nl/webplus?p=345", addresses.Last())
        Assert.True(form.Timer1.Enabled)
        ' The starting interval is 60000 ms even though Sec holds 67.
        Assert.Equal(60000, form.Timer1.Interval)
    End Sub

    <Fact>
    Public Sub ChangeSetsTheTimerAndBothSettings()
        form.TextBox1.Text = "345"
        form.TextBox2.Text = "67"
        Assert.Equal(0, BoxesShown(AddressOf form.Button1.PerformClick))
        ' 67 seconds becomes 67 × 1000 = 67000 ms.
        Assert.Equal(67000, form.Timer1.Interval)
        Assert.Equal(345, Settings.Page)
        Assert.Equal(67, Settings.Sec)
    End Sub

    <Fact>
    Public Sub ChangeWithABadPageOrTimeShowsABoxAndSetsNothing()
        ' 3000000 seconds is 3,000,000,000 ms, which lies beyond Integer's top of 2,147,483,647.
        For Each entry In {({"", "67"}), ({"345", "x"}), ({"345", "0"}), ({"345", "3000000"})}
            form.TextBox1.Text = entry(0)
            form.TextBox2.Text = entry(1)
            Assert.Equal(1, BoxesShown(AddressOf form.Button1.PerformClick))
            Assert.Equal(60000, form.Timer1.Interval)
            Assert.Equal(101, Settings.Page)
            Assert.Equal(120, Settings.Sec)
        Next
    End Sub

    <Fact>
    Public Sub TimerTickShowsABoxOnlyForABadPage()
        ' A 50 ms interval gives several ticks within 300 ms, and page 101 is valid, so no box
        ' comes up.
        form.Timer1.Interval = 50
        Assert.Equal(0, BoxesShown(Sub() PumpFor(300)))
        form.TextBox1.Text = ""
        ' The first box stops Timer1, so one second of ticks with an empty page gives exactly one
        ' box.
        Assert.Equal(1, BoxesShown(Sub() PumpFor(1000)))
    End Sub

    <Fact>
    Public Sub WindowOnTopFollowsTheBox()
        form.CheckBox1.Checked = True
        Assert.True(form.TopMost)
        form.CheckBox1.Checked = False
        Assert.False(form.TopMost)
    End Sub

    <Fact>
    Public Sub HelpShowsABox()
        Assert.Equal(1, BoxesShown(AddressOf form.Button2.PerformClick))
    End Sub

    <Fact>
    Public Sub SettingsChangedInARunAreSavedAtCloseAndFillTheNextStart()
        ' The saved values are made different from those the run sets, so the final asserts can
        ' only pass if the run saved.
        Settings.Page = 1
        Settings.Sec = 1
        Settings.Save()
        Using driver As New Timer With {.Interval = 100}
            AddHandler driver.Tick, Sub()
                                        driver.Stop()
                                        ' This is the default instance that MyApplication.Main
                                        ' shows, not the test's form.
                                        Dim shown = Global.Teletekst.My.Forms.Main
                                        shown.TextBox1.Text = "345"
                                        shown.TextBox2.Text = "67"
                                        shown.Button1.PerformClick()
                                        shown.Close()
                                    End Sub
            driver.Start()
            ' Main runs its own message loop and returns once the driver closes the shown form.
            Global.Teletekst.My.MyApplication.Main({})
        End Using
        ' Reload reads back the stored values, so the new form is filled with what was saved at
        ' close.
        Settings.Reload()
        ShowNewMain()
        Assert.Equal("345", form.TextBox1.Text)
        Assert.Equal("67", form.TextBox2.Text)
    End Sub
End Class
