Imports System.Reflection
Imports ZalveNo

' Mono's Windows Forms has one X11 driver for the process: two collections showing windows on two
' threads at once (the launcher's and the extractor's) can wait for each other's X events forever.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The email extractor's start through its own Main.</summary>
<Collection("Extractor")>
Public Class ExtractorStartTests

    <Fact>
    Public Sub Start_ShowsMainWindowInEnglish_AndFileQuitSavesSettings()
        ' The only test that runs the extractor's Main: its splash and main window each run a message loop.
        Dim file = Module1.GetAppDataPath() & "\settings.xml"
        If IO.File.Exists(file) Then IO.File.Delete(file)
        Dim texts As New List(Of String), welcome As frmNew2 = Nothing, captions As String() = Nothing
        UI.Run(Sub() Module1.Main(),
               Sub(f)
                   UI.Boxes(texts)(f)
                   If TypeOf f Is frmNew2 AndAlso welcome Is Nothing AndAlso f.Visible Then
                       ' The welcome window that the start shows: not again at the next start.
                       welcome = DirectCast(f, frmNew2)
                       welcome.CheckBox1.Checked = False
                       welcome.btnClose.PerformClick()
                   End If
                   Dim m = TryCast(f, frmMain)
                   If m Is Nothing OrElse captions IsNot Nothing OrElse welcome Is Nothing OrElse welcome.Visible Then Exit Sub
                   captions = {m.MenuQuit.Text, m.tabControl1.TabPages(1).Text.Trim(), m.Text}
                   ' Closed ends the process (End); this process lives on, so that handler is left out.
                   Dim closed = GetType(frmMain).GetMethod("frmMain_Closed", BindingFlags.NonPublic Or BindingFlags.Instance)
                   RemoveHandler m.Closed, DirectCast([Delegate].CreateDelegate(GetType(EventHandler), m, closed), EventHandler)
                   m.MenuQuit.PerformClick()
               End Sub, 90)

        Assert.Empty(texts)
        Dim ini As New IniFile
        ini.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Langs", "english.ini"), False)
        Assert.Equal({ini.GetKeyValue("LCL", "174"), ini.GetKeyValue("LCL", "216"), "ZalveNo Email Studio - [" & ini.GetKeyValue("LCL", "422") & "]"}, captions)
        Assert.Equal("Quit", captions(0))

        Assert.True(IO.File.Exists(file))
        EESettings = Nothing
        LoadSettings()
        Assert.Equal("ThanksGodImFine", EESettings.CheckSettingsBroken)
        Assert.False(EESettings.WelcomeOnStartup)
    End Sub
End Class
