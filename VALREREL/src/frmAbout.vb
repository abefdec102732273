''' <summary>
''' Keeps one About window at a time. GetInstance returns the live instance or makes a new one, and
''' Load fills the caption, product name and version from the application's assembly information.
''' </summary>
Public Class frmAbout
    Private Shared myInstance As frmAbout

    Public Sub New()

        InitializeComponent()

    End Sub

    Public Shared Function GetInstance() As frmAbout

        ' A closed About box is disposed, so a new one is made for the next call.
        If myInstance Is Nothing OrElse myInstance.IsDisposed Then
            myInstance = New frmAbout
        End If

        GetInstance = myInstance

    End Function

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each newly loaded instance replaces the form held in hAbout.
        hAbout = Me
        Me.Text = "About " & My.Application.Info.Title
        lblProductName.Text = My.Application.Info.ProductName
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString()

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        Me.Close()

    End Sub

End Class
