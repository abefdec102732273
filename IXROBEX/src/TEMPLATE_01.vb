' An empty procedure whose catch shows any exception message in a box.
Imports System
Imports System.IO.Ports
Imports System.Xml.XPath


Public Class TEMPLATE_01
    Private Sub procedure()
        Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
