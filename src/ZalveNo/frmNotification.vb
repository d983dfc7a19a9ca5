Imports System.ComponentModel

Namespace ZalveNo
Public Class frmNotification

    ''' <summary>
    ''' Closing the form raises Closing, so the handler below disposes it.
    ''' </summary>
    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        Me.Close()
    End Sub

    Private Sub frmNotification_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Runs on every close, by OK or the title bar; afterwards the dialog is disposed, so each
    ''' showing needs a new instance.
    ''' </summary>
    Private Sub frmNotification_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Me.Dispose()
    End Sub

    Private Sub LinkHelp_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkHelp.LinkClicked
        ' Passes the link's displayed text to the shell to open.
        System.Diagnostics.Process.Start(Me.LinkHelp.Text)
    End Sub
End Class
End Namespace
