Imports System.Reflection

''' <summary>
''' Starts the program once for the whole run, as it starts itself, on its own UI thread, and lets
''' the tests act on its forms there and answer its message boxes. Every wait has a deadline, so a
''' box that nobody answers fails the test instead of hanging the run.
''' </summary>
Public Module Ui
    Public Const Port As String = "/dev/ttyS90"
    ''' <summary>The program's thread, once its connection dialog has shown for the first time.</summary>
    Public ReadOnly Program As New Lazy(Of Thread)(Function()
                                                       Dim t As Thread = Start(Sub() VALREREL.My.MyProject.Application.Run(New String() {}))
                                                       WaitFor(Function() [Global].hCommSetup IsNot Nothing AndAlso [Global].hCommSetup.Visible)
                                                       Return t
                                                   End Function)

    Public Function Start(ByVal body As ThreadStart) As Thread
        Dim t As New Thread(body)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        Return t
    End Function

    ''' <summary>The running program's connection dialog, once it shows.</summary>
    Public Function Dialog() As frmCommSetup
        Dim unused = Program.Value
        Assert.True(WaitFor(Function() [Global].hCommSetup IsNot Nothing AndAlso [Global].hCommSetup.Visible), "the connection dialog did not show")
        Return [Global].hCommSetup
    End Function

    ''' <summary>The program's main window with a session open and the setup read.</summary>
    Public Function Connected() As frmControl
        Dim unused = Program.Value
        Dim form As frmControl = [Global].hControl
        If form.lblStatus.Text <> "Connected" Then
            If Not [Global].hCommSetup.Visible Then Post(form, Sub() form.miNewConnection.PerformClick())
            Dim dlg As frmCommSetup = Dialog()
            OnUi(dlg, Sub()
                          dlg.cmbAvailablePorts.Text = Port
                          dlg.cmbBaudRate.Text = "9600"
                      End Sub)
            Post(dlg, Sub() dlg.btnOk.PerformClick())
        End If
        Assert.True(WaitFor(Function() form.LabelCommsStatus.Text.StartsWith("Connection Status OK") AndAlso form.btnRefreshSetup.Enabled AndAlso form.txtClock.Text <> ""), "the setup was not read")
        Return form
    End Function

    ''' <summary>Checks the condition every 100 ms until it holds or the deadline passes.</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20) As Boolean
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        Do
            Try
                If condition() Then Return True
            Catch ex As Exception
            End Try
            Thread.Sleep(100)
        Loop While Date.Now < deadline
        Return False
    End Function

    ''' <summary>Runs the action on the control's UI thread and waits for it.</summary>
    Public Sub OnUi(ByVal control As Control, ByVal action As Action)
        control.Invoke(action)
    End Sub

    ''' <summary>Starts the action on the control's UI thread without waiting, for one that opens a modal box.</summary>
    Public Sub Post(ByVal control As Control, ByVal action As Action)
        control.BeginInvoke(action)
    End Sub

    ''' <summary>Waits for a message box, presses the button with that text and returns the box's message.</summary>
    Public Function Answer(ByVal button As String) As String
        Dim box As Form = Nothing
        Assert.True(WaitFor(Function()
                                box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name.Contains("MessageBox") AndAlso f.Visible)
                                Return box IsNot Nothing
                            End Function), "no message box showed: " & String.Join(",", Application.OpenForms.Cast(Of Form)().Select(Function(f) f.GetType().Name & "/" & f.Visible)))
        Dim message As String = String.Join(" ", box.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) CStr(f.GetValue(box))))
        OnUi(box, Sub() box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button).PerformClick())
        Assert.True(WaitFor(Function() Not box.Visible), "the message box stayed")
        Return message
    End Function

    ''' <summary>Calls a private method of the object, as the form calls it itself.</summary>
    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Function

    Public Function TempFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Return dir
    End Function
End Module
