''' <summary>
''' Runs a piece of a program on the tests' UI thread, as a user would: every 100 ms the callback
''' sees each open form, so it can fill a dialog, answer a message box or close a window.
''' </summary>
Public Module UI
    Private ReadOnly Work As New Collections.Concurrent.BlockingCollection(Of Action)
    Private UiThread As Threading.Thread

    ''' <summary>
    ''' All UI work runs on one STA thread that lives as long as the test run: Mono's Windows Forms
    ''' posts awaited continuations to the first UI thread it met. Between runs it keeps pumping.
    ''' </summary>
    Private Sub Pump()
        Do
            Dim a As Action = Nothing
            If Work.TryTake(a, 20) Then a() Else Application.DoEvents()
        Loop
    End Sub

    Public Sub Run(action As Action, Optional onForm As Action(Of Form) = Nothing, Optional seconds As Integer = 60)
        SyncLock Work
            If UiThread Is Nothing Then
                UiThread = New Threading.Thread(AddressOf Pump) With {.IsBackground = True}
                UiThread.SetApartmentState(Threading.ApartmentState.STA)
                UiThread.Start()
            End If
        End SyncLock
        Dim err As Exception = Nothing
        Dim done As New Threading.ManualResetEventSlim
        Work.Add(
            Sub()
                Dim tm As New Timer With {.Interval = 100}
                Dim seen As New HashSet(Of Form)
                AddHandler tm.Tick, Sub()
                                        For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                            seen.Add(f)
                                            If onForm IsNot Nothing Then onForm(f)
                                        Next
                                    End Sub
                tm.Start()
                Try
                    action()
                Catch ex As Exception
                    err = ex
                End Try
                seen.UnionWith(Application.OpenForms.Cast(Of Form))
                HoldTimers(seen)
                tm.Dispose()
                For Each f In Application.OpenForms.Cast(Of Form).ToList()
                    f.Dispose()
                Next
                done.Set()
            End Sub)
        If Not done.Wait(seconds * 1000) Then
            Throw New TimeoutException("UI action did not end; open: " & String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(f) f.GetType().Name & If(f.Visible, "", " (hidden)"))))
        End If
        If err IsNot Nothing Then Throw New Exception("UI action failed", err)
    End Sub

    ''' <summary>
    ''' A timer whose handler awaits turns itself back on when the handler ends, even on a closed
    ''' window: the forms' timers are held off until none has come back for 1.5 s, so that a window
    ''' of this run takes nothing from the next run's lists.
    ''' </summary>
    Private Sub HoldTimers(forms As IEnumerable(Of Form))
        Dim timers = forms.SelectMany(Function(f) f.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                                          Where(Function(fi) fi.FieldType Is GetType(Timer)).Select(Function(fi) CType(fi.GetValue(f), Timer))).
                           Where(Function(t) t IsNot Nothing).ToList()
        If timers.Count = 0 Then Exit Sub
        Dim quiet = Now
        While (Now - quiet).TotalSeconds < 1.5
            For Each t In timers.Where(Function(x) x.Enabled)
                t.Enabled = False
                quiet = Now
            Next
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>The text of a message box, or Nothing for any other form.</summary>
    Public Function BoxText(f As Form) As String
        If Not f.GetType().Name.Contains("MessageBox") Then Return Nothing
        Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(fi Is Nothing, f.Text, CStr(fi.GetValue(f)))
    End Function

    ''' <summary>Answers every message box with the given result, keeping their texts.</summary>
    Public Function Boxes(texts As List(Of String), Optional answer As DialogResult = DialogResult.OK) As Action(Of Form)
        Return Sub(f)
                   Dim t = BoxText(f)
                   If t Is Nothing OrElse f.DialogResult <> DialogResult.None Then Exit Sub
                   texts.Add(t)
                   f.DialogResult = answer
               End Sub
    End Function
End Module
