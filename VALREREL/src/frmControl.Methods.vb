' Drives the control form for a serial-connected VALREREL unit: it starts the form in a
' disconnected state, opens or reconnects a VALRERELSession on the chosen port, and moves setup
' values between the form's inputs and the session's VALRERELSetup. Setup changes are sent one
' dirty input at a time, and each input's Tag acts as its dirty flag. Received lines are trimmed
' and split into time and tide fields according to the selected output format. Three WinForms
' timers track session time, port activity and pauses. A worker thread appends buffered real-time
' lines to a file.
Imports IXROBEX
Imports System.Threading

Partial Public Class frmControl
  Inherits Form

#Region "Setup Methods"

  ''' Initialise
  ''' Initialises the form and creates an instance of the VALRERELSetup.
  ''' Also set the default download directory.
  Private Sub Initialise()
    ' Startup order matters: the ranges must exist before any input is validated, and the controls
    ' stay disabled until a connection is made. The modal COM setup dialog is shown last, once all
    ' lists and the setup object exist.
    [Global].hControl = Me
    _clrClean = Color.Lime
    _clrDirty = Color.Red
    _bIsFirstSetup = True
    btnRefreshSetup.Enabled = False
    btnApplySetup.Enabled = False
    _dTimeOut = 5
    _iRTFlushLimit = 10
    InitialiseRanges()
    _eMode = frmControl.Mode.NONE
    DisableControl()
    HideTime()
    InitialiseDirectory()
    'set the default file to the current date
    txtDFileName.Text = GenerateFileName()
    txtRTFileName.Text = GenerateFileName()
    _sFileExtension = ".txt"
    _setup = New VALRERELSetup()
    _alReceivedData = New ArrayList()
    _alRealTimeData = New ArrayList()
    _alRealTimeFlushData = New ArrayList()
    ShowCOMSetupDialog()
  End Sub

  ''' <summary>
  ''' Shuts down in dependency order: it drops the data lists, stops the timers, closes the serial
  ''' port before disposing it, disposes the session and finally the form itself.
  ''' </summary>
  Private Sub Finalise()
    If cmbOutputInterval.SelectedIndex <> 0 Then
    End If

    If Me._alReceivedData IsNot Nothing Then
      _alReceivedData = Nothing
    End If

    If _alRealTimeFlushData IsNot Nothing Then
      _alRealTimeFlushData = Nothing
    End If

    If Me._tmrSession IsNot Nothing Then
      _tmrSession.Dispose()
    End If

    If _tmrPortActivity IsNot Nothing Then
      _tmrPortActivity.Dispose()
    End If

    If _tmrPause IsNot Nothing Then
      _tmrPause.Dispose()
    End If
    If rs232 IsNot Nothing Then
      If rs232.IsOpen Then
        rs232.Close()
      End If
      rs232.Dispose()
    End If

    If (_session IsNot Nothing) Then
      _session.Dispose()
    End If
    Me.Dispose()
  End Sub

  Private Sub InitialiseDirectory()
    Try
      ' Both paths end in a backslash and sit under the executable's folder.
      txtDownloadDir.Text = Application.StartupPath + "\data\logged\"
      txtRTDownloadDir.Text = Application.StartupPath + "\data\realtime\"
    Catch e As Exception
      MsgBox(e.Message)
    End Try

  End Sub

  Private Sub OpenFolderDialog()
    Dim folderdlg As New FolderBrowserDialog()
    'initialise
    Try
      folderdlg.Description = "Please select or create a folder to where the logged data will be saved."
      folderdlg.SelectedPath = Me.txtDownloadDir.Text
      'now open the folder browser and see if the want the default or not
      If folderdlg.ShowDialog <> DialogResult.OK Then Exit Sub
      'ok at this point update the dir text edit box
      txtDownloadDir.Text = folderdlg.SelectedPath

    Catch e As Exception
      MsgBox(e.Message)
    Finally
      folderdlg.Dispose()
    End Try
  End Sub

  Private Sub OpenRTFolderDialog()
    Dim folderdlg As New FolderBrowserDialog()
    'initialise
    Try
      folderdlg.Description = "Please select or create a folder to where the real-time data will be saved."
      folderdlg.SelectedPath = Me.txtRTDownloadDir.Text
      'now open the folder browser and see if the want the default or not
      If folderdlg.ShowDialog <> DialogResult.OK Then Exit Sub
      'ok at this point update the dir text edit box
      txtRTDownloadDir.Text = folderdlg.SelectedPath

    Catch e As Exception
      MsgBox(e.Message)
    Finally
      folderdlg.Dispose()
    End Try
  End Sub

  ''' CreateSession
  ''' Creates a new session if _session is Nothing, otherwise the existing session
  ''' is reconfigured and reconnected. A new VALRERELSetup will also be created.
  Public Sub CreateSession()
    ' The first call builds the session from the port, name, baud rate and current _setup. Later
    ' calls reuse the session and only rebind the port settings before reconnecting. In both cases
    ' _setup is then replaced by a fresh object, while other methods read settings through
    ' _session.Setup.
    Try
      If _session Is Nothing Then
        _session = New VALRERELSession(rs232, _sPortName, _iBaudRate, _setup)
      Else
        _session.Port = rs232
        _session.BaudRate = _iBaudRate
        _session.PortName = _sPortName
        _session.Connect()
      End If
      _setup = New VALRERELSetup()
      lblStatus.Text = "Connected"
      ShowTime()
    Catch E As Exception
      MsgBox(E.Message)
    End Try
  End Sub

  Public Sub DisableRealTime()
    If Not _session Is Nothing Then
      ' Does nothing when no session exists yet.
      _session.RealTimeDownload(0) ' realtime is off
    End If
  End Sub

  Private Sub InitialiseSessionTime()
    ' Static and initially True, so only the first call creates and starts the session timer.
    ' Every later call skips it for the life of the form.
    Static bStarted As Boolean = True
    Try
      If bStarted Then
        ResetSessionTime()
        'initialise
        _tmrSession = New System.Windows.Forms.Timer()
        _tmrSession.Interval = 250
        _dtInitialSessionTime = Now()
        _tmrSession.Start()
        Me.lblTime.Visible = True
      End If
      bStarted = False
    Catch E As Exception
      MsgBox(E.Message)
    End Try
  End Sub

  Public Sub InitialisePortActivityTime()
    Try
      ' The old timer is disposed before a new one is made, so only one port-activity timer runs
      ' and its time marker restarts at Now.
      If Not Me._tmrPortActivity Is Nothing Then
        Me._tmrPortActivity.Dispose()
        _tmrPortActivity = Nothing
      End If
      'initialise
      _tmrPortActivity = New System.Windows.Forms.Timer()
      _tmrPortActivity.Interval = 250
      _dtInitialPortActivityTime = Now()
      _tmrPortActivity.Start()
    Catch E As Exception
      MsgBox(E.Message)
    End Try
  End Sub

  Private Sub InitialisePause(ByVal pausetime As Double)
    Try
      ' The pause length is stored in _dTimeOut, the same field that RetrieveSetup sets, and the
      ' marker below records when the pause began.
      _dTimeOut = pausetime
      If Not _tmrPause Is Nothing Then
        _tmrPause.Dispose()
        _tmrPause = Nothing
      End If
      'initialise
      _tmrPause = New System.Windows.Forms.Timer()
      _tmrPause.Interval = 200
      _dtInitialPauseTime = Now()
      _tmrPause.Start()
    Catch E As Exception
      MsgBox(E.Message)
    End Try
  End Sub

  Private Sub InitialiseStatusPB()
    Try
      pbrStatus.Value = 0
      ' With a step of 200 and a maximum of 2000, ten steps fill the bar.
      pbrStatus.Step = 200
      pbrStatus.Maximum = 2000
    Catch E As Exception
      MsgBox(E.Message)
    End Try
  End Sub

  Private Sub InitialiseRanges()
    ' Inclusive bounds read by IsValidSetupInput. All of them fit in a Short, which that method
    ' converts to.
    _iClockHigh = 30
    _iClockLow = 1
    _i4mAHigh = 999
    _i4mALow = 1
    _i20mAHigh = 2999
    _i20mALow = 1
    _iProbeLevelHigh = 16969
    _iProbeLevelLow = 1
  End Sub

  Private Sub ShowCOMSetupDialog()
    _frmCommSetup = frmCommSetup.GetInstance()
    _frmCommSetup.ShowDialog()
    ' Mono leaves this form disabled when the dialog ends by hiding itself.
    Me.Enabled = True
  End Sub

  Private Sub ShowAboutDialog()
    _frmAbout = frmAbout.GetInstance()
    _frmAbout.Show()
  End Sub

  Private Sub ShowNoDataReceived()
    MessageBox.Show("No data has been received from the VALREREL unit." & vbCrLf & _
      "Please check the physical connection from the VALREREL unit" & vbCrLf & _
      "to the remote computer and try again.", "No Data Received", _
      MessageBoxButtons.OK, MessageBoxIcon.Error, _
      MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
  End Sub

  Private Sub FlushRTDataToFile()
    ' Runs on the flush thread started by InitialiseFlush. KillFlush then aborts that same thread,
    ' and Run catches the abort.
    [Global].AppendListToFile(_alRealTimeFlushData, _sRTFilePath)
    KillFlush()
  End Sub

  Private Sub ValidateSetupInputs()
    Try
    Catch e As Exception
      MsgBox(e.Message())
    End Try
  End Sub

  Private Sub MarkSetupInputsAsClean()
    ' A Tag of 0 means clean. ApplySetup treats any nonzero Tag as a pending change.
    cmbDownFormat.Tag = 0
    cmbOutputFormat.Tag = 0
    cmbLogInt.Tag = 0
    cmbMeasure.Tag = 0
    cmbReject.Tag = 0
    nudClockDown.Tag = 0
    nudClockUp.Tag = 0
    nudProbeLevel.Tag = 0
    nud20Madis.Tag = 0
    nud4Madis.Tag = 0
    nudClockUp.Enabled = True
    nudClockDown.Enabled = True
  End Sub

  Public Sub DisableControl()
    gbDownload.Enabled = False
    gbSetupConfig.Enabled = False
    gbRealTime.Enabled = False
    miCloseConnection.Enabled = False
  End Sub

  Public Sub EnableControl()
    gbDownload.Enabled = True
    gbSetupConfig.Enabled = True
    gbRealTime.Enabled = True
    miCloseConnection.Enabled = True
  End Sub

  Private Sub EnableAllTabs()
    ' In real-time mode only the view tab is re-enabled, so setup and download stay locked.
    If Not Me._eMode = frmControl.Mode.REALTIME Then
      tpSetup.Enabled = True
      tpDownload.Enabled = True
    End If
    tpView.Enabled = True
  End Sub

  Private Sub SetupInUse()
    ' Each of the three ...InUse methods disables the two tabs other than the one in use.
    tpDownload.Enabled = False
    tpView.Enabled = False
  End Sub


  Private Sub DownloadInUse()
    tpSetup.Enabled = False
    tpView.Enabled = False
  End Sub

  Private Sub RealTimeInUse()
    tpSetup.Enabled = False
    tpDownload.Enabled = False
  End Sub

  Public Sub ShowTime()
    Me.lblTime.Visible = True
  End Sub

  Public Sub HideTime()
    Me.lblTime.Visible = False
  End Sub

  Private Sub EnableFileMenu(ByVal flag As Boolean)
    miCloseConnection.Enabled = flag
    miNewConnection.Enabled = flag
  End Sub

  Public Sub ResetSessionTime()
    Me.lblTime.Text = "00:00:00"
  End Sub

  Private Sub ClearCmdStatus()
    Me.lblCmdStatus.Text = ""
  End Sub

  Private Sub ShowStatusIndicators(ByVal visible As Boolean)
    ' Each label is invalidated after its visibility changes so it repaints at once.
    Me.lblIndLI.Visible = visible
    Me.lblIndLI.Invalidate()
    Me.lblIndCU.Visible = visible
    Me.lblIndCU.Invalidate()
    Me.lblIndCD.Visible = visible
    Me.lblIndCD.Invalidate()
    Me.lblInd4mA.Visible = visible
    Me.lblInd4mA.Invalidate()
    Me.lblInd20mA.Visible = visible
    Me.lblInd20mA.Invalidate()
    Me.lblIndMP.Visible = visible
    Me.lblIndMP.Invalidate()
    Me.lblIndPRL.Visible = visible
    Me.lblIndPRL.Invalidate()
    Me.lblIndSDR.Visible = visible
    Me.lblIndSDR.Invalidate()
  End Sub

  Public Sub TransferFormToSetup()
    Try
      ' The settings go into the session's own setup object, not into _setup. With no session the
      ' access throws and the message is shown.
      Dim setup As VALRERELSetup = _session.Setup
      'update the setting 
      setup.ClockUp = Me.nudClockUp.Text
      setup.ClockDown = Me.nudClockDown.Text
      setup.OutFormat = Me.cmbOutputFormat.Text
      setup.LogInt = Me.cmbLogInt.Text
      setup.Measure = Me.cmbMeasure.Text
      setup.Madis4 = Me.nud4Madis.Text
      setup.Madis20 = Me.nud20Madis.Text
      setup.ProbeLevel = Me.nudProbeLevel.Text
      setup.ProbeValue = Me.txtProbeValue.Text
      setup.Reject = Me.cmbReject.Text
    Catch e As Exception
      MsgBox(e.Message)
    End Try
  End Sub

  Public Sub ApplySetup()
    Try
      Dim session As VALRERELSession = _session
      lblCmdStatus.Text = ""
      ' Only the first dirty input, in this order, is sent per call: clock up, clock down,
      ' measure, log interval, 4 mA, 20 mA, probe level, reject. Each branch clears its flag,
      ' paints its indicator clean and starts a 2.5 s pause before returning.
      If nudClockUp.Tag Then
        session.UpdateClockUp()
        ' After a clock adjustment is sent, the clock step box goes back to 1.
        nudClockUp.Text = "1"
        lblCurrentCommand.Text = session.Setup.CurrentCommand
        nudClockUp.Tag = 0
        InitialisePause(2.5)
        lblIndCU.BackColor = _clrClean
        Exit Sub
      End If
      If nudClockDown.Tag Then
        session.UpdateClockDown()
        nudClockDown.Text = "1"
        lblCurrentCommand.Text = session.Setup.CurrentCommand
        nudClockDown.Tag = 0
        InitialisePause(2.5)
        lblIndCD.BackColor = _clrClean
        Exit Sub
      End If
      If (cmbMeasure.Tag) Then
        session.UpdateMeasure()
        lblCurrentCommand.Text = session.Setup.CurrentCommand
        cmbMeasure.Tag = 0
        InitialisePause(2.5)
        lblIndMP.BackColor = _clrClean
        Exit Sub
      End If
      If (cmbLogInt.Tag) Then
        session.UpdateLogInt()
        lblCurrentCommand.Text = session.Setup.CurrentCommand
        cmbLogInt.Tag = 0
        InitialisePause(2.5)
        lblIndLI.BackColor = _clrClean
        Exit Sub
      End If
      If (nud4Madis.Tag) Then
        session.Update4Madis()
        lblCurrentCommand.Text = session.Setup.CurrentCommand
        nud4Madis.Tag = 0
        InitialisePause(2.5)
        lblInd4mA.BackColor = _clrClean
        Exit Sub
      End If
      If (nud20Madis.Tag) Then
        session.Update20Madis()
        lblCurrentCommand.Text = session.Setup.CurrentCommand
        InitialisePause(2.5)
        nud20Madis.Tag = 0
        lblInd20mA.BackColor = _clrClean
        Exit Sub
      End If
      If (nudProbeLevel.Tag) Then
        session.UpdateProbeLevel()
        lblCurrentCommand.Text = session.Setup.CurrentCommand
        nudProbeLevel.Tag = 0
        InitialisePause(2.5)
        lblIndPRL.BackColor = _clrClean
        Exit Sub
      End If
      If (cmbReject.Tag) Then
        session.UpdateReject()
        lblCurrentCommand.Text = session.Setup.CurrentCommand
        cmbReject.Tag = 0
        InitialisePause(2.5)
        lblIndSDR.BackColor = _clrClean
        Exit Sub
      End If
      ' Reached only when no input is dirty. It re-enables the buttons, clears all flags, locks
      ' the other tabs and requests the unit's setup with a 4 s timeout.
      btnApplySetup.Enabled = True
      btnRefreshSetup.Enabled = True
      lblCurrentCommand.Text = ""
      lblCmdStatus.Text = ""
      MarkSetupInputsAsClean()
      SetupInUse()
      InitialisePortActivityTime()
      RetrieveSetup(4)

    Catch e As Exception
      MsgBox(e.Message)
      ' On failure the mode is reset and both buttons are re-enabled, so the user can retry.
      Me._eMode = frmControl.Mode.NONE
      btnApplySetup.Enabled = True
      btnRefreshSetup.Enabled = True
    End Try

  End Sub

  Public Sub RetrieveSetup()
    ' The mode is set before the Try, so the Catch can always return it to NONE. The raw buffer is
    ' cleared so that the new reply starts empty, and the timeout defaults to 3.
    Me._eMode = frmControl.Mode.SETUP
    Try
      Me._dTimeOut = 3
      Me._sSetupRawData = ""
      Me.lblCmdStatus.Text = ""
      _session.RetrieveSetupASCII()

    Catch e As Exception
      Me._eMode = frmControl.Mode.NONE
      MsgBox(e.Message)
    End Try
  End Sub

  Public Sub RetrieveSetup(ByVal delay As Double)
    ' Same as the parameterless overload, except that the caller chooses the timeout, for example
    ' 4 from ApplySetup.
    Me._eMode = frmControl.Mode.SETUP
    Try
      Me._dTimeOut = delay
      Me._sSetupRawData = ""
      Me.lblCmdStatus.Text = ""
      _session.RetrieveSetupASCII()

    Catch e As Exception
      Me._eMode = frmControl.Mode.NONE
      MsgBox(e.Message)
    End Try
  End Sub

  Public Sub RefreshSetup()
    ' Must run after the setup reply has been gathered into _sSetupRawData. It parses that text,
    ' fills the inputs, hides the dirty indicators and empties the buffer for the next request.
    Dim setup As VALRERELSetup = Me._session.Setup
    setup.CurrentSetup = Me._sSetupRawData
    setup.ParseSetup()
    Me.txtClock.Text = setup.Clock
    Me.cmbDownFormat.Text = setup.DownloadFormat
    Me.cmbOutputFormat.Text = setup.OutFormat
    Me.cmbOutputInterval.Text = setup.OutInt
    Me.cmbLogInt.Text = setup.LogInt
    Me.cmbMeasure.Text = setup.Measure
    Me.nud4Madis.Text = setup.Madis4
    Me.nud20Madis.Text = setup.Madis20
    Me.nudProbeLevel.Text = setup.ProbeLevel
    Me.txtProbeValue.Text = setup.ProbeValue
    Me.cmbReject.Text = setup.Reject
    Me.txtBattery.Text = setup.Battery
    Me.cmbOutputFormat.Text = setup.OutFormat
    Me.cmbOutputInterval.Text = setup.OutInt
    setup = Nothing
    Me.ShowStatusIndicators(False)
    Me._sSetupRawData = ""
  End Sub

  Public Sub RetrieveTimeAndTide(ByVal line As String, ByRef time As String, ByRef tide As String)

    Dim elements As ArrayList
    Dim tidelevel As Double
    Try
      ' The output format number comes from the combo text, so non-numeric text makes CInt throw,
      ' and the error is shown. Splitting on spaces and dropping blanks turns "a  b" into two
      ' elements.
      Dim outputFormat As Integer = CInt(Me.cmbOutputFormat.Text)
      elements = [Global].RemoveBlankElements(Split(line))

      ' Empty lines and lines beginning with OUTINT give empty time and tide. When a format has
      ' too few elements, or the format number is not listed, time and tide keep the caller's
      ' values.
      If elements.Count = 0 OrElse CStr(elements(0)) = "OUTINT" Then
        time = ""
        tide = ""
        Exit Sub
      End If
      Select Case outputFormat
        Case 1
          If elements.Count >= 7 Then
            ' For example, "x y z 12 30 45 1.23" gives time "12:30:45" and tide "1.23".
            time = elements(3) & ":" & elements(4) & ":" & elements(5)
            tide = elements(6)
          End If
        Case 2
          If elements.Count >= 2 Then
            time = elements(0)
            tide = elements(1)
          End If
        Case 3, 4, 7, 8
          If elements.Count >= 3 Then
            time = elements(1)
            tide = elements(2)
          End If
        Case 5, 6
          If elements.Count >= 3 Then
            time = elements(2)
            tide = elements(0)
          End If
        Case 9
          If elements.Count >= 5 Then
            time = elements(2)
            tide = elements(4)
            tidelevel = Val(tide)
            ' The raw value is divided by 1000, so "1234" becomes "1.234".
            tidelevel /= 1000
            tide = tidelevel.ToString()
          End If
        Case 10
          If elements.Count >= 5 Then
            time = elements(3)
            Dim p As String = elements(4)
            ' Drops the first two characters, so "T=1.50" gives "1.50".
            p = p.Substring(2)
            tide = p
          End If
      End Select
    Catch e As Exception
      MsgBox(e.Message)
    Finally
      elements = Nothing
    End Try
  End Sub

  Private Sub FilterList()
    Dim temporaryList As New ArrayList()
    Dim startAdd As Boolean = False

    Try
      Dim i As Integer
      ' Keeps the first line containing ";" and every line after it. ["hdr", "x;y", "a"] becomes
      ' ["x;y", "a"], and a list with no ";" ends up empty.
      For i = 0 To Me._alReceivedData.Count - 1
        If CStr(Me._alReceivedData(i)).IndexOf(";") <> -1 Then
          startAdd = True
        End If
        If startAdd Then
          temporaryList.Add(Me._alReceivedData(i))
        End If
      Next
      Me._alReceivedData.Clear()
      Me._alReceivedData.AddRange(temporaryList)

    Catch e As Exception
      MsgBox(e.Message)
    Finally
      temporaryList = Nothing
    End Try
  End Sub

  Public Sub InitialiseFlush()
    Try
      ' Each call starts a new above-normal-priority STA thread that performs a single flush and
      ' then ends.
      Me._thdRTFlush = New Thread(New ThreadStart(AddressOf Run))
      With Me._thdRTFlush
        .Priority = ThreadPriority.AboveNormal
        .SetApartmentState(ApartmentState.STA)
        .Start()
      End With
    Catch e As Exception
      MessageBox.Show("Unable to initial real-time flush to file.", "Real Time File Output Error", _
        MessageBoxButtons.OK, MessageBoxIcon.Error, _
        MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
    End Try
  End Sub

  Public Sub KillFlush()
    Try
      ' Exceptions are ignored here, including the one raised when no flush thread exists.
      Me._thdRTFlush.Interrupt()
      Me._thdRTFlush.Abort()
    Catch e As Exception
    End Try
  End Sub

  Private Sub Run()
    Try
      FlushRTDataToFile()
    Catch e As ThreadInterruptedException
    Catch f As ThreadAbortException
      ' The abort raised by KillFlush from inside the flush lands here and clears the thread
      ' field.
      Me._thdRTFlush = Nothing
    End Try
  End Sub

  ''' GenerateNewTime
  ''' Calculates the timespan elapsed since the new time marker was taken.
  ''' Then returns a formated time string.
  Private Function GenerateNewTime() As String
    With System.DateTime.Now.Subtract(_dtInitialSessionTime)
      Dim sTime As String
      Try
        ' Each part is zero-padded to two digits, so 1 h 2 min 30 s elapsed gives "01:02:30".
        sTime = IIf((.Hours < 10), "0", "")
        sTime += .Hours.ToString() + ":"
        sTime += IIf((.Minutes < 10), "0", "")
        sTime += .Minutes.ToString() + ":"
        sTime += IIf((.Seconds < 10), "0", "")
        sTime += .Seconds.ToString()
        Return sTime

      Catch e As Exception
        MsgBox(e.Message)
        Return "00:00:00"
      End Try
    End With
  End Function

  Private Function GenerateFileName() As String
    Try
      Dim input As String
      ' Builds DDMMYY: day 5 becomes "05", month 11 stays "11", and a four-digit year keeps its
      ' last two digits.
      input = IIf((DateAndTime.Now.Day < 10), "0" + CType(DateAndTime.Now.Day, String), CType(DateAndTime.Now.Day, String))
      input += IIf((DateAndTime.Now.Month < 10), "0" + CType(DateAndTime.Now.Month, String), CType(DateAndTime.Now.Month, String))
      input += CType(DateAndTime.Now.Year, String).Substring(2)
      Return input
    Catch e As Exception
      MsgBox(e.Message)
      Return "VALREREL_data.txt"
    End Try
  End Function

  Private Function IsValidSetupInput(ByVal input As String, ByVal inputsrc As frmControl.Control) As Boolean
    Try
      Dim data As Short
      Dim lower As Short
      Dim upper As Short
      ' Blank or non-numeric input is rejected. Text beyond the Short range makes CShort throw, so
      ' the Catch shows the message and the function returns False. For example, "17000" for
      ' PROBELEVEL is above 16969 and gives False, and "0" for CLOCK is below 1 and gives False.
      input = input.Trim()
      If input.Trim().Length = 0 Then Return False
      'tests to see if the input is a numerical value.
      If IsNumeric(input) = False Then Return False
      data = CShort(input)
      'select the ranges 
      Select Case inputsrc
        Case frmControl.Control.CLOCK
          lower = Me._iClockLow
          upper = Me._iClockHigh
        Case frmControl.Control.MADIS4
          lower = Me._i4mALow
          upper = Me._i4mAHigh
        Case frmControl.Control.MADIS20
          lower = Me._i20mALow
          upper = Me._i20mAHigh
        Case frmControl.Control.PROBELEVEL
          lower = Me._iProbeLevelLow
          upper = Me._iProbeLevelHigh
      End Select
      'tests to see if the input is within the current range
      Return Not ((data < lower) OrElse (data > upper))

    Catch e As Exception
      MsgBox(e.Message)
    End Try
  End Function

#End Region ' Methods for Various Operations

End Class
