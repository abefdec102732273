Imports System.Reflection

''' <summary>
''' The rules the jobs rest on, through the forms' and the library's own code. Calls that may show
''' a message box run on a thread of their own, and the test answers the box.
''' </summary>
Public Class RuleTests

    ''' <summary>
    ''' Builds a setup report as the unit sends it, joined with CRLF, with a blank line after the
    ''' clock and a trailing line break. Only the LOGINT line comes from the caller, so a test can
    ''' make that one line malformed.
    ''' </summary>
    Private Shared Function Report(ByVal logInt As String) As String
        Return String.Join(vbCrLf, {"CLOCK = 15 DEC 2026 15:34:07", "", "UNIT = TIDE", "LOGGED = 3 RECORDS", logInt,
            "MEASURE = 60 SEC", "OUTINT = 5 SEC", "OUTPORT = RS232", "OUTFMT = 9", "DOWNLFMT = 2", "MEMORY = 97",
            "4MADIS = 150 CM", "20MADIS = 1200 CM", "PROBLEVL = 600 CM", "REJECT = 1", "UPTIME = 3 MIN",
            "BATTERY = 12.6 V DC", "PROBE STATUS = SLEEP 2.345 M/S", ""})
    End Function

    ''' <summary>
    ''' Each row gives a format, a received line, and the expected time and tide. Format 9 carries
    ''' the tide in millimetres, so 2345 reads back as 2.345. A format 2 line under format 1 leaves
    ''' both outputs at "kept", while the OUTINT echo under format 2 sets both to empty.
    ''' </summary>
    <Theory>
    <InlineData("1", "15 12 2026 15 34 07 2.345", "15:34:07", "2.345")>
    <InlineData("2", "15:34:07 2.345", "15:34:07", "2.345")>
    <InlineData("3", "15/12/2026 15:34:07 2.345", "15:34:07", "2.345")>
    <InlineData("5", "2.345 M 15:34:07", "15:34:07", "2.345")>
    <InlineData("9", "15/12/2026 AT 15:34:07 MM 2345", "15:34:07", "2.345")>
    <InlineData("10", "15/12/2026 TIDE AT 15:34:07 T=2.345", "15:34:07", "2.345")>
    <InlineData("1", "15:34:07 2.345", "kept", "kept")>
    <InlineData("2", "OUTINT = 5 SEC", "", "")>
    Public Sub RetrieveTimeAndTideReadsTheFieldsOfEachFormat(ByVal format As String, ByVal line As String, ByVal time As String, ByVal tide As String)
        Dim form As New frmControl()
        form.cmbOutputFormat.Text = format
        ' Both outputs start as "kept", so a call that leaves them untouched can be told apart
        ' from one that clears them.
        Dim t As String = "kept", h As String = "kept"
        form.RetrieveTimeAndTide(line, t, h)
        Assert.Equal(time, t)
        Assert.Equal(tide, h)
    End Sub

    <Fact> Public Sub FilterListKeepsTheDownloadFromTheFirstChunkHoldingASemicolon()
        Dim form As New frmControl()
        ' The chunks keep their own CRLF, and the first chunk holding a semicolon is the first
        ' record.
        Dim received As New ArrayList({"DOWNLOAD 2 HOURS" & vbCrLf, "01/12/26;10:00;2345" & vbCrLf, "no record" & vbCrLf, "01/12/26;10:15;2301;E"})
        form.GetType().GetField("_alReceivedData", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(form, received)
        ' FilterList drops the chunks before the first one holding ";" and keeps every chunk after
        ' it, even "no record".
        CallPrivate(form, "FilterList")
        Assert.Equal({"01/12/26;10:00;2345" & vbCrLf, "no record" & vbCrLf, "01/12/26;10:15;2301;E"}, received.Cast(Of String)())
        received.RemoveAt(2)
        received.RemoveAt(0)
        ' Only "no record" is left, and since no chunk holds a semicolon, the whole list is
        ' emptied.
        CallPrivate(form, "FilterList")
        Assert.Empty(received)
    End Sub

    <Fact> Public Sub ParseSetupReadsEveryFieldOfAReport()
        Dim setup As New VALRERELSetup(Report("LOGINT = 10 MIN"))
        setup.ParseSetup()
        ' The clock keeps its text. The battery loses " V DC", and the probe value loses the "/S"
        ' after M.
        Assert.Equal("15 DEC 2026 15:34:07", setup.Clock)
        Assert.Equal({"10", "60", "5", "9", "2", "150", "1200", "600", "1", "12.6"},
                     {setup.LogInt, setup.Measure, setup.OutInt, setup.OutFormat, setup.DownloadFormat, setup.Madis4, setup.Madis20, setup.ProbeLevel, setup.Reject, setup.Battery})
        Assert.Equal("SLEEP 2.345 M", setup.ProbeValue)
        ' The copy constructor must carry the parsed fields over.
        Dim copy As New VALRERELSetup(setup)
        Assert.Equal(setup.Clock & setup.LogInt & setup.Battery & setup.ProbeValue, copy.Clock & copy.LogInt & copy.Battery & copy.ProbeValue)
    End Sub

    <Fact> Public Sub ParseSetupStopsAtALineTooShort()
        Dim setup As New VALRERELSetup(Report("LOGINT"))
        ' A LOGINT line with no value brings a message, so parsing runs on its own thread while OK
        ' is answered. Fields before that line are set, and those after it stay Nothing.
        Dim parse As Thread = Start(AddressOf setup.ParseSetup)
        Answer("OK")
        parse.Join()
        Assert.Equal("15 DEC 2026 15:34:07", setup.Clock)
        Assert.Null(setup.LogInt)
        Assert.Null(setup.Battery)
    End Sub

    <Fact> Public Sub BlankElementsAndFileNames()
        ' Global's version drops empty strings and bare line breaks but keeps a single space; the
        ' setup's own version is checked only on empty strings.
        Assert.Equal({"a", " ", "b"}, [Global].RemoveBlankElements({"a", "", vbCr, vbLf, vbCrLf, " ", "b"}).Cast(Of String)())
        Assert.Equal({"a", "b"}, VALRERELSetup.RemoveBlankElements({"", "a", "", "b"}).Cast(Of String)())
        ' A name made of digits passes, while a dot or a backslash makes it invalid.
        Assert.True([Global].IsValidFileName("151226"))
        Assert.False([Global].IsValidFileName("a.b"))
        Assert.False([Global].IsValidFileName("data\151226"))
    End Sub

    <Fact> Public Sub WriteAsksBeforeOverwritingAndAppendAddsLines()
        Dim file As String = Path.Combine(TempFolder(), "list.txt")
        ' The items carry their own CRLF and are written as they stand.
        [Global].WriteListToFile(New ArrayList({"a;1" & vbCrLf, "b;E" & vbCrLf}), file)
        Assert.Equal("a;1" & vbCrLf & "b;E" & vbCrLf, IO.File.ReadAllText(file))
        ' Writing over an existing file asks first, and answering No leaves the file alone.
        Dim write As Thread = Start(Sub() [Global].WriteListToFile(New ArrayList({"c"}), file))
        Assert.Contains("already exists", Answer("No"))
        write.Join()
        [Global].AppendListToFile(New ArrayList({"10:00 2.1", "10:05 2.2"}), file)
        ' The appended items carry no line break yet come back as separate lines, so
        ' AppendListToFile ends each one with a break.
        Assert.Equal({"a;1", "b;E", "10:00 2.1", "10:05 2.2"}, IO.File.ReadAllLines(file))
        ' An empty list gets the "No data was found" message instead of a write.
        write = Start(Sub() [Global].WriteListToFile(New ArrayList(), file))
        Assert.Contains("No data was found", Answer("OK"))
        write.Join()
    End Sub

    <Fact> Public Sub ProbeStatusShowsItsNote()
        Dim form As New frmControl()
        form.txtProbeValue.Text = "SLEEP 2.345 M"
        ' The note follows the probe text as soon as it is set: SLEEP and PROBE ERROR each name
        ' their mode, and a MEASURE value leaves it empty.
        Assert.Contains("SLEEP mode", form.LabelRTsleepMsg.Text)
        form.txtProbeValue.Text = "PROBE ERROR"
        Assert.Contains("PROBE ERROR mode", form.LabelRTsleepMsg.Text)
        form.txtProbeValue.Text = "MEASURE 2.345 M"
        Assert.Equal("", form.LabelRTsleepMsg.Text)
    End Sub

    <Fact> Public Sub AnInvalidFileNameGetsTheMessageAndTheDefaultName()
        Dim form As New frmControl()
        form.txtDFileName.Text = "a.b"
        ' The LostFocus handler is called directly on its own thread. A name with a dot brings the
        ' message, and the box is then reset to today's date as ddMMyy.
        Dim leave As Thread = Start(Sub() CallPrivate(form, "txtDFileName_LostFocus", form, EventArgs.Empty))
        Assert.Contains("Invalid Win32 filename", Answer("OK"))
        leave.Join()
        Assert.Equal(Date.Now.ToString("ddMMyy"), form.txtDFileName.Text)
    End Sub

    <Fact> Public Sub AnIntervalWithoutAFormatGetsTheMessage()
        Dim form As New frmControl()
        ' Index 2 is chosen while no output format is set, so the message comes up, the choice
        ' falls back to index 0, and the mode stays NONE.
        Dim choose As Thread = Start(Sub() form.cmbOutputInterval.SelectedIndex = 2)
        Assert.Contains("Please select output format first", Answer("OK"))
        choose.Join()
        Assert.Equal(0, form.cmbOutputInterval.SelectedIndex)
        Assert.Equal(frmControl.Mode.NONE, form.GetType().GetField("_eMode", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form))
    End Sub

End Class
