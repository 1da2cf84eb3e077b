' One UI thread drives the forms, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 through its controls as a user does. The device is the stand-in of stubs/, attached
''' as LL_USB2K_DEVICE_ID (6129) and found through LD_LIBRARY_PATH.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly form As New Form1()

    Public Sub New()
        ' Showing the form and pumping pending messages once lets its load-time setup run before
        ' any test reads or changes a control.
        form.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    Private Function Find(Of T As Control)(ByVal name As String) As T
        ' The search reaches into nested containers and takes the first match; a misspelt name
        ' fails at index 0 with IndexOutOfRangeException, and a control of the wrong type fails
        ' the cast.
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Private Function Text(ByVal name As String) As String
        Return Find(Of Control)(name).Text
    End Function

    Private Function Enabled(ByVal name As String) As Boolean
        Return Find(Of Control)(name).Enabled
    End Function

    Private Sub AssertEnabled(ByVal expected As Boolean, ByVal ParamArray names() As String)
        For Each name In names
            ' The control's name is the assertion message, so a failure reports which control had
            ' the wrong state.
            Assert.True(Enabled(name) = expected, name)
        Next
    End Sub

    Private Sub Click(ByVal name As String)
        Find(Of Button)(name).PerformClick()
    End Sub

    ''' <summary>
    ''' Whether sign-on succeeded shows only in the Msgs text and in which controls become enabled,
    ''' so tests check those after calling this.
    ''' </summary>
    Private Sub SignOn(ByVal id As String)
        Find(Of TextBox)("txtDevID").Text = id
        Click("btnConnect")
    End Sub

    ''' <summary>
    ''' Clicks Start; while btnScan_Click loops, a timer runs each step a second apart, then clicks
    ''' Stop. Steps only record, since the loop is still inside the click.
    ''' </summary>
    Private Sub Scan(ByVal ParamArray steps() As Action)
        ' Counts the steps already run. For Scan(a, b) the first tick runs a, the second runs b,
        ' and the third clicks Stop, so a scan with N steps lasts about N+1 seconds.
        Dim done As Integer = 0
        Using timer As New Timer With {.Interval = 1000}
            AddHandler timer.Tick, Sub()
                                       If done < steps.Length Then
                                           steps(done)()
                                           done += 1
                                       Else
                                           ' The timer stops before Stop is clicked, so no later
                                           ' tick can click Stop again while the scan loop winds
                                           ' down.
                                           timer.Stop()
                                           Click("btnScanStop")
                                       End If
                                   End Sub
            timer.Start()
            ' Returns only once the loop in the Start handler has ended, after which Using
            ' disposes the timer.
            Click("btnScan")
        End Using
    End Sub

    Private Function Rows(ByVal prefix As String, ByVal count As Integer) As String()
        ' For example, Rows("txtVolts", 3) reads txtVolts0, txtVolts1 and txtVolts2 in that order.
        Return Enumerable.Range(0, count).Select(Function(i) Text(prefix & i)).ToArray()
    End Function

    <Fact>
    Public Sub StartOpensWindowWithScanControlsDisabled()
        Assert.Equal("Model 30x   old DLL usage example    ( 12-8-08 )", form.Text)
        Assert.StartsWith("Replace the ID in the box with your device ID", Text("Msgs"))
        ' Before sign-on every scan control is disabled, and connecting is the only way forward.
        AssertEnabled(False, "btnScan", "btnScanStop", "btnPause", "comboScanChans", "chkCalScan", "comboMainChan")
        Assert.True(Enabled("btnConnect"))
    End Sub

    <Fact>
    Public Sub InitializeSignsOnAndEnablesScanControls()
        SignOn("6129")
        Assert.Contains("SP_Signon success", Text("Msgs"))
        Assert.Contains("Successful initialization", Text("Msgs"))
        AssertEnabled(True, "btnScan", "comboScanChans", "chkCalScan", "comboMainChan")
    End Sub

    <Fact>
    Public Sub InitializeWithUnknownIdFails()
        SignOn("1234")
        Assert.Contains("SP_Signon failed", Text("Msgs"))
        Assert.False(Enabled("btnScan"))
        ' After a failed sign-on the connect button stays enabled, so the user can enter another
        ' ID and try again.
        Assert.True(Enabled("btnConnect"))
    End Sub

    <Fact>
    Public Sub RateIsSentOnlyAfterSignOn()
        Dim comboRate = Find(Of ComboBox)("comboRate")
        ' Changing the selection raises the rate handler, which must send nothing while no device
        ' is signed on.
        comboRate.SelectedIndex = 0
        Assert.DoesNotContain("Rate sent", Text("Msgs"))
        SignOn("6129")
        comboRate.SelectedIndex = 5
        Assert.Contains("Rate sent", Text("Msgs"))
        Assert.Equal(New Drawing.Point(16, 286), Find(Of Panel)("PanelWait").Location)
    End Sub

    <Fact>
    Public Sub ScanChansEnablesFirstRowsAndClearsTheRest()
        ' Seeds a row past the chosen count, so the test can see that the change clears it as well
        ' as disabling it.
        Find(Of TextBox)("txtVolts4").Text = "old"
        ' Index 2 selects three channels, so rows 0 to 2 stay enabled and rows 3 to 7 are
        ' disabled.
        Find(Of ComboBox)("comboScanChans").SelectedIndex = 2
        For i = 0 To 7
            Assert.Equal(i < 3, Enabled("txtVolts" & i))
            Assert.Equal(i < 3, Enabled("txtDig" & i))
        Next
        Assert.Equal("", Text("txtVolts4"))
    End Sub

    <Fact>
    Public Sub CalScanTogglesCalibratingRow()
        Dim chkCalScan = Find(Of CheckBox)("chkCalScan")
        ' Under Mono setting Checked raises no CheckStateChanged; a click sets CheckState, as here.
        chkCalScan.CheckState = CheckState.Checked
        ' Row 7 is the calibrating row, so it is enabled only while the box is checked.
        Assert.True(Enabled("txtVolts7"))
        chkCalScan.CheckState = CheckState.Unchecked
        Assert.False(Enabled("txtVolts7"))
    End Sub

    <Fact>
    Public Sub OneChannelScanReadsMainChannel()
        SignOn("6129")
        Find(Of ComboBox)("comboMainChan").SelectedIndex = 2
        Dim volts As String = Nothing
        Scan(Sub() volts = Text("txtVolts0"))
        ' With one channel selected, the main channel's reading goes into the first row whatever
        ' its index.
        Assert.Equal("1.010000", volts)
    End Sub

    <Fact>
    Public Sub ScanShowsEachChannelAndSubtractsCalibration()
        SignOn("6129")
        Find(Of ComboBox)("comboScanChans").SelectedIndex = 2
        Dim plain() As String = Nothing, calibrated() As String = Nothing
        Scan(Sub() plain = Rows("txtVolts", 3))
        Find(Of CheckBox)("chkCalScan").CheckState = CheckState.Checked
        Scan(Sub() calibrated = Rows("txtVolts", 8))
        Assert.Equal({".010000", ".510000", "1.010000"}, plain)
        ' Each channel loses the calibrating reading shown in row 7; for example, .510000 -
        ' .010000 gives .500000.
        Assert.Equal({".000000", ".500000", "1.000000"}, calibrated.Take(3))
        Assert.Equal(".010000", calibrated(7))
        ' With 6 channels at 50 Hz the second read finds 40 points, 6 2/3 scans: only 6 whole ones are read.
        Find(Of CheckBox)("chkCalScan").CheckState = CheckState.Unchecked
        Find(Of ComboBox)("comboScanChans").SelectedIndex = 5
        Find(Of ComboBox)("comboRate").SelectedIndex = 0
        Dim six() As String = Nothing
        Dim readSix As Action = Sub() six = Rows("txtVolts", 6)
        ' Four reads a second apart let later reads land after partial scans, and the last one
        ' must still show the six channels in their own rows.
        Scan(readSix, readSix, readSix, readSix)
        Assert.Equal({".010000", ".510000", "1.010000", "1.510000", "2.010000", "2.510000"}, six)
    End Sub

    <Fact>
    Public Sub PauseHoldsRowsWhileBufferGrows()
        SignOn("6129")
        Dim before As String = Nothing, paused As String = Nothing, resumed As String = Nothing
        Dim pointsBefore, pointsPaused As Integer
        ' Tick 1 pauses, tick 2 records, tick 3 records and resumes, tick 4 records again, and
        ' tick 5 stops.
        Scan(Sub() Click("btnPause"),
             Sub()
                 before = Text("txtDig0")
                 pointsBefore = CInt(Text("txtBuffPoints"))
             End Sub,
             Sub()
                 paused = Text("txtDig0")
                 pointsPaused = CInt(Text("txtBuffPoints"))
                 Click("btnPause")
             End Sub,
             Sub() resumed = Text("txtDig0"))
        Assert.Equal(before, paused)
        ' A second passes between the two records, so the buffer must grow by more than 50 points
        ' while the rows stay the same.
        Assert.True(pointsPaused > pointsBefore + 50, pointsBefore & " -> " & pointsPaused)
        Assert.NotEqual(paused, resumed)
    End Sub

    <Fact>
    Public Sub StopEndsScanAndEnablesControls()
        SignOn("6129")
        ' With no steps the first tick clicks Stop, about a second after the scan starts.
        Scan()
        Assert.StartsWith("scan stopped", Text("Msgs"))
        AssertEnabled(True, "btnScan", "btnConnect", "btnExit")
        Assert.False(Enabled("btnScanStop"))
    End Sub

    <Fact>
    Public Sub ExitClosesWindow()
        ' A bare Xvfb has no window manager to give the window focus, and Form.ActiveForm is Nothing
        ' until it has focus.
        Diagnostics.Process.Start("xdotool", "search --name ""^Model 30x"" windowfocus --sync").WaitForExit()
        ' Pumps messages so the focus change is seen before Exit is clicked.
        Application.DoEvents()
        Click("btnExit")
        ' Exit disposes the form, so Dispose runs afterwards on a form that is already disposed.
        Assert.True(form.IsDisposed)
    End Sub
End Class
