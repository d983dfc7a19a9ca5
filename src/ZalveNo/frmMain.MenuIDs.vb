Namespace ZalveNo
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Same steps as MenuID2_Click for the language held in MenuID5.Tag.
    ''' </summary>
    Private Sub MenuID5_Click(sender As Object, e As EventArgs) Handles MenuID5.Click
        Module1.EESettings.CurrentLang = CLng(MenuID5.Tag)
        MenuID0.Checked = False
        MenuID1.Checked = False
        MenuID2.Checked = False
        MenuID3.Checked = False
        MenuID4.Checked = False
        MenuID5.Checked = True
        MenuID6.Checked = False
        Module1.LoadLanguage(Module1.EESettings.Langs(CInt(Val(MenuID5.Tag))).FileName)
        MsgBox("Please restart the application.", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Same steps as MenuID2_Click for the language held in MenuID6.Tag.
    ''' </summary>
    Private Sub MenuID6_Click(sender As Object, e As EventArgs) Handles MenuID6.Click
        Module1.EESettings.CurrentLang = CLng(MenuID6.Tag)
        MenuID0.Checked = False
        MenuID1.Checked = False
        MenuID2.Checked = False
        MenuID3.Checked = False
        MenuID4.Checked = False
        MenuID5.Checked = False
        MenuID6.Checked = True
        Module1.LoadLanguage(Module1.EESettings.Langs(CInt(Val(MenuID6.Tag))).FileName)
        MsgBox("Please restart the application.", MsgBoxStyle.Information)
    End Sub

End Class
End Namespace
