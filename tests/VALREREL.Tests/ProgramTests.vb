Imports System.Text.RegularExpressions

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The main window's jobs, run through the program as it starts itself, talking to the meter
''' stand-in on /dev/ttyS90 over the serial line stand-in.
''' </summary>
Public Class ProgramTests

    <Fact> Public Sub StartCreatesTheMainWindowAndShowsTheConnectionDialog()
        Assert.True(Program.Value.IsAlive)
        Dim dlg As frmCommSetup = [Global].hCommSetup
        Assert.NotNull(dlg)
        Assert.IsType(Of frmControl)([Global].hControl)
        Assert.Contains(Port, dlg.cmbAvailablePorts.Items.Cast(Of String)())
        Assert.Equal({"4800", "9600", "19200", "38400", "57600", "115200"}, dlg.cmbBaudRate.Items.Cast(Of String)())
        Assert.Equal("9600", dlg.cmbBaudRate.Text)
    End Sub

    <Fact> Public Sub ConnectReadsTheUnitsSetup()
        Dim form As frmControl = Connected()
        Assert.Matches("^\d\d [A-Z]{3} \d{4} \d\d:\d\d:\d\d$", form.txtClock.Text)
        Assert.Contains(form.cmbLogInt.Text, form.cmbLogInt.Items.Cast(Of String)())
        Assert.Contains(form.cmbMeasure.Text, form.cmbMeasure.Items.Cast(Of String)())
        Assert.True(form.nud4Madis.Value > 0 AndAlso form.nud20Madis.Value > 0 AndAlso form.nudProbeLevel.Value > 0)
        Assert.Matches("^\d+\.\d$", form.txtBattery.Text)
        Assert.StartsWith("MEASURE ", form.txtProbeValue.Text)
        Assert.Equal(Port, VALREREL.My.Settings.comPort)
    End Sub

    <Fact> Public Sub DialogCancelAsksAndABadBaudRateKeepsTheDialog()
        Dim form As frmControl = Connected()
        OnUi(form, Sub() form.miCloseConnection.PerformClick())
        Post(form, Sub() form.miNewConnection.PerformClick())
        ' The dialog is kept in dlg and used again after the second Dialog call, so the same
        ' dialog object must come back each time. Cancel asks before exiting, and answering No
        ' closes it but leaves the window disconnected.
        Dim dlg As frmCommSetup = Dialog()
        Post(dlg, Sub() dlg.btnCancel.PerformClick())
        Assert.Contains("Are you sure you want to exit?", Answer("No"))
        Assert.True(WaitFor(Function() Not dlg.Visible))
        Assert.Equal("Disconnected", form.lblStatus.Text)
        Post(form, Sub() form.miNewConnection.PerformClick())
        Dialog()
        ' A baud rate of "fast" gets a message and keeps the dialog open and the window
        ' disconnected; 9600 is restored before connecting again.
        OnUi(dlg, Sub() dlg.cmbBaudRate.Text = "fast")
        Post(dlg, Sub() dlg.btnOk.PerformClick())
        Answer("OK")
        Assert.True(dlg.Visible)
        Assert.Equal("Disconnected", form.lblStatus.Text)
        OnUi(dlg, Sub() dlg.cmbBaudRate.Text = "9600")
        Connected()
    End Sub

    <Fact> Public Sub RefreshReadsTheSetupAgain()
        Dim form As frmControl = Connected()
        Dim before As String = form.txtClock.Text
        ' Waits over a second so the unit's clock, read to the second, gives a different text when
        ' read again.
        Thread.Sleep(1100)
        OnUi(form, Sub() form.btnRefreshSetup.PerformClick())
        ' The button stays disabled while the read runs and comes back only with the new clock
        ' shown; New Connection must be enabled by then.
        Assert.False(form.btnRefreshSetup.Enabled)
        Assert.True(WaitFor(Function() form.btnRefreshSetup.Enabled AndAlso form.txtClock.Text <> before), "the clock was not read again")
        Assert.True(form.miNewConnection.Enabled)
    End Sub

    <Fact> Public Sub ApplySendsEachChangeInOrderAndReadsTheSetupBack()
        Dim form As frmControl = Connected()
        ' Each new value differs from what the unit reported, so every control really changes. For
        ' example, a log interval of 15 becomes 20, and any other value becomes 15.
        Dim logInt As String = If(form.cmbLogInt.Text = "15", "20", "15")
        Dim measure As String = If(form.cmbMeasure.Text = "120", "180", "120")
        Dim madis4 As Decimal = form.nud4Madis.Value + 10
        Dim reject As String = If(form.cmbReject.Text = "2", "0", "2")
        OnUi(form, Sub()
                       form.tcMain.SelectedTab = form.tpSetup
                       form.cmbLogInt.Text = logInt
                       form.cmbMeasure.Text = measure
                       form.nud4Madis.Value = madis4
                       form.cmbReject.Text = reject
                       form.nudClockUp.Value = 30
                   End Sub)
        ' A red indicator marks the logging interval as changed but not yet sent.
        Assert.Equal(Color.Red, form.lblIndLI.BackColor)
        OnUi(form, Sub() form.btnApplySetup.PerformClick())
        Dim sent As New List(Of String)
        ' Records each new command label as it appears, skipping one equal to the label just
        ' before, until Apply is enabled again and the indicator is hidden. The expected order
        ' puts the clock first and the measure period ahead of the logging interval.
        Assert.True(WaitFor(Function()
                                Dim current As String = form.lblCurrentCommand.Text
                                If current <> "" AndAlso (sent.Count = 0 OrElse sent.Last() <> current) Then sent.Add(current)
                                Return form.btnApplySetup.Enabled AndAlso Not form.lblIndLI.Visible
                            End Function, 40), "the setup was not applied and read back")
        Assert.Equal({"Adjust Clock UP", "Measure Period", "Logging Interval", "4 mA Distance", "Std Deviation Rejection"}, sent)
        Assert.Equal(Color.Lime, form.lblIndLI.BackColor)
        Assert.Contains("LOGINT = " & logInt & " MIN", form.lblCmdStatus.Text)
        Assert.Contains("REJECT = " & reject, form.lblCmdStatus.Text)
        Assert.Equal(madis4, form.nud4Madis.Value)
        Dim unitClock As Date = Date.ParseExact(form.txtClock.Text, "dd MMM yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        Assert.InRange((unitClock - Date.Now).TotalSeconds, 20, 40)
    End Sub

    <Fact> Public Sub ApplyRefusesALoggingIntervalBelowTheMeasurePeriod()
        Dim form As frmControl = Connected()
        Dim logInt As String = form.cmbLogInt.Text
        Dim measure As String = form.cmbMeasure.Text
        OnUi(form, Sub()
                       form.tcMain.SelectedTab = form.tpSetup
                       ' A 1 minute logging interval is shorter than a 120 second measure period,
                       ' so Apply is refused with a message and both buttons stay enabled.
                       form.cmbLogInt.Text = "1"
                       form.cmbMeasure.Text = "120"
                   End Sub)
        Post(form, Sub() form.btnApplySetup.PerformClick())
        Assert.Contains("Logging interval cannot be less than measure period", Answer("OK"))
        Assert.True(form.btnApplySetup.Enabled AndAlso form.btnRefreshSetup.Enabled)
        ' The values read from the unit are put back, and the private MarkSetupInputsAsClean is
        ' called on the UI thread through CallPrivate.
        OnUi(form, Sub()
                       form.cmbLogInt.Text = logInt
                       form.cmbMeasure.Text = measure
                       CallPrivate(form, "MarkSetupInputsAsClean")
                   End Sub)
    End Sub

    <Fact> Public Sub SetupInputIsCheckedAgainstTheRangeOfItsControl()
        Dim form As frmControl = Connected()
        ' IsValidSetupInput is private, so it is reached through CallPrivate. The clock range
        ' admits 10 but not 31, and an empty string fails for the probe level.
        Dim valid As Func(Of String, frmControl.Control, Boolean) = Function(input, source) CBool(CallPrivate(form, "IsValidSetupInput", input, source))
        Assert.True(valid("10", frmControl.Control.CLOCK))
        Assert.False(valid("31", frmControl.Control.CLOCK))
        Assert.True(valid("500", frmControl.Control.MADIS4))
        Assert.True(valid("1200", frmControl.Control.MADIS20))
        Assert.True(valid("600", frmControl.Control.PROBELEVEL))
        Assert.False(valid("", frmControl.Control.PROBELEVEL))
    End Sub

    <Fact> Public Sub LoggedDownloadWritesTheRecordsToTheFile()
        Dim form As frmControl = Connected()
        Dim dir As String = TempFolder()
        Dim file As String = Path.Combine(dir, "logged.txt")
        OnUi(form, Sub()
                       form.tcMain.SelectedTab = form.tpDownload
                       ' Picks format 3 unless it is already chosen, in which case it picks 2, so
                       ' the value always changes; the record pattern checked at the end is chosen
                       ' from the same value.
                       form.cmbDownFormat.Text = If(form.cmbDownFormat.Text = "3", "2", "3")
                       form.txtDownloadDir.Text = dir
                       form.txtDFileName.Text = "logged"
                       form.rbHours.Checked = True
                       form.cmbDownloadHrs.Text = "2"
                   End Sub)
        Dim format As String = form.cmbDownFormat.Text
        ' Waits three seconds before the download is started.
        Thread.Sleep(3000)
        Post(form, Sub() form.btnDownload.PerformClick())
        Assert.Contains("Continue with download?", Answer("OK"))
        Assert.True(WaitFor(Function() IO.File.Exists(file) AndAlso form.btnDownload.Enabled, 30), "no file was written")
        Dim records As String() = IO.File.ReadAllLines(file)
        Assert.All(records, Sub(r) Assert.Contains(";", r))
        Assert.Matches(If(format = "3", "^\d\d/\d\d/\d\d;\d\d:\d\d;\d+$", "^\d{4}-\d\d-\d\d;\d\d:\d\d:\d\d;\d\.\d{3}$"), records(0))
        Assert.EndsWith(";E", records.Last())
        Assert.Contains("DOWNLOAD 2 HOURS", form.txtReceive.Text)

        ' A second download to the same file asks before overwriting; answering No must leave the
        ' file's lines as they were.
        Post(form, Sub() form.btnDownload.PerformClick())
        Answer("OK")
        Assert.Contains("already exists", Answer("No"))
        Assert.Equal(records, IO.File.ReadAllLines(file))
        OnUi(form, Sub() form.btnClear.PerformClick())
        Assert.Equal("", form.txtReceive.Text)
    End Sub

    <Fact> Public Sub RealTimeShowsEachLineAndSavesThem()
        Dim form As frmControl = Connected()
        Dim dir As String = TempFolder()
        Dim file As String = Path.Combine(dir, "rt.txt")
        OnUi(form, Sub()
                       form.tcMain.SelectedTab = form.tpView
                       form.cbRTSave.Checked = True
                       form.txtRTDownloadDir.Text = dir
                       form.txtRTFileName.Text = "rt"
                       ' Format 10 lines look like "15/12/2026 TIDE AT 15:34:07 T=2.345".
                       form.cmbOutputFormat.Text = "10"
                   End Sub)
        Thread.Sleep(3000)
        OnUi(form, Sub() form.cmbOutputInterval.Text = "5")
        Assert.True(WaitFor(Function() Regex.IsMatch(form.lblRTTime.Text, "^\d\d:\d\d:\d\d$") AndAlso Regex.IsMatch(form.lblRTTide.Text, "^\d\.\d{3} m$")), "no line was shown")
        ' While real-time output runs, the setup tab is disabled.
        Assert.False(form.tpSetup.Enabled)
        ' A busy window lets two readings or more come in one chunk: none of them is lost.
        OnUi(form, Sub() Thread.Sleep(11000))
        Assert.True(WaitFor(Function() IO.File.Exists(file), 100), "the lines were not saved")
        Dim lines As String() = IO.File.ReadAllLines(file)
        ' Eleven saved lines are expected, each in format 10, with no two readings run together.
        Assert.Equal(11, lines.Length)
        Assert.All(lines, Sub(l) Assert.Matches("^\d\d/\d\d/\d{4} TIDE AT \d\d:\d\d:\d\d T=\d\.\d{3}$", l))
        ' The time starts at index 19, after ten characters of date and nine of " TIDE AT ", and
        ' is eight characters long. Consecutive times must be 4 to 6 seconds apart for a 5 second
        ' interval.
        Dim times As Date() = lines.Select(Function(l) Date.Parse(l.Substring(19, 8))).ToArray()
        Assert.All(times.Skip(1).Zip(times, Function(t, previous) (t - previous).TotalSeconds), Sub(gap) Assert.InRange(gap, 4, 6))
        ' Interval 0 stops the output, clears the shown time, and enables the setup tab and the
        ' format box again.
        OnUi(form, Sub() form.cmbOutputInterval.Text = "0")
        Assert.Equal("", form.lblRTTime.Text)
        Assert.True(form.tpSetup.Enabled AndAlso form.cmbOutputFormat.Enabled)
    End Sub

    <Fact> Public Sub CloseAndNewConnection()
        Dim form As frmControl = Connected()
        OnUi(form, Sub() form.miCloseConnection.PerformClick())
        Assert.Equal("Disconnected", form.lblStatus.Text)
        ' With the connection closed, all three group boxes are disabled while New Connection
        ' stays enabled.
        Assert.False(form.gbSetupConfig.Enabled OrElse form.gbDownload.Enabled OrElse form.gbRealTime.Enabled)
        Assert.True(form.miNewConnection.Enabled)
        Post(form, Sub() form.miNewConnection.PerformClick())
        Dim dlg As frmCommSetup = Dialog()
        ' Clearing the clock box before OK means any clock text seen afterwards was written by the
        ' new connection.
        OnUi(form, Sub() form.txtClock.Text = "")
        Post(dlg, Sub() dlg.btnOk.PerformClick())
        Connected()
        Assert.True(form.Enabled AndAlso form.gbSetupConfig.Enabled)
    End Sub

    <Fact> Public Sub AboutOpensAgainAfterItWasClosed()
        Dim form As frmControl = Connected()
        OnUi(form, Sub() form.miAbout.PerformClick())
        Assert.True(WaitFor(Function() [Global].hAbout IsNot Nothing AndAlso [Global].hAbout.Visible), "About did not open")
        Dim first As frmAbout = [Global].hAbout
        Assert.StartsWith("Version ", first.lblVersion.Text)
        OnUi(first, Sub() first.btnOk.PerformClick())
        Assert.True(WaitFor(Function() first.IsDisposed), "About did not close")
        OnUi(form, Sub() form.miAbout.PerformClick())
        ' The first About form is disposed once closed, so the second click must create a new
        ' instance rather than show the old one.
        Assert.True(WaitFor(Function() [Global].hAbout IsNot first AndAlso [Global].hAbout.Visible), "About did not open again")
        OnUi([Global].hAbout, Sub() [Global].hAbout.Close())
    End Sub

End Class
