''' <summary>
''' Lets the user choose a serial port and baud rate, then applies them to the shared hControl
''' object and saves them as user settings. One lazily created instance is handed out by GetInstance
''' and is hidden rather than closed, so it can be shown again. Load fills both combo boxes and
''' publishes the form through hCommSetup. Cancel offers to end the whole application.
''' </summary>
Public Class frmCommSetup
    Private Shared myInstance As frmCommSetup

    Public Sub New()

        InitializeComponent()

    End Sub

    Public Shared Function GetInstance() As frmCommSetup

        If myInstance Is Nothing Then
            myInstance = New frmCommSetup
        End If

        GetInstance = myInstance

    End Function

    Private Sub ConfirmExit()

        Dim iUserAnswer As Integer

        iUserAnswer = MessageBox.Show _
                (String.Concat("Cancelling will cause ", Application.ProductName, " to exit." & vbCrLf & "Are you sure you want to exit?"), _
                "Exit " & Application.ProductName, _
                MessageBoxButtons.YesNo, _
                MessageBoxIcon.Exclamation, _
                MessageBoxDefaultButton.Button2, _
                MessageBoxOptions.DefaultDesktopOnly)

        ' End stops the process at once; answering No leaves the form open.
        If iUserAnswer = DialogResult.Yes Then End

    End Sub

    Private Sub frmCommSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        hCommSetup = Me

        FillCommPortCombo(Me.cmbAvailablePorts)

        FillBaudRateCombo(Me.cmbBaudRate)

    End Sub

    Private Sub frmCommSetup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ' Runs on every activation, so pressing Enter accepts the shown choices.
        Me.btnOk.Focus()

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        Try
            With hControl
                .PortName = cmbAvailablePorts.Text
                ' Non-numeric baud text throws here and is reported below, leaving the form open
                ' and the settings untouched.
                .BaudRate = CType(cmbBaudRate.Text, Integer)
                .CreateSession()
                .EnableControl()
                .InitialisePortActivityTime()
                .RetrieveSetup(4)

            End With


            ' Settings are saved only after every hControl call above has succeeded.
            My.Settings.baudRate = cmbBaudRate.Text
            My.Settings.comPort = cmbAvailablePorts.Text
            My.Settings.Save()

            Me.Hide()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ConfirmExit()

    End Sub

End Class
