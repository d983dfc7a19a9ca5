Imports System.IO
Imports System.Runtime.Serialization

Namespace ZalveNo
''' <summary>
''' Edits the connection, URL filter and other settings in a property grid. The settings are
''' copied when the window opens: OK keeps the edits and saves them, Cancel puts the copy back.
''' </summary>
Public Class frmSettings

    Private Saved As String

    Private Sub frmSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Saved = CopySettings()
        cmbSection.Items.Clear()
        cmbSection.Items.AddRange(New Object() {"Connection", "URL filter", "Other"})
        cmbSection.SelectedIndex = 0
    End Sub

    Private Sub cmbSection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSection.SelectedIndexChanged
        Select Case cmbSection.SelectedIndex
            Case 0 : Grid.SelectedObject = EESettings.ConnectionSettings
            Case 1 : Grid.SelectedObject = EESettings.URLFilter
            Case 2 : Grid.SelectedObject = EESettings.OtherSettings
        End Select
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        SaveSettings()
        Saved = Nothing
        Me.DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub frmSettings_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        If Saved IsNot Nothing Then RestoreSettings(Saved)
        Saved = Nothing
        Grid.SelectedObject = Nothing
    End Sub

    Private Function CopySettings() As String
        Dim ser As New DataContractSerializer(GetType(sSettings))
        Using sw As New StringWriter
            Using xw As Xml.XmlWriter = Xml.XmlWriter.Create(sw)
                ser.WriteObject(xw, EESettings)
            End Using
            Return sw.ToString()
        End Using
    End Function

    Private Sub RestoreSettings(ByVal s As String)
        Dim ser As New DataContractSerializer(GetType(sSettings))
        Using sr As New StringReader(s)
            Using xr As Xml.XmlReader = Xml.XmlReader.Create(sr)
                Dim restored As sSettings = CType(ser.ReadObject(xr), sSettings)
                ' Lists that are not data members (Langs and the like) stay those of the live object.
                EESettings.ConnectionSettings = restored.ConnectionSettings
                EESettings.URLFilter = restored.URLFilter
                EESettings.OtherSettings = restored.OtherSettings
            End Using
        End Using
    End Sub

End Class
End Namespace
