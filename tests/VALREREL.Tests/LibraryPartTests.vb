Imports System.IO.Ports

''' <summary>
''' The parts made for a calling program: the SMS contact dialog, and IXROBEX's session on a named
''' port, here /dev/ttyS91 with a meter stand-in of its own.
''' </summary>
Public Class LibraryPartTests

    ''' <summary>
    ''' Shows the dialog modally from a thread made by Start, so ShowDialog blocks that thread and
    ''' not the caller. The Shown handler releases the wait, so the menu is returned only once it is
    ''' on screen, and the call fails after 20 seconds.
    ''' </summary>
    Private Shared Function ShowSmsMenu() As smsMenu
        Dim menu As smsMenu = Nothing
        Dim shown As New ManualResetEvent(False)
        Start(Sub()
                  menu = New smsMenu()
                  AddHandler menu.Shown, Sub() shown.Set()
                  menu.ShowDialog()
              End Sub)
        Assert.True(shown.WaitOne(20000), "the SMS dialog did not show")
        Return menu
    End Function

    <Fact> Public Sub SmsApplyPacksTheEighteenFields()
        Dim menu As smsMenu = ShowSmsMenu()
        OnUi(menu, Sub()
                       menu.NumericUpDownStopHour.Value = 17
                       menu.NumericUpDownStopMin.Value = 30
                       menu.TextBox1.Text = "0412345678"
                       menu.TextBox2.Text = "0498765432"
                       For Each day As CheckBox In {menu.CheckBox2, menu.CheckBox3, menu.CheckBox4, menu.CheckBox5, menu.CheckBox6}
                           day.Checked = True
                       Next
                       menu.ButtonApply.PerformClick()
                       menu.ButtonApply.PerformClick()
                   End Sub)
        Assert.True(WaitFor(Function() Not menu.Visible), "Apply did not close the dialog")
        Assert.Equal(DialogResult.OK, menu.DialogResult)
        ' The expected string has 18 comma-separated fields. The stop time 17:30 sits third and
        ' fourth. Each 04 number has its leading 0 replaced by +61. NOP fills the three fields
        ' after the numbers. The five checked boxes, CheckBox2 to CheckBox6, give the run of five
        ' 1s between the 0 fields.
        Assert.Equal("8,0,17,30,60,+61412345678,+61498765432,NOP,NOP,NOP,0,1,1,1,1,1,0,0", menu.returnString)
    End Sub

    <Fact> Public Sub SmsContactBoxRefusesANumberNotStartingWith04()
        Dim menu As smsMenu = ShowSmsMenu()
        OnUi(menu, Sub()
                       menu.TextBox1.Text = "0512345678"
                       menu.TextBox1.Focus()
                   End Sub)
        ' Moving focus to the second box makes the first box's number checked. The focus change is
        ' posted and the message it raises is answered with OK, after which Apply is expected to
        ' be disabled.
        Post(menu, Sub() menu.TextBox2.Focus())
        Assert.Contains("Mobile no must start with 04", Answer("OK"))
        Assert.True(WaitFor(Function() Not menu.ButtonApply.Enabled), "Apply stayed enabled")
        OnUi(menu, Sub() menu.ButtonCancel.PerformClick())
        Assert.True(WaitFor(Function() Not menu.Visible))
    End Sub

    ''' <summary>
    ''' Polls the port and appends whatever it holds until the marker shows up. The text returned
    ''' holds everything read so far, including bytes that came after the marker, so the next call
    ''' starts past them.
    ''' </summary>
    Private Shared Function ReadUntil(ByVal port As SerialPort, ByVal marker As String) As String
        Dim text As String = ""
        Assert.True(WaitFor(Function()
                                text &= If(port.BytesToRead > 0, port.ReadExisting(), "")
                                Return text.Contains(marker)
                            End Function, 10), "the unit did not answer " & marker & ": " & text)
        Return text
    End Function

    <Fact> Public Sub NamedPortSessionSendsTheUnitsCommands()
        Dim session As New VALRERELSession("/dev/ttyS91", 9600)
        Try
            Assert.True(session.Port.IsOpen)
            session.RetrieveSetupASCII()
            Assert.Equal("&*SETUP " & vbCrLf, session.Command)
            session.Setup.CurrentSetup = ReadUntil(session.Port, "PROBE STATUS")
            session.Setup.ParseSetup()
            Assert.Equal("10", session.Setup.LogInt)

            session.Setup.LogInt = "15"
            session.UpdateLogInt()
            Assert.Equal("&*LOGINT / 15" & vbCrLf, session.Command)
            Assert.Equal("Logging Interval", session.Setup.CurrentCommand)
            ReadUntil(session.Port, "LOGINT = 15 MIN")

            session.Setup.ClockUp = "60"
            session.UpdateClockUp()
            Assert.Equal("&*CLOCKUP / 60" & vbCrLf, session.Command)
            ReadUntil(session.Port, "CLOCKUP = 60 SEC")

            session.LoggedDownload(2)
            Assert.Equal("&*CONFIRM" & vbCrLf, session.Command)
            Dim records As String = ReadUntil(session.Port, ";E")
            Assert.Contains("DOWNLOAD 2 HOURS", records)

            session.RealTimeFormat(2)
            session.RealTimeDownload(5)
            Assert.Equal("&*OUTINT / 5" & vbCrLf, session.Command)
            Assert.Matches("\d\d:\d\d:\d\d \d\.\d{3}\r\n", ReadUntil(session.Port, "OUTINT = 5 SEC") & ReadUntil(session.Port, vbCrLf))
            session.RealTimeDownload(0)

            session.Disconnect()
            ' Connect runs on a thread of its own; if it has not returned within 10 seconds, it is
            ' taken to be held by a message box.
            Assert.True(Start(AddressOf session.Connect).Join(10000), "Connect showed a message")
            Assert.True(session.Port.IsOpen)
            session.RetriveSetup()
            Assert.Contains("LOGINT = 15 MIN", ReadUntil(session.Port, "PROBE STATUS"))
        Finally
            session.Dispose()
        End Try
        ' After Dispose the session no longer holds a port. BuildCommand on a fresh setup joins
        ' name and value with no spaces around the slash.
        Assert.Null(session.Port)
        Assert.Equal("&*LOGINT/15" & vbCrLf, New VALRERELSetup().BuildCommand("LOGINT", "15"))
    End Sub

End Class
