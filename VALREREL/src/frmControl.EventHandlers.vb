Imports System.Threading, System.ComponentModel

Partial Public Class frmControl
    Inherits System.Windows.Forms.Form

#Region "Event Handlers & Related Routines"

    Private Sub frmControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' DataReceived is raised on a thread other than the UI thread, and its handler writes
        ' straight to labels and text boxes. Without this setting, those writes throw
        ' InvalidOperationException when running under the debugger.
        CheckForIllegalCrossThreadCalls = False     'disable illegal cross thread checking 
        Initialise()    'load working parameters

        hCommSetup.BringToFront()
    End Sub

    Private Sub frmControl_Closing(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Finalise()
    End Sub

    Private Sub miNewConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miNewConnection.Click
        If Not _session Is Nothing Then
            _session.Disconnect()   'disconnect first
        End If

        lblCmdStatus.Text = ""

        DisableControl()    'disable the rest of the user controls
        ShowCOMSetupDialog() 'shows the comm setup dialog
    End Sub

    Private Sub miCloseConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCloseConnection.Click
        Try
            ' With no session, this call throws and the catch shows the message. The display and
            ' controls are left unchanged.
            _session.Disconnect()   'terminate connection
            HideTime()  'hides the time display
            DisableControl()    'disable the user controls
            lblStatus.Text = "Disconnected"
        Catch exp As Exception
            MsgBox(exp.Message)
        End Try
    End Sub

    Private Sub miAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAbout.Click
        ShowAboutDialog()   'display the about dialog
    End Sub

    Private Sub miExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miExit.Click
        Finalise()  'terminate the session and save working parameters
    End Sub

    Private Sub rs232_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles rs232.DataReceived
        'Retrieve any data that has been received, decide how to format it, then display it

        Dim strInput As String = ""

        ' Static locals keep their values between DataReceived events. strInitialBuff holds the
        ' previous chunk so that a ";E" split across two reads (";" then "E") is still found when
        ' the two are joined.
        Static strCr As String = ""
        Static strFinalBuff As String = ""
        Static strInitialBuff As String = ""
        Static strActive As String = ""
        Dim strBuffer As String = ""

        Dim iEnd As Integer
        Dim iBlockSize As Short = 5

        Try

            strInput = rs232.ReadExisting() 'get available data

            ' This is set before the empty check, so even an empty read counts as port activity
            ' for the timeout tick.
            _bIsAnyData = True
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' ReadExisting can return an empty string when an earlier event has already drained
            ' the buffer.
            _bIsDataReceived = (strInput <> "")
            If _bIsDataReceived Then    'ignore any invalid data

                Select Case _eMode

                    Case Mode.SETUP
                        lblCmdStatus.Text &= strInput
                        _sSetupRawData &= strInput
                        ' Exit Sub inside the Try still runs Finally, so the cursor is restored.
                        Exit Sub

                    Case Mode.DOWNLOAD
                        txtReceive.Text &= strInput     'output data received
                        strActive = strInput

                        ' strInput is non-empty here, so the length is at least 1 and
                        ' SelectionStart is never negative.
                        txtReceive.SelectionStart = txtReceive.Text.Length - 1
                        txtReceive.ScrollToCaret()
                        _alReceivedData.Add(strInput)
                        strFinalBuff = strInitialBuff & strActive

                        If (strFinalBuff.IndexOf(";E") <> -1) Then
                            ' The timeout is not restarted here. timerSerialInterrupt_Tick picks
                            ' up this flag and restarts the port-activity timeout once per
                            ' sighting.
                            enableTimerSerial = True
                        End If

                        ' Only the latest chunk is kept. The marker is two characters long, so the
                        ' previous chunk plus the current one is enough to find it.
                        strInitialBuff = strActive

                    Case Mode.REALTIME
                        _sCurrentLine &= strInput     'input new data into current line buffer
                        iEnd = _sCurrentLine.IndexOf(vbCrLf)
                        If (iEnd > iBlockSize) Then     'if crlf is detected, there should be a full line
                            strBuffer = _sCurrentLine.Substring(iEnd + 2) 'extract beginning of the line ignoring crlf
                            ' For example, "12:00 1.23" + CRLF + "AB" gives iEnd = 10, and the
                            ' line shown is "12:00 1.23".
                            _sCurrentLine = _sCurrentLine.Substring(0, iEnd)   'perform a shallow copy and remove crlf
                            txtCurrentRT.Text = _sCurrentLine        'this calls save method to be called

                            ' Lines containing "OUT" are still shown in txtCurrentRT but are not
                            ' parsed for time and tide, and they leave the sleep message as it is.
                            If (_sCurrentLine.IndexOf("OUT") < 0) Then
                                Dim sTide, sTime As String
                                sTide = ""
                                sTime = ""
                                RetrieveTimeAndTide(_sCurrentLine, sTime, sTide)
                                lblRTTime.Text = sTime
                                lblRTTide.Text = sTide & " m"

                                'if init string is not received, only then additional message will be reset
                                LabelRTsleepMsg.Text = ""
                                LabelRTsleepMsg.Visible = False
                            Else
                                strBuffer = ""
                            End If

                            _sCurrentLine = strBuffer    'keep the start of the next line
                        End If
                        ' Only the first CRLF-terminated line in a buffer is used. The text after it
                        ' is carried over, unless the line holds "OUT". A line too short for a
                        ' reading is dropped.
                        If iEnd <> -1 AndAlso iEnd <= iBlockSize Then _sCurrentLine = _sCurrentLine.Substring(iEnd + 2)
                End Select


            End If


        Catch exp As Exception
            MsgBox(exp.Message)
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    Private Sub _tmrSession_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tmrSession.Tick
        '1 second tick
        lblTime.Text = GenerateNewTime()    'generate the new time and dispaly it
    End Sub

    Private Sub _tmrPortActivity_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tmrPortActivity.Tick
        'validate and trap errors on port activity
        Dim dSecs As Double

        Try
            ' Elapsed seconds since the port-activity time was last initialised.
            dSecs = Now.Subtract(_dtInitialPortActivityTime).TotalSeconds   'calculate current time

            lblPortActTime.Text = dSecs
            ' _dTimeOut is set per operation: 2.5 s for refresh and 3.0 s for download.
            If dSecs > _dTimeOut Then 'check if timeout is reached
                ' _bIsAnyData becomes true on any DataReceived event. Only the refresh and apply
                ' handlers clear it, so this error path depends on the flag having been cleared
                ' when the operation started.
                If Not _bIsAnyData Then
                    _tmrPortActivity.Stop()
                    ShowNoDataReceived()
                    btnDownload.Enabled = True
                    cmbDownFormat.Enabled = True
                    btnViewDownload.Visible = True
                    btnApplySetup.Enabled = True
                    btnRefreshSetup.Enabled = True
                    EnableFileMenu(True)
                    EnableAllTabs()
                    DisableControl()
                    _eMode = Mode.NONE

                    LabelCommsStatus.Text = "Connection Status ERROR"
                    lblTime.Visible = False
                    lblStatus.Visible = False
                    Exit Sub
                End If

                ' Reaching the timeout after some data has arrived is taken as the end of the
                ' device's response. The action for the current mode is then finished.
                _tmrPortActivity.Stop() 'port activity timeout reached
                Select Case _eMode
                    Case Mode.SETUP
                        btnApplySetup.Enabled = True
                        btnRefreshSetup.Enabled = True
                        EnableFileMenu(True)
                        RefreshSetup()  'retrieve setup post-operation
                        ShowStatusIndicators(False) 'hide the indicators
                        MarkSetupInputsAsClean()    'restore focus to other controls but still disable them
                    Case Mode.DOWNLOAD
                        FilterList() 'Filter out the unwanted messages in download message before writing to file
                        WriteListToFile(_alReceivedData, _sDFilePath)   'write the download to file
                        btnDownload.Enabled = True
                        cmbDownFormat.Enabled = True
                        btnViewDownload.Visible = True
                End Select

                lblStatus.Visible = True
                LabelCommsStatus.Text = "Connection Status OK, " & My.Settings.comPort & " , Baud Rate: " & My.Settings.baudRate
                InitialiseSessionTime() 'reset and show the session time bar
                EnableAllTabs() 'restore focus and enable all tabs
                EnableControl()

                If txtProbeValue.Text.Contains("PROBE ERROR") Then
                    LabelRTsleepMsg.Text = "Note: Unit is in PROBE ERROR mode. Real Time Output will only be available when Unit is in MEASURE mode"
                    LabelRTsleepMsg.Visible = True
                ElseIf txtProbeValue.Text.Contains("SLEEP") Then
                    LabelRTsleepMsg.Text = "Note: Unit is in SLEEP mode. Real Time Output will only be available when Unit is in MEASURE mode"
                    LabelRTsleepMsg.Visible = True
                Else
                    LabelRTsleepMsg.Text = ""
                    LabelRTsleepMsg.Visible = False
                End If

                ' Real-time output keeps running across a timeout. Every other mode returns to
                ' NONE.
                If _eMode <> Mode.REALTIME Then _eMode = Mode.NONE
            End If

        Catch exp As Exception
            btnApplySetup.Enabled = True
            btnRefreshSetup.Enabled = True
            btnDownload.Enabled = True
            btnViewDownload.Visible = True
            EnableFileMenu(True)
            EnableAllTabs()
            _eMode = Mode.NONE
            MsgBox(exp.Message)
        End Try


    End Sub

    Private Sub _tmrPause_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tmrPause.Tick
        'waits until the pause interval has finished

        Dim dSecs As Double

        Try
            dSecs = Now.Subtract(_dtInitialPauseTime).TotalSeconds  'calculate current time

            lblPauseTime.Text = dSecs
            ' The pause uses the same shared _dTimeOut as port activity.
            If dSecs > _dTimeOut Then    'check if pause interval has elapsed
                _tmrPause.Stop()

                ' When the pause ends, setup is applied only in SETUP mode. The format handlers
                ' set NONE before starting their pause, so their pause ends without ApplySetup.
                If _eMode = Mode.SETUP Then
                    lblPauseTime.Text = ""
                    lblCmdStatus.Text = ""
                    ApplySetup()
                    InitialiseStatusPB()
                End If

            Else
                If _eMode = Mode.SETUP Then
                    lblCmdStatus.Text = "Waiting for response..."
                    ' The progress bar advances one step per tick until the pause ends.
                    pbrStatus.PerformStep()
                    pbrStatus.Invalidate()
                End If
            End If

        Catch exp As Exception
            MsgBox(exp.Message)
        End Try

    End Sub

    Private Sub btnDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownload.Click
        'ask user whether they are sure ans start a logged download process

        Try
            If MessageBox.Show("Continue with download?", "Download Confirmation", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly) = DialogResult.Cancel Then
                txtReceive.Text = "Download cancelled"
                Exit Sub
            End If

            ' The mode is set before the command is sent, so the first reply chunk goes to the
            ' download branch.
            _eMode = Mode.DOWNLOAD

            DownloadInUse() 'disables all UI elements relating to logged download

            btnDownload.Enabled = False
            cmbDownFormat.Enabled = False
            ' Clearing here stops earlier readings from being written into the new file.
            _alReceivedData.Clear() 'clear the arraylist
            _dTimeOut = 3.0
            _sDFilePath = txtDownloadDir.Text & "\" & txtDFileName.Text & _sFileExtension

            If Not _session Is Nothing Then
                If rbHours.Checked Then
                    ' CInt throws on non-numeric text. The catch below then restores the download
                    ' controls.
                    _session.LoggedDownload(CInt(cmbDownloadHrs.Text))  'downloading hrs
                Else
                    _session.LoggedDownload()   'downloading the entire history
                End If

            End If


        Catch exp As Exception
            _eMode = Mode.NONE
            btnDownload.Enabled = True
            cmbDownFormat.Enabled = True
            EnableAllTabs() 'keep the rest of the ui except setup which is in error state
            MsgBox(exp.Message)
        End Try

    End Sub


    Private Sub btnRefreshSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshSetup.Click

        Try

            _bIsFirstRefresh = True
            lblCmdStatus.Text = ""
            ' Cleared so the port-activity tick can tell whether the device answered at all.
            _bIsAnyData = False
            _eMode = Mode.SETUP

            SetupInUse()    'disables all UI elements relating to setup

            btnRefreshSetup.Enabled = False
            btnApplySetup.Enabled = False
            EnableFileMenu(False)
            ' The timeout must be set before InitialisePortActivityTime starts the count.
            _dTimeOut = 2.5
            InitialisePortActivityTime()    'set timeout

            RetrieveSetup() 'retrieve


        Catch exp As Exception
            btnRefreshSetup.Enabled = True
            btnApplySetup.Enabled = True
            EnableAllTabs()
            _eMode = Mode.NONE
            MsgBox(exp.Message)
        End Try

    End Sub

    Private Sub btnApplySetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplySetup.Click
        'apply new setup

        Try
            ' The log interval is multiplied by 60 before the comparison. For example, 1 and 90
            ' gives 60 < 90 and is rejected, while 2 and 90 gives 120 and passes. Val returns 0
            ' for non-numeric text.
            If Val(cmbLogInt.Text) * 60 < Val(cmbMeasure.Text) Then
                MessageBox.Show("Logging interval cannot be less than measure period")
                Exit Sub
            End If

            _bIsAnyData = False
            SetupInUse()    'disables all UI elements relating to setup
            btnRefreshSetup.Enabled = False
            btnApplySetup.Enabled = False
            EnableFileMenu(False)
            _eMode = Mode.SETUP
            ' The form values must be in the setup before ApplySetup sends it.
            TransferFormToSetup()   'temporarily store gui into setup
            ApplySetup()    'apply setup


        Catch exp As Exception
            btnRefreshSetup.Enabled = True
            btnApplySetup.Enabled = True
            EnableAllTabs()
            _eMode = Mode.NONE
            MsgBox(exp.Message)
        End Try

    End Sub


    Private Sub btnDBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDBrowse.Click
        'change logged download folder
        OpenFolderDialog()
    End Sub

    Private Sub btnRTBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRTBrowse.Click
        OpenRTFolderDialog()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        'clear ascii download text box
        txtReceive.Text = ""
    End Sub

    Private Sub btnViewDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDownload.Click
        'open the file in notepad
        OpenFileInNotePad(_sDFilePath)
    End Sub

    Private Sub cmbOutputInterval_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOutputInterval.SelectedIndexChanged
        'if 0 is selected then real time download is terminated. If value is selected then real time download is started

        Try
            If cmbOutputInterval.SelectedIndex = 0 Then
                _eMode = Mode.NONE
                EnableAllTabs() 'restore focus to other tabs
                cmbOutputFormat.Enabled = True
                txtRTFileName.Enabled = True
                cbRTSave.Enabled = True
                EnableFileMenu(True)
                lblRTTide.Text = ""
                lblRTTime.Text = ""
                lblRTOutputMessage.Text = ""
                If Not _session Is Nothing Then
                    _session.RealTimeDownload(0)
                End If
            Else

                If cmbOutputFormat.SelectedIndex = -1 Then
                    MessageBox.Show("Please select output format first")
                    ' Changing SelectedIndex raises this handler again, which runs the index-0
                    ' branch. That sends RealTimeDownload(0) and re-enables the real-time
                    ' controls.
                    cmbOutputInterval.SelectedIndex = 0 'reset first
                    Exit Sub
                End If

                _eMode = Mode.REALTIME
                RealTimeInUse() 'inactivate enabled controls
                cmbOutputFormat.Enabled = False
                txtRTFileName.Enabled = False
                cbRTSave.Enabled = False
                EnableFileMenu(False)

                If Not _session Is Nothing Then
                    _session.RealTimeDownload(CInt(cmbOutputInterval.Text))
                End If

                lblRTOutputMessage.Text = "Set Output Interval to 0 in Real-Time Tab to edit settings"
            End If

            ' This drops any partial line, so text from before the switch is never joined with the
            ' next reading.
            _sCurrentLine = "" 'flush current line instead of waiting for next line


        Catch exp As Exception
            _eMode = Mode.NONE
            EnableAllTabs()
            cmbOutputFormat.Enabled = True
            txtRTFileName.Enabled = True
            cbRTSave.Enabled = True
            EnableFileMenu(True)
            If Not _session Is Nothing Then
                _session.RealTimeDownload(0)
            End If
            MsgBox(exp.Message)
        End Try

    End Sub

    Private Sub cmbOutputFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOutputFormat.SelectedIndexChanged
        'changes the output file format type

        _sCurrentLine = "" 'flush current line instead of waiting for next line
        ' While in NONE, DataReceived reads and discards incoming text, and the pause tick does
        ' not apply setup.
        _eMode = Mode.NONE
        If Not _session Is Nothing Then
            _session.Setup.OutFormat = CInt(cmbOutputFormat.Text)
            _session.UpdateOutputFmt()
            InitialisePause(2.5)
        End If

    End Sub

    Private Sub cmbDownFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDownFormat.SelectedIndexChanged
        'changes the output file format type

        _eMode = Mode.NONE
        If Not _session Is Nothing Then
            _session.Setup.DownloadFormat = CInt(cmbDownFormat.Text)
            _session.UpdateDownloadFmt()
            InitialisePause(2.5)
        End If

    End Sub

    Private Sub txtCurrentRT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCurrentRT.TextChanged

        Try
            If Not cbRTSave.Checked Then Exit Sub   'if data save checkbox is unchecked then drop the data

            ' Lines containing "OUTINT" are shown but never saved.
            If Not (txtCurrentRT.Text.IndexOf("OUTINT") >= 0) Then
                _alRealTimeData.Add(txtCurrentRT.Text)       'add text to file
                ' A flush starts once the count exceeds the limit. With a limit of 10, the 11th
                ' line flushes all 11. The lines are copied to a separate list and the live list
                ' is cleared, so new lines collect while the copy is written.
                If _alRealTimeData.Count > _iRTFlushLimit Then
                    ' The path is rebuilt at each flush, so a change of folder or name takes
                    ' effect at the next flush.
                    _sRTFilePath = txtRTDownloadDir.Text & "\" & txtRTFileName.Text & _sFileExtension
                    _alRealTimeFlushData.Clear()
                    _alRealTimeFlushData.AddRange(_alRealTimeData)
                    _alRealTimeData.Clear()
                    InitialiseFlush()
                End If
            End If


        Catch exp As Exception
            MsgBox(exp.Message)
        End Try

    End Sub

    Private Sub rbHours_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbHours.CheckedChanged
        ' The two handlers set each other. The loop stops because setting Checked to the value it
        ' already has raises no further CheckedChanged.
        rbAll.Checked = Not rbHours.Checked     'set the other checkbox to the opposite of the current one
        nudDownloadHrs.Enabled = rbHours.Checked
    End Sub

    Private Sub rbAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAll.CheckedChanged
        rbHours.Checked = Not rbAll.Checked     'set the other checkbox to the opposite of the current one
        nudDownloadHrs.Enabled = rbHours.Checked
    End Sub

    Private Sub cbRTSave_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRTSave.CheckStateChanged
        ' The real-time file settings can only be edited while saving is switched on.
        gbRTDownload.Enabled = cbRTSave.Checked
    End Sub

#Region "Update Indicator Routines"
    ''' <summary>
    ''' Tag = 1 marks this setting as changed since the last clean. PrintTags lists these flags.
    ''' </summary>
    Private Sub cmbLogInt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLogInt.SelectedIndexChanged
        'flag that item has been updeted and show indicator

        cmbLogInt.Tag = 1
        lblIndLI.BackColor = _clrDirty
        lblIndLI.Visible = True
    End Sub

    Private Sub cmbMeasure_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMeasure.SelectedIndexChanged
        'flag that item has been updeted and show indicator

        cmbMeasure.Tag = 1
        lblIndMP.BackColor = _clrDirty
        lblIndMP.Visible = True
    End Sub

    Private Sub cmbReject_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReject.SelectedIndexChanged
        'flag that item has been updeted and show indicator

        cmbReject.Tag = 1
        lblIndSDR.BackColor = _clrDirty
        lblIndSDR.Visible = True
    End Sub

    Private Sub nud20Madis_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud20Madis.ValueChanged
        'flag that item has been updeted and show indicator

        nud20Madis.Tag = 1
        lblInd20mA.BackColor = _clrDirty
        lblInd20mA.Visible = True
    End Sub

    ''' <summary>
    ''' KeyPress marks the field as soon as a character is typed, before ValueChanged fires. Any
    ''' typed character sets the flag, even if the value ends up unchanged.
    ''' </summary>
    Private Sub nud20Madis_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nud20Madis.KeyPress
        'flag that item has been updeted and show indicator

        nud20Madis.Tag = 1
        lblInd20mA.BackColor = _clrDirty
        lblInd20mA.Visible = True
    End Sub

    Private Sub nud4Madis_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nud4Madis.ValueChanged
        'flag that item has been updeted and show indicator

        nud4Madis.Tag = 1
        lblInd4mA.BackColor = _clrDirty
        lblInd4mA.Visible = True
    End Sub

    Private Sub nud4Madis_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nud4Madis.KeyPress
        'flag that item has been updeted and show indicator

        nud4Madis.Tag = 1
        lblInd4mA.BackColor = _clrDirty
        lblInd4mA.Visible = True
    End Sub

    Private Sub nudProbeLevel_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudProbeLevel.ValueChanged
        'flag that item has been updeted and show indicator

        nudProbeLevel.Tag = 1
        lblIndPRL.BackColor = _clrDirty
        lblIndPRL.Visible = True
    End Sub

    Private Sub nudProbeLevel_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudProbeLevel.KeyPress
        'flag that item has been updeted and show indicator

        nudProbeLevel.Tag = 1
        lblIndPRL.BackColor = _clrDirty
        lblIndPRL.Visible = True
    End Sub

    Private Sub nudClockUp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudClockUp.ValueChanged
        'flag that item has been updeted and show indicator

        nudClockUp.Tag = 1
        ' Changing the clock in one direction disables the other, so only one direction is edited
        ' at a time.
        nudClockDown.Enabled = False
        lblIndCU.BackColor = _clrDirty
        lblIndCU.Visible = True
    End Sub

    Private Sub nudClockUp_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudClockUp.KeyPress
        'flag that item has been updeted and show indicator

        nudClockUp.Tag = 1
        nudClockDown.Enabled = False
        lblIndCU.BackColor = _clrDirty
        lblIndCU.Visible = True
    End Sub

    Private Sub nudClockDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudClockDown.ValueChanged
        'flag that item has been updeted and show indicator

        nudClockDown.Tag = 1
        ' This mirrors nudClockUp: editing down disables up.
        nudClockUp.Enabled = False
        lblIndCD.BackColor = _clrDirty
        lblIndCD.Visible = True
    End Sub

    Private Sub nudClockDown_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudClockDown.KeyPress
        'flag that item has been updeted and show indicator

        nudClockDown.Tag = 1
        nudClockUp.Enabled = False
        lblIndCD.BackColor = _clrDirty
        lblIndCD.Visible = True
    End Sub
#End Region

    Private Sub txtProbeValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProbeValue.TextChanged
        ' PROBE ERROR is tested before SLEEP, so if both appear the error message is shown. The
        ' port-activity tick uses the same order.
        If txtProbeValue.Text.Contains("PROBE ERROR") Then
            LabelRTsleepMsg.Text = "Note: Unit is in PROBE ERROR mode. Real Time Output will only be available once it gets out of PROBE ERROR mode"
            LabelRTsleepMsg.Visible = True
        ElseIf txtProbeValue.Text.Contains("SLEEP") Then
            LabelRTsleepMsg.Text = "Note: Unit is in SLEEP mode. Real Time Output will only be available once it gets out of SLEEP mode"
            LabelRTsleepMsg.Visible = True
        Else
            LabelRTsleepMsg.Text = ""
            LabelRTsleepMsg.Visible = False
        End If

    End Sub

    Private Sub txtDFileName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDFileName.LostFocus

        'Valid filenames must not contain the following characters: \ / : * ? " < > |
        If Not IsValidFileName(txtDFileName.Text) Then
            MessageBox.Show("Invalid Win32 filename." & vbNewLine & "Please enter another name without" & vbNewLine & "any extension and try again.", "Invalid File Name", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            txtDFileName.Text = GenerateFileName()
            txtDFileName.Focus()
        End If

        ' This runs after the validity check, so blank or space-only input also gets the default
        ' name.
        If txtDFileName.Text.Trim() = "" Then
            'Textbox empty or textbox contains empty spaces" have to check empty space in case user key in some white space 
            'It is automatically filled with default filename
            txtDFileName.Text = GenerateFileName()
        End If

    End Sub

    Private Sub txtRTFileName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRTFileName.LostFocus

        'Valid filenames must not contain the following characters: \ / : * ? " < > |
        If Not IsValidFileName(txtRTFileName.Text) Then
            MessageBox.Show("Invalid Win32 filename." & vbNewLine & "Please enter another name without" & vbNewLine & "any extension and try again.", "Invalid File Name", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            txtRTFileName.Text = GenerateFileName()
            txtRTFileName.Focus()
        End If

        If txtRTFileName.Text.Trim() = "" Then
            'Textbox empty or textbox contains empty spaces" have to check empty space in case user key in some white space 
            'It is automatically filled with default filename
            txtRTFileName.Text = GenerateFileName()
        End If

    End Sub

#End Region

#Region "Troubleshoot Routine"
    Public WriteOnly Property BaudRate() As Integer
        Set(ByVal Value As Integer)
            _iBaudRate = Value
        End Set
    End Property

    Public WriteOnly Property PortName() As String
        Set(ByVal Value As String)
            _sPortName = Value
        End Set
    End Property

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click

        ' SETUP mode sends the reply text to lblCmdStatus, and the port-activity timeout is
        ' restarted for it.
        _eMode = Mode.SETUP
        InitialisePortActivityTime()    'set timeout
        lblCmdStatus.Text = ""
        _session.ExecuteCommand(txtCommand.Text)        'execute specified command
    End Sub

    Private Sub btnClean_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClean.Click
        MarkSetupInputsAsClean()
    End Sub

    Private Sub btnShowInd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowInd.Click
        PrintTags()
    End Sub

    ''' <summary>
    ''' A name with no Tag set prints as blank, because concatenating Nothing gives an empty string.
    ''' </summary>
    Private Sub PrintTags()
        lblCmdStatus.Text = ""
        lblCmdStatus.Text = "CU  = " & nudClockUp.Tag & Environment.NewLine
        lblCmdStatus.Text += "CD  = " & nudClockDown.Tag & Environment.NewLine
        lblCmdStatus.Text += "LI  = " & cmbLogInt.Tag & Environment.NewLine
        lblCmdStatus.Text += "MP  = " & cmbMeasure.Tag & Environment.NewLine
        lblCmdStatus.Text += "4M  = " & nud4Madis.Tag & Environment.NewLine
        lblCmdStatus.Text += "20M = " & nud20Madis.Tag & Environment.NewLine
        lblCmdStatus.Text += "PRL = " & nudProbeLevel.Tag & Environment.NewLine
        lblCmdStatus.Text += "SDR = " & cmbReject.Tag
    End Sub

    ''' <summary>
    ''' This consumes the flag set in the download branch of DataReceived and clears it, so one
    ''' sighting causes one restart.
    ''' </summary>
    Private Sub timerSerialInterrupt_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerSerialInterrupt.Tick
        ' Mono's SerialPort never raises DataReceived, so waiting bytes are read from here.
        If rs232.IsOpen AndAlso rs232.BytesToRead > 0 Then rs232_DataReceived(rs232, Nothing)
        If (enableTimerSerial = True) Then
            enableTimerSerial = False
            InitialisePortActivityTime()    'set timeout
        End If
    End Sub
#End Region

    Public Enum Control As Integer
        CLOCK = 0
        MADIS4 = 1
        MADIS20 = 2
        PROBELEVEL = 3
    End Enum

    ''' <summary>
    ''' The DataReceived handler has no case for NONE or UPDATE, so data arriving in those modes is
    ''' read from the port and dropped.
    ''' </summary>
    Public Enum Mode As Integer
        NONE = 0
        SETUP = 1
        DOWNLOAD = 2
        REALTIME = 3
        UPDATE = 4
    End Enum

End Class
